' Handles part of an article form: Enter-to-Tab navigation, checking a stock article by ID,
' setting a second-display picture, and editing rows of Artikli_DobavljaciMAP that link the form's
' article (nudIDArtikla) to a partner's own code, name, unit and unit ratio. NapuniMapiranje fills
' the mapping grid, and clicking a row copies it into the edit fields and sets nudIdMapiranja. On
' save, a value above zero in nudIdMapiranja means update and zero means insert. Choosing a
' partner looks up its row in MT_VanjskiInterface. For template "GI" with vrsta 1,
' OdaberiArtikleIzDrugeBaze fills the partner code by browsing the partner's own database through
' a connection built from that row.
#Region "Imports"
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
#End Region 'Imports

Partial Public Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Dizajnirane metode"
    Private Sub nudKoefJMJDodatno_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKoefJMJDodatno.ValueChanged
    End Sub
    ''' <summary>
    ''' Only the change to checked does anything: it forces chkUskladjenje on and calls
    ''' postavi_thor_fin. Unchecking leaves chkUskladjenje as it was.
    ''' </summary>
    Private Sub rbSastojak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSastojak.CheckedChanged
        If rbSastojak.Checked Then
            chkUskladjenje.Checked = True
            postavi_thor_fin()
        End If
    End Sub
    Private Sub cboJMJDodatno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJMJDodatno.GotFocus
    End Sub
    ''' <summary>
    ''' Enter is turned into a Tab keystroke so focus moves to the next control in tab order. The
    ''' other combo boxes and cboPartner below repeat this pattern.
    ''' </summary>
    Private Sub cboJMJDodatno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboJMJDodatno.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboJMJDodatno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJMJDodatno.LostFocus
    End Sub
    Private Sub cboProizvodjac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProizvodjac.GotFocus
    End Sub
    Private Sub cboProizvodjac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProizvodjac.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboProizvodjac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProizvodjac.LostFocus
    End Sub
    Private Sub cboZemljaPodrijetla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZemljaPodrijetla.GotFocus
    End Sub
    Private Sub cboZemljaPodrijetla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboZemljaPodrijetla.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboZemljaPodrijetla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZemljaPodrijetla.LostFocus
    End Sub
    Private Sub cboZemljaPodrijetla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZemljaPodrijetla.SelectedIndexChanged
    End Sub
    Private Sub cboUvoznik_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUvoznik.GotFocus
    End Sub
    Private Sub cboUvoznik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboUvoznik.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboUvoznik_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUvoznik.LostFocus
    End Sub
    Private Sub cboPorez2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.GotFocus
    End Sub
    Private Sub cboPorez2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPorez2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboPorez2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.LostFocus
    End Sub
    Private Sub cboPorez2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' txtInput is cleared before the reload, so the grid is refilled with an empty search text and
    ''' the chosen department. The type filter is the combo index minus one, so the first entry
    ''' gives -1 and index 3 gives 2.
    ''' </summary>
    Private Sub cboSortOdjeli_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSortOdjeli.SelectionChangeCommitted
        Prazni()
        txtInput.Clear()
        NapuniGrid(cboSortVrstaArtikla.SelectedIndex - 1, txtInput.Text, CInt(cboSortOdjeli.SelectedValue))
    End Sub
    Private Sub txtSifraBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSifraBarcode.TextChanged
    End Sub
    Private Sub dgvArtikliUgo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikliUgo.CellContentClick
    End Sub
    ''' <summary>
    ''' With Enter on an empty value (0), the picker opens with first argument 3, which matches the
    ''' Vrsta=3 filter in the ValueChanged check. Its result is assigned to the control, which fires
    ''' ValueChanged. Tab is sent in both cases.
    ''' </summary>
    Private Sub nudIDArtiklaZaZalihu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIDArtiklaZaZalihu.KeyDown
        If e.KeyCode = Keys.Enter Then
            If nudIDArtiklaZaZalihu.Value = 0 Then
                nudIDArtiklaZaZalihu.Value = frmFindPLU.FindPLU(3, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudIDArtiklaZaZalihu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIDArtiklaZaZalihu.ValueChanged
        ' A value of 0 does nothing, so the label keeps whatever name it showed before.
        If Not nudIDArtiklaZaZalihu.Value = 0 Then
            Dim dt As DataTable = SelectResult("Select Naziv from Artikli where ID=" & nudIDArtiklaZaZalihu.Value & " and Vrsta=3", Nothing, True)
            ' If no article of Vrsta 3 has this ID, an error is shown and the label is not
            ' updated, so it can still show the previous article's name.
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(3505, "Nepostojeći artikl !"), ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            lblArtiklZaZalihu.Text = dt.Rows(0).Item("Naziv")
        End If
    End Sub
    Private Sub cboSortVrstaArtikla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSortVrstaArtikla.SelectedIndexChanged
    End Sub
    Private Sub btnPostaviSliku2ndDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostaviSliku2ndDisplay.Click

        ' Pictures can only be set when the current database is the main one. Otherwise a message
        ' is shown and nothing changes.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        OpenFileDialog1.Filter = ml_string(3457, "slike (*.jpg;*.gif;*.png)|*.jpg;*.gif;*.png")
        ' ShowDialog returns a DialogResult, which is stored as Int64 here and compared with OK.
        Dim filedialogResult As Int64 = OpenFileDialog1.ShowDialog()
        If filedialogResult = Windows.Forms.DialogResult.OK Then
            ' CheckFileExists and CheckPathExists are option flags of the dialog, so this
            ' condition depends on how the dialog is configured, not on the chosen file.
            If OpenFileDialog1.CheckFileExists And OpenFileDialog1.CheckPathExists Then
                lblSlika2ndDisplay.Text = OpenFileDialog1.FileName
                ' The old image is held until the new one is assigned, then disposed. This way the
                ' PictureBox never shows a disposed image, and the old bitmap's file handle is
                ' released.
                Dim staraSlika As Image = pic2ndDisplay.Image
                pic2ndDisplay.Image = New Bitmap(lblSlika2ndDisplay.Text)
                If staraSlika IsNot Nothing Then staraSlika.Dispose()
                ' Both second-display buttons pass True as the second argument. Saving passes the
                ' article ID as Int32, while deletion passes Int64.
                SpremanjeSlike(Convert.ToInt32(nudIDArtikla.Value), True)
            End If
        End If

    End Sub
    Private Sub btnBrisiSliku2ndDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiSliku2ndDisplay.Click
        BrisanjeSlike(Convert.ToInt64(nudIDArtikla.Value), True)
    End Sub
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        ' Info opens only when an article is loaded, meaning its ID is not 0.
        If Not nudIDArtikla.Value = 0 Then
            frmInfoArtikla.InfoArtikla(Convert.ToInt64(nudIDArtikla.Value))
        End If
    End Sub
    ''' <summary>
    ''' Loads every mapping of the current article, sorted by the partner's article name. The LEFT
    ''' JOIN keeps rows whose partner is missing from adresar, and those rows have a null
    ''' NazivTvrtke. The method then resets the edit fields, so the next save inserts unless a row
    ''' is clicked again.
    ''' </summary>
    Private Sub NapuniMapiranje()
        Dim idartikla As Int64 = Convert.ToInt64(nudIDArtikla.Value)
        Dim dt1 As DataTable = SelectResult("SELECT adm.*,d.NazivTvrtke FROM dbo.Artikli_DobavljaciMAP adm LEFT JOIN adresar d ON adm.iddobavljac=d.ID WHERE adm.idartikla=" & idartikla & " order by naziv_artikladob", Nothing, True)
        grd_mapiranja.DataSource = dt1
        ' Reselects the row whose ID equals nudIdMapiranja and scrolls it to the top. The first
        ' match wins. After an insert, nudIdMapiranja holds the new identity, so the new row is
        ' highlighted. This loop must run before nudIdMapiranja is reset to 0 below.
        For i As Integer = 0 To grd_mapiranja.Rows.Count - 1
            If grd_mapiranja.Rows(i).Cells("id_artikla_mapiranje").Value = nudIdMapiranja.Value Then
                grd_mapiranja.Rows(i).Selected = True
                grd_mapiranja.FirstDisplayedScrollingRowIndex = grd_mapiranja.SelectedRows(0).Index
                Exit For
            End If
        Next i
        ' After this reset, nudIdMapiranja is 0, so a later save inserts a new row.
        txtIDpartner.Text = ""
        txtNazivpartner.Text = ""
        txtJMJPartner.Text = ""
        nudUdioJMJ.Value = 1
        nudIdMapiranja.Value = 0
    End Sub
    Private Sub grd_mapiranja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd_mapiranja.Click
        ' This does nothing when the grid is empty or no full row is selected.
        If grd_mapiranja.RowCount > 0 Then
            If grd_mapiranja.SelectedRows.Count > 0 Then
                ' The partner is assigned before the text fields because its SelectedValueChanged
                ' handler can call PrazniMap. If this line came after the fills, they would be
                ' wiped.
                cboPartner.SelectedValue = grd_mapiranja.SelectedRows(0).Cells("iddobavljac").Value
                txtIDpartner.Text = CType(grd_mapiranja.SelectedRows(0).Cells("id_artikladob").Value, String)
                txtNazivpartner.Text = CType(grd_mapiranja.SelectedRows(0).Cells("naziv_artikladob").Value, String)
                txtJMJPartner.Text = CType(grd_mapiranja.SelectedRows(0).Cells("jmj_artikla_dob").Value, String)
                nudUdioJMJ.Value = CType(grd_mapiranja.SelectedRows(0).Cells("udio_jmj").Value, Decimal)
                ' Holding the row's ID makes the next save an UPDATE of this mapping, and it lets
                ' the delete button target this row.
                nudIdMapiranja.Value = CType(grd_mapiranja.SelectedRows(0).Cells("id_artikla_mapiranje").Value, Decimal)
            End If
        End If
    End Sub
    Private Sub btn_novo_mapiranje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_novo_mapiranje.Click
        ' Starts a new mapping: the fields are cleared and nudIdMapiranja is set to 0 so saving
        ' inserts. The selected partner is kept.
        txtIDpartner.Text = ""
        txtNazivpartner.Text = ""
        txtJMJPartner.Text = ""
        nudUdioJMJ.Value = 1
        nudIdMapiranja.Value = 0
        cboPartner.Focus()
    End Sub
    Private Sub btn_spremi_mapiranje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_spremi_mapiranje.Click
        Dim STR As String = ""
        Dim Command As SqlCommand = New SqlCommand("", myConnection)
        'provjere
        Dim tekstPoruke As String = ""
        ' All failed checks are collected into one message, each on its own line, and shown
        ' together before anything is written.
        If nudIDArtikla.Value = 0 Then tekstPoruke += ml_string(3462, "Nije odabran artikal") + vbCrLf
        If cboPartner.SelectedValue = 0 Then tekstPoruke += ml_string(3463, "Nije odabran partner") + vbCrLf
        If txtIDpartner.Text = "" Then tekstPoruke += ml_string(3464, "Nije upisana oznaka kod partnera")
        If Not tekstPoruke = "" Then
            XtraMessageBox.Show(tekstPoruke)
            Exit Sub
        End If

        ' A positive mapping ID updates that row. Zero inserts a new row. A negative value matches
        ' neither branch, so nothing is written.
        If nudIdMapiranja.Value > 0 Then
            Try
                ' The article ID and mapping ID are inserted as numbers. The ratio has its decimal
                ' comma turned into a point so SQL reads it as a number, so 0,5 becomes 0.5.
                ' Partner values go in as parameters.
                STR = " Update dbo.Artikli_DobavljaciMAP" & _
                             " set idartikla=" & nudIDArtikla.Value & ", iddobavljac = @iddobavljac, id_artikladob=@id_artikladob, " & _
                              " naziv_artikladob=@naziv_artikladob, udio_jmj=" & Replace(nudUdioJMJ.Value, ",", ".") & ", jmj_artikla_dob=@jmj_artikla_dob where idartikla_mapiranje=" & nudIdMapiranja.Value
                Command.CommandText = STR
                Command.Parameters.AddWithValue("@iddobavljac", cboPartner.SelectedValue)
                Command.Parameters.AddWithValue("@id_artikladob", txtIDpartner.Text)
                Command.Parameters.AddWithValue("@naziv_artikladob", txtNazivpartner.Text)
                Command.Parameters.AddWithValue("@jmj_artikla_dob", txtJMJPartner.Text)
                Command.ExecuteNonQuery()
                Poruka(ml_string(3465, "Spremanje mapiranja uspješno završeno "))
                ' Reloading reselects the saved row and then clears the fields.
                NapuniMapiranje()
            Catch ex As Exception
                ' On any error the exception is shown and the grid is not reloaded, so the edit
                ' fields keep the user's input.
                MsgBox(ex)
            End Try
        ElseIf nudIdMapiranja.Value = 0 Then
            'insert
            Try
                ' The INSERT is followed by a SELECT of the row with SCOPE_IDENTITY(), so
                ' ExecuteScalar returns the new mapping ID from the same batch.
                STR = "INSERT INTO dbo.Artikli_DobavljaciMAP( idartikla ,iddobavljac ,id_artikladob ,naziv_artikladob ,udio_jmj ,jmj_artikla_dob) " & _
                " VALUES (" & nudIDArtikla.Value & ", @iddobavljac, @id_artikladob, " & _
                " @naziv_artikladob, " & Replace(nudUdioJMJ.Value, ",", ".") & ", @jmj_artikla_dob); SELECT idartikla_mapiranje FROM Artikli_DobavljaciMAP WHERE (idartikla_mapiranje = SCOPE_IDENTITY())"
                Command.CommandText = STR
                Command.Parameters.AddWithValue("@iddobavljac", cboPartner.SelectedValue)
                Command.Parameters.AddWithValue("@id_artikladob", txtIDpartner.Text)
                Command.Parameters.AddWithValue("@naziv_artikladob", txtNazivpartner.Text)
                Command.Parameters.AddWithValue("@jmj_artikla_dob", txtJMJPartner.Text)
                ' Storing the new ID before NapuniMapiranje lets the reload highlight the inserted
                ' row.
                nudIdMapiranja.Value = CType(Command.ExecuteScalar, Decimal)
                Poruka(ml_string(3466, "Dodavanje novog mapiranja uspješno završeno "))
                NapuniMapiranje()
            Catch ex As Exception
                MsgBox(ex)
            End Try
        End If
    End Sub
    Private Sub btn_brisi_mapiranje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_brisi_mapiranje.Click
        Dim STR As String = ""
        Dim Command As SqlCommand = New SqlCommand("", myConnection)
        ' Only a loaded mapping can be deleted. With ID 0, the click does nothing and shows no
        ' message.
        If nudIdMapiranja.Value > 0 Then
            ' Answering No stops before any SQL runs.
            If XtraMessageBox.Show(ml_string(3467, "Jeste li sigurni da želite obrisati mapiranje ?"), ml_string(2972, "Artikli ugostiteljski"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Try
                STR = " Delete from dbo.Artikli_DobavljaciMAP where idartikla_mapiranje=" & nudIdMapiranja.Value
                Command.CommandText = STR
                Command.ExecuteNonQuery()
                Poruka(ml_string(3468, "Brisanje sučelja uspješno završeno "))
                ' The reload refills the grid without the deleted row and resets nudIdMapiranja to
                ' 0.
                NapuniMapiranje()
            Catch ex As Exception
                MsgBox(ex)
            End Try
        End If
    End Sub
    Private Sub txtIDpartner_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIDpartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without an article, Enter does nothing, not even the Tab, so focus stays in the box.
            If nudIDArtikla.Value = 0 Then
                Exit Sub
            Else
                OdaberiArtikleIzDrugeBaze()
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub
    ''' <summary>
    ''' Fills the partner code, name and unit by letting the user pick an article from the partner's
    ''' own database. This happens only when the partner's first interface row has template "GI" and
    ''' vrsta 1. The branch taken depends on the current article's Vrsta, read from the main
    ''' database. Any exception on the way, such as a missing article row or a failed connection,
    ''' ends in the error message at the bottom.
    ''' </summary>
    Private Sub OdaberiArtikleIzDrugeBaze()
        Dim dtMT As DataTable = Nothing
        Dim ServerName As String = ""
        ' The connection starts with an empty string. It gets its real string only inside the GI
        ' branch, before any query uses it.
        Dim wConnection As New SqlConnection(ServerName)
        Dim dtDOK As DataTable = Nothing
        Dim dtDOKStavke As DataTable = Nothing
        Dim vrsta As Integer = 0
        Dim dtArtiklaIzdate As DataTable = Nothing
        Dim STR As String = ""
        Try
            ' Only the first matching interface row is used below, even if the partner has
            ' several.
            dtMT = SelectResult(" Select mtvi.MT,mtvi.server,mtvi.baza,mtvi.korisnik,mtvi.password,mtvi.port,mtvi.putanja,mtvi.metoda, vitmp.vrsta,vitmp.smjer,vitmp.file_tip,vitmp.naziv_vi_templ from MT_VanjskiInterface mtvi inner join VanjskiInterface_Templ vitmp on vitmp.id_vi_templ=mtvi.id_vi_templ and  mtvi.idpartner=" & cboPartner.SelectedValue, Nothing, True)
            If dtMT.Rows.Count > 0 Then
                If dtMT.Rows(0).Item("naziv_vi_templ") = "GI" And dtMT.Rows(0).Item("vrsta") = 1 Then
                    dtDOKStavke = SelectResult("Select Vrsta,Naziv,NazivJMJ from Artikli inner join JMJ on Artikli.JMJ=jmj.IDJMJ where ID=" & nudIDArtikla.Value, Nothing, True)
                    ' If the article ID has no row in Artikli, Rows(0) throws and the outer Catch
                    ' reports it.
                    vrsta = dtDOKStavke.Rows(0).Item("Vrsta")

                    ' The connection string is built from the stored server, database, user and
                    ' password columns of the interface row.
                    ServerName = "Data Source=" & dtMT.Rows(0).Item("server") & ";Initial Catalog=" & dtMT.Rows(0).Item("baza") & ";Persist Security Info=True;User ID=" & dtMT.Rows(0).Item("korisnik") & ";Password=" & dtMT.Rows(0).Item("password") & ";Connect Timeout=100"
                    wConnection.ConnectionString = ServerName
                    ' Vrsta 0 and 4 first check for a duplicate mapping, and vrsta 2 does not.
                    ' Other Vrsta values do nothing.
                    If vrsta = 0 Then
                        ' Looks for another mapping of this article with the same partner. The
                        ' current mapping ID is excluded, so editing a row doesn't count the row
                        ' itself. With ID 0, any existing row blocks the new one.
                        dtArtiklaIzdate = SelectResult("Select idartikla from Artikli_DobavljaciMAP where iddobavljac=" & cboPartner.SelectedValue & " and idartikla=" & nudIDArtikla.Value & " and idartikla_mapiranje<>" & nudIdMapiranja.Value, Nothing, True)
                        If dtArtiklaIzdate.Rows.Count > 0 Then
                            XtraMessageBox.Show(ml_string(3469, "ARTIKL JE VEĆ MAPIRAN S ODABRANIM DOBAVLJAČEM"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ' For vrsta 0 the code box is cleared on a duplicate. The vrsta 4
                            ' branch below leaves it as it is.
                            txtIDpartner.Clear()
                            Exit Sub
                        Else
                            ' The picker runs against the partner's connection with first argument
                            ' 0. A result of "0" means nothing was picked, so the code and name
                            ' are cleared. The unit is left unchanged.
                            txtIDpartner.Text = frmFindPLU.FindPLU(0, 999, 999, 0, 999, 999, 999, 0, False, 999, wConnection)
                            If txtIDpartner.Text = "0" Then
                                txtIDpartner.Clear()
                                txtNazivpartner.Clear()
                            Else
                                ' The picked ID is parsed as Int64, so a non-numeric result throws
                                ' into the outer Catch. The name and unit are read from the
                                ' partner's database, not the main one.
                                Dim dt As DataTable = SelectResult(" Select Artikli.Naziv,JMJ.NazivJMJ from Artikli inner join JMJ on JMJ.IDJMJ=Artikli.JMJ where Artikli.ID=" & Convert.ToInt64(txtIDpartner.Text), wConnection, True)
                                If dt.Rows.Count > 0 Then
                                    txtNazivpartner.Text = dt.Rows(0).Item("Naziv")
                                    txtJMJPartner.Text = dt.Rows(0).Item("NazivJMJ")
                                Else
                                    ' An ID missing in the partner's database clears the name and
                                    ' unit but keeps the typed code.
                                    txtNazivpartner.Text = ""
                                    txtJMJPartner.Text = ""
                                End If
                            End If
                        End If
                    ElseIf vrsta = 4 Then
                        dtArtiklaIzdate = SelectResult("Select idartikla from Artikli_DobavljaciMAP where iddobavljac=" & cboPartner.SelectedValue & " and idartikla=" & nudIDArtikla.Value & " and idartikla_mapiranje<>" & nudIdMapiranja.Value, Nothing, True)
                        If dtArtiklaIzdate.Rows.Count > 0 Then
                            XtraMessageBox.Show(ml_string(3469, "ARTIKL JE VEĆ MAPIRAN S ODABRANIM DOBAVLJAČEM"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        Else
                            ' Same lookup as vrsta 0, but the picker gets first argument 4.
                            txtIDpartner.Text = frmFindPLU.FindPLU(4, 999, 999, 0, 999, 999, 999, 0, False, 999, wConnection)
                            If txtIDpartner.Text = "0" Then
                                txtIDpartner.Clear()
                                txtNazivpartner.Clear()
                            Else
                                Dim dt As DataTable = SelectResult(" Select Artikli.Naziv,JMJ.NazivJMJ from Artikli inner join JMJ on JMJ.IDJMJ=Artikli.JMJ where Artikli.ID=" & Convert.ToInt64(txtIDpartner.Text), wConnection, True)
                                If dt.Rows.Count > 0 Then
                                    txtNazivpartner.Text = dt.Rows(0).Item("Naziv")
                                    txtJMJPartner.Text = dt.Rows(0).Item("NazivJMJ")
                                Else
                                    txtNazivpartner.Text = ""
                                    txtJMJPartner.Text = ""
                                End If
                            End If
                        End If
                    ElseIf vrsta = 2 Then
                        ' Vrsta 2 skips the duplicate check and opens the picker with first
                        ' argument 0.
                        txtIDpartner.Text = frmFindPLU.FindPLU(0, 999, 999, 0, 999, 999, 999, 0, False, 999, wConnection)
                        If txtIDpartner.Text = "0" Then
                            txtIDpartner.Clear()
                            txtNazivpartner.Clear()
                        Else
                            Dim dt As DataTable = SelectResult(" Select Artikli.Naziv,JMJ.NazivJMJ from Artikli inner join JMJ on JMJ.IDJMJ=Artikli.JMJ where Artikli.ID=" & Convert.ToInt64(txtIDpartner.Text), wConnection, True)
                            If dt.Rows.Count > 0 Then
                                txtNazivpartner.Text = dt.Rows(0).Item("Naziv")
                                txtJMJPartner.Text = dt.Rows(0).Item("NazivJMJ")
                            Else
                                txtNazivpartner.Text = ""
                                txtJMJPartner.Text = ""
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every failure in the lookup ends here with the exception text, and fields already
            ' changed keep their new values.
            XtraMessageBox.Show(ml_string(3470, "GREŠKA PRI PROVJERI PODATAKA VANJSKOG INTERFACE-a") & vbCrLf &
                                vbCrLf & ex.Message, ml_string(3471, "ARTIKLI MAPIRANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub cboPartner_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboPartner_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPartner.SelectedValueChanged
        Dim dtMT As DataTable = Nothing
        Try
            ' If the partner has no interface row, the fields and the ReadOnly state stay as they
            ' were for the previous partner.
            dtMT = SelectResult(" Select mtvi.MT,mtvi.server,mtvi.baza,mtvi.korisnik,mtvi.password,mtvi.port,mtvi.putanja,mtvi.metoda, vitmp.vrsta,vitmp.smjer,vitmp.file_tip,vitmp.naziv_vi_templ from MT_VanjskiInterface mtvi inner join VanjskiInterface_Templ vitmp on vitmp.id_vi_templ=mtvi.id_vi_templ and  mtvi.idpartner=" & cboPartner.SelectedValue, Nothing, True)
            If dtMT.Rows.Count > 0 Then
                If dtMT.Rows(0).Item("naziv_vi_templ") = "GI" And dtMT.Rows(0).Item("vrsta") = 1 Then
                    PrazniMap()
                    ' For a GI vrsta 1 partner, the code can't be typed. It comes only from the
                    ' Enter lookup in txtIDpartner_KeyDown, which still fires on a read-only box.
                    txtIDpartner.ReadOnly = True
                Else
                    PrazniMap()
                    txtIDpartner.ReadOnly = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PrazniMap()
        ' nudIdMapiranja is left alone, so after a partner change a loaded mapping still saves as
        ' an update of the same row.
        txtIDpartner.Text = ""
        txtNazivpartner.Text = ""
        txtJMJPartner.Text = ""
        nudUdioJMJ.Value = 1
    End Sub
#End Region
End Class
