' Holds the handlers of the article form that read and write tables tied to the article whose ID
' is in nudIDArtikla: identifier assignments per group, pictures, per-country article records, the
' main EAN and supplier mappings. It also handles the code search box and Enter-to-Tab on several
' combo boxes. Each database write goes through the shared myConnection, and after each write the
' affected grid is reloaded from the database. Handlers that change master data first check
' OvaBaza.IsGlavna and stop with a message when it is False. The picture handlers must set the
' path label before calling SpremanjeSlike, because that method reads the file from the label
' text.
Imports DevExpress.XtraEditors

Partial Public Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Identifikatori"

    ''' <summary>
    ''' Fills the one-row-per-group grid dgvIdent with the identifier assigned to the given article
    ''' in each group. If the query finds nothing, it blanks IdentID and NazivIdent on every row so
    ''' values from the previously shown article do not remain. On an error it shows a message and
    ''' leaves the grid as it was.
    ''' </summary>
    Private Sub UcitajIdentifikatore(ByVal mIDArtikla As Long)
        ''Ucitaj
        Dim Reader As DataTable = Nothing

        Dim i As Integer
        Try
            ' Joining Artikli_Identifikatori on both IDGrupe and IdentID returns an assignment
            ' only when the stored identifier really belongs to the stored group. The ORDER BY
            ' decides which row IdentGrid keeps when one group has several matching rows.
            Reader = SelectResult(" Select IdentifikatoriGrupe.IDGrupe, IdentifikatoriGrupe.NazivGrupe, Identifikatori.IdentID, Identifikatori.NazivIdent" & _
            " from IdentifikatoriGrupe inner join identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe" & _
            " inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.idgrupe and identifikatori.identid = Artikli_Identifikatori.IdentID" & _
            " where Artikli_Identifikatori.IDArtikla = " & mIDArtikla & " order by IdentifikatoriGrupe.idgrupe, identifikatori.IdentID", Nothing, True)

            ''Napuni grid
            If Reader.Rows.Count > 0 Then
                IdentGrid(Reader)
            Else
                ''IDENTIFIKATORI
                For i = 0 To dgvIdent.RowCount - 1
                    dgvIdent.Rows(i).Cells("IdentID").Value = ""
                    dgvIdent.Rows(i).Cells("NazivIdent").Value = ""
                Next
            End If
        Catch ex As Exception
            Reader = Nothing
            XtraMessageBox.Show(ml_string(3402, "GREŠKA PRI UČITAVANJU IDENTIFIKATORA !") & vbNewLine & vbNewLine & ex.Message, ml_string(3400, "DEFINIRANJE ARTIKALA I IDENTIFIKATORA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Expects dgvIdent rows to already carry their IDGrupe values, because it only fills cells and
    ''' never adds rows. Every row is cleared first, so groups with no match end up blank. Then each
    ''' grid row is compared with every table row. The inner loop has no Exit For, so the last
    ''' matching table row wins. Example: if group 3 has IdentID 5 and 8, the ordered result ends
    ''' with 8, and 8 is shown.
    ''' </summary>
    Private Sub IdentGrid(ByVal myTable As DataTable)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        If dgvIdent.RowCount = 0 Then Exit Sub

        ''IDENTIFIKATORI
        For i = 0 To dgvIdent.RowCount - 1
            dgvIdent.Rows(i).Cells("IdentID").Value = ""
            dgvIdent.Rows(i).Cells("NazivIdent").Value = ""
        Next
        For i = 0 To dgvIdent.RowCount - 1
            For j = 0 To myTable.Rows.Count - 1
                If dgvIdent.Rows(i).Cells("IDGrupe").Value = myTable.Rows(j).Item("IDGrupe") Then
                    dgvIdent.Rows(i).Cells("IdentID").Value = myTable.Rows(j).Item("IdentID")
                    dgvIdent.Rows(i).Cells("NazivIdent").Value = myTable.Rows(j).Item("NazivIdent")
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Enter assigns an identifier to the selected group, and Delete removes it. Both act on
    ''' SelectedRows(0) and then reload the grid through UcitajIdentifikatore, so the grid always
    ''' reflects the database.
    ''' </summary>
    Private Sub dgvIdent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvIdent.KeyDown
        If dgvIdent.RowCount = 0 Then Exit Sub
        Dim mSQL As String = ""
        Dim NewCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)
        Dim IDentID As Long = 0
        Dim Reader As DataTable = Nothing


        If e.KeyCode = Keys.Enter Then                   ''Dodaj u grid ono sta je odabrano u Ident Dialogu
            ' Stops the grid from also handling Enter itself, such as moving to the next row,
            ' after the lookup dialog closes.
            e.SuppressKeyPress = True
            ' The lookup is limited to the selected row's group. A result of 0 is treated as no
            ' choice, and nothing is written.
            IDentID = frmFindIdentArtikli.FindIdent(CLng(dgvIdent.SelectedRows(0).Cells("IDGrupe").Value))
            If Not IDentID = 0 Then
                Reader = SelectResult("Select * from Artikli_Identifikatori where IDArtikla = " & nudIDArtikla.Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value, Nothing, True)

                ' Checking for an existing row first keeps at most one Artikli_Identifikatori row
                ' per article and group from this handler. An existing row is updated instead of
                ' duplicated.
                If Reader.Rows.Count = 0 Then
                    mSQL = " INSERT INTO Artikli_Identifikatori ( IDArtikla, IDGrupe, IdentID )  Values ( " & nudIDArtikla.Value & "," & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value & "," & IDentID & ")"
                    NewCommand.CommandText = mSQL
                    NewCommand.ExecuteNonQuery()
                Else
                    mSQL = " UPDATE Artikli_Identifikatori SET IdentID = " & IDentID & " where IDArtikla = " & nudIDArtikla.Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value
                    NewCommand.CommandText = mSQL
                    NewCommand.ExecuteNonQuery()
                End If

                UcitajIdentifikatore(nudIDArtikla.Value)
            End If
        Else
            ''Brisi
            If e.KeyCode = Keys.Delete Then
                ' Deletes without asking for confirmation. After the reload, the row for that
                ' group shows blank cells.
                mSQL = " DELETE FROM Artikli_Identifikatori where IDArtikla = " & nudIDArtikla.Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value
                NewCommand.CommandText = mSQL
                NewCommand.ExecuteNonQuery()
                UcitajIdentifikatore(nudIDArtikla.Value)
            End If
        End If
    End Sub
#End Region

#Region "PRETRAGE"
    Private Sub txtPretragaPoSifri_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPretragaPoSifri.GotFocus
        ' Selecting the whole text on focus lets the next typed characters replace the previous
        ' search.
        txtPretragaPoSifri.Select(0, Len(txtPretragaPoSifri.Text))
    End Sub

    Private Sub txtPretragaPoSifri_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPretragaPoSifri.LostFocus
    End Sub

    Private Sub txtPretragaPoSifri_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPretragaPoSifri.TextChanged
        ' Runs on every change to the text. Quotes are doubled inside the LIKE literal, and the %
        ' on both sides matches the text anywhere in Sifra. Empty text becomes LIKE '%%', which
        ' lists every article of the listed Vrsta values. Grid() is called after the new data
        ' source is set.
        dgArtikli.DataSource = SelectResult("Select ID,Naziv,Sifra as 'Šifra' from Artikli where Sifra like '%" & Replace(txtPretragaPoSifri.Text, "'", "''") & "%' " & _
        " and (Vrsta = 9 or Vrsta = 1 or Vrsta = 96 or Vrsta = 93 or Vrsta = 97 or Vrsta = 98 or Vrsta = 99) order by Naziv", Nothing, True)
        Grid()
    End Sub

#End Region
#Region "TAB MATICNI PODACI"

    Private Sub txtNapomenaPlacanje_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomenaPlacanje.TextChanged

    End Sub

    Private Sub cboProizvodjac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProizvodjac.GotFocus
    End Sub

    Private Sub cboProizvodjac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProizvodjac.KeyDown
        ' Enter sends a Tab keystroke, which moves focus to the next control in tab order. The
        ' same one-line handler is repeated for the other combo boxes below.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboProizvodjac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProizvodjac.LostFocus
    End Sub

    Private Sub cboProizvodjac_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProizvodjac.SelectedIndexChanged

    End Sub

    Private Sub cboZemljaPodrijetla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZemljaPodrijetla.GotFocus
    End Sub

    Private Sub cboZemljaPodrijetla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboZemljaPodrijetla.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboZemljaPodrijetla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZemljaPodrijetla.LostFocus
    End Sub

    Private Sub cboZemljaPodrijetla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZemljaPodrijetla.SelectedIndexChanged

    End Sub

    Private Sub cboUvoznik_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUvoznik.GotFocus
    End Sub

    Private Sub cboUvoznik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboUvoznik.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboUvoznik_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUvoznik.LostFocus
    End Sub

    Private Sub cboUvoznik_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUvoznik.SelectedIndexChanged

    End Sub

    Private Sub cboSastav_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSastav.GotFocus
    End Sub

    Private Sub cboSastav_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSastav.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboSastav_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSastav.LostFocus
    End Sub

    Private Sub cboPorez2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.GotFocus
    End Sub

    Private Sub cboPorez2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPorez2.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboPorez2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorez2.LostFocus
    End Sub

    ''' <summary>
    ''' Checking shows the picture buttons and locks txtNazivKasa. Unchecking hides the buttons,
    ''' removes the picture from picKasa only on screen without touching the database, and clears
    ''' txtNazivKasa before focusing it.
    ''' </summary>
    Private Sub chkSlike_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSlike.CheckedChanged
        If chkSlike.Checked = True Then
            btnSlike.Visible = True
            btnBrisiSliku.Visible = True
            txtNazivKasa.Enabled = False
        Else
            btnSlike.Visible = False
            btnBrisiSliku.Visible = False
            picKasa.Image = Nothing
            txtNazivKasa.Enabled = True
            txtNazivKasa.Text = Nothing
            txtNazivKasa.Select()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a jpg or gif, shows it, and stores it for the current article. The chosen
    ''' path is kept in lblSlika.Text, which SpremanjeSlike reads afterwards.
    ''' </summary>
    Private Sub btnSlike_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlike.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        OpenFileDialog1.Filter = ml_string(3383, "slike (*.jpg;*.gif)|*.jpg;*.gif")
        Dim Rez As DialogResult = OpenFileDialog1.ShowDialog()
        If Rez = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.CheckFileExists = True And OpenFileDialog1.CheckPathExists = True Then
                lblSlika.Text = OpenFileDialog1.FileName
                Dim staraSlika As Image = picKasa.Image
                ' Copying into a new Bitmap lets the file-based bitmap be disposed at End Using,
                ' so picKasa holds no handle on the file when ReadAllBytes reads it.
                Using bmpDatoteka As New Bitmap(lblSlika.Text)
                    picKasa.Image = New Bitmap(bmpDatoteka)
                End Using
                ' The old image is disposed only after picKasa has been given the new one, so the
                ' box never paints a disposed image.
                If staraSlika IsNot Nothing Then staraSlika.Dispose()
                SpremanjeSlike(CInt(nudIDArtikla.Value), False)
            End If
        End If
    End Sub

    Private Sub btnBrisiSliku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiSliku.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        BrisanjeSlike(CLng(nudIDArtikla.Value), False)
    End Sub

    ''' <summary>
    ''' Same flow as btnSlike_Click, but for the second display picture, and png is also allowed.
    ''' </summary>
    Private Sub btnPostaviSliku2ndDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostaviSliku2ndDisplay.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        OpenFileDialog1.Filter = ml_string(3457, "slike (*.jpg;*.gif;*.png)|*.jpg;*.gif;*.png")
        Dim Rez As DialogResult = OpenFileDialog1.ShowDialog()
        If Rez = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.CheckFileExists = True And OpenFileDialog1.CheckPathExists = True Then
                lblSlika2ndDisplay.Text = OpenFileDialog1.FileName
                Dim staraSlika As Image = pic2ndDisplay.Image
                ' The bitmap is built straight from the file rather than copied, so the file stays
                ' open for as long as pic2ndDisplay holds this image.
                pic2ndDisplay.Image = New Bitmap(lblSlika2ndDisplay.Text)
                If staraSlika IsNot Nothing Then staraSlika.Dispose()
                SpremanjeSlike(CInt(nudIDArtikla.Value), True)
            End If
        End If
    End Sub

    Private Sub btnBrisiSliku2ndDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiSliku2ndDisplay.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        BrisanjeSlike(CLng(nudIDArtikla.Value), True)
    End Sub

    ''' <summary>
    ''' Clears the chosen picture box and its path label first, then sets the matching column to an
    ''' empty string. The screen is cleared even if the UPDATE fails, and the error is only shown.
    ''' Only the picture column changes; the Slika column that SpremanjeSlike sets to 1 is left as
    ''' it is.
    ''' </summary>
    Private Sub BrisanjeSlike(ByVal IDArtikla As Long, ByVal m2ndDisplay As Boolean)
        Dim mySQL As String
        Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)
        If m2ndDisplay = False Then
            picKasa.Image = Nothing
            lblSlika.Text = ""
            command.CommandText = "Update Artikli set Picture = '' where ID=" & IDArtikla
        Else
            pic2ndDisplay.Image = Nothing
            lblSlika2ndDisplay.Text = ""
            command.CommandText = "Update Artikli set Picture2ndDisplay = '' where ID=" & IDArtikla
        End If

        Try
            command.ExecuteNonQuery()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try
    End Sub

    Private Sub SpremanjeSlike(ByVal IDArtikla As Integer, ByVal m2ndDisplay As Boolean)
        Dim mySQL As String
        Dim imageData As Byte() = Nothing
        Dim imageParameter As System.Data.SqlClient.SqlParameter = New SqlClient.SqlParameter("@ImageData", SqlDbType.Image)

        mySQL = ""
        If m2ndDisplay = False Then
            If chkSlike.Checked = True Then
                mySQL = "Update Artikli set Slika=1, Picture = @ImageData where ID=" & IDArtikla
                ''spremanje slike
                imageData = System.IO.File.ReadAllBytes(lblSlika.Text)
            End If
        Else
            mySQL = "Update Artikli set Picture2ndDisplay = @ImageData where ID=" & IDArtikla
            imageData = System.IO.File.ReadAllBytes(lblSlika2ndDisplay.Text)
        End If


        Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand(mySQL, myConnection)
        imageParameter.Value = imageData
        command.Parameters.Add(imageParameter)
        Try
            command.ExecuteNonQuery()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try
    End Sub

    Private Sub cboDrzavaPovezivanja_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDrzavaPovezivanja.SelectedIndexChanged

    End Sub

    Private Sub cboDrzavaPovezivanja_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDrzavaPovezivanja.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on a user choice, not when SelectedValue is set in
        ' code as in the CellClick handler. So only user picks reload the tax list here.
        UcitajPorezeDrzave(cboDrzavaPovezivanja.SelectedValue)
    End Sub

    ''' <summary>
    ''' Rebinds cboPDV2 to the tax rates of the given country, ordered by PDVID. Callers must run
    ''' this before setting cboPDV2.SelectedValue, or the wanted PDVID may not be in the list.
    ''' </summary>
    Private Sub UcitajPorezeDrzave(ByVal Drzava As Integer)
        ''Ucitaj porez
        cboPDV2.DataSource = SelectResult("Select * from PoreziPDV_Drzave where IDDrzave=" & Drzava & " order by PDVID", Nothing, True)
        cboPDV2.DisplayMember = "Naziv"
        cboPDV2.ValueMember = "PDVID"
    End Sub

    ''' <summary>
    ''' Binds the per-country records of the current article to dgvArtikliDrzave and empties the
    ''' edit fields, so no data from an earlier selection stays in the fields. On an error it shows
    ''' a message.
    ''' </summary>
    Private Sub UcitajArtikleDrzave()
        Dim Reader As System.Data.DataTable
        Try
            Reader = SelectResult("Select Artikli_Drzave.IDDrzave,Drzave.Drzava,Artikli_Drzave.Naziv,Artikli_Drzave.NazivKasa" _
                               & " from Artikli_Drzave inner join Drzave on Artikli_Drzave.IDDrzave=Drzave.ID" _
                               & " where IDArtikla=" & nudIDArtikla.Value & " order by Artikli_Drzave.IDDrzave", Nothing, True)

            dgvArtikliDrzave.DataSource = Reader
            dgvArtikliDrzave.ClearSelection()
            txtNaziv2.Clear()
            txtNazivKasa2.Clear()
            txtVanjskiID2.Clear()

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3458, "GREŠKA PRI UČITAVANJU ARTIKLI DRŽAVE") + vbNewLine + vbNewLine + ex.Message, ml_string(3459, "ARTIKLI DRŽAVE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Loads the clicked country's record into the edit fields. The tax list for that country is
    ''' loaded first so that setting cboPDV2.SelectedValue below can find the stored PDVID. A DBNull
    ''' in a text column makes the assignment throw, and the Catch reports it.
    ''' </summary>
    Private Sub dgvArtikliDrzave_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikliDrzave.CellClick
        Dim Reader As DataTable

        Try

            UcitajPorezeDrzave(CInt(dgvArtikliDrzave.SelectedRows(0).Cells("IDDrzave").Value))

            Reader = SelectResult("Select * from Artikli_Drzave where IDArtikla=" & nudIDArtikla.Value _
                                  & " and IDDrzave=" & dgvArtikliDrzave.SelectedRows(0).Cells("IDDrzave").Value, Nothing, True)
            If Reader.Rows.Count > 0 Then
                cboDrzavaPovezivanja.SelectedValue = Reader.Rows(0).Item("IDDrzave")
                txtNaziv2.Text = Reader.Rows(0).Item("Naziv")
                txtNazivKasa2.Text = Reader.Rows(0).Item("NazivKasa")
                cboPDV2.SelectedValue = Reader.Rows(0).Item("PDVID")
                txtVanjskiID2.Text = Reader.Rows(0).Item("VanjskiID")
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3458, "GREŠKA PRI UČITAVANJU ARTIKLI DRŽAVE") + vbNewLine + vbNewLine + ex.Message, ml_string(3459, "ARTIKLI DRŽAVE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub dgvArtikliDrzave_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikliDrzave.CellContentClick

    End Sub

    Private Sub dgvArtikliDrzave_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvArtikliDrzave.DataBindingComplete
        ' Leaves no row selected after binding, so no record looks loaded until the user clicks
        ' one.
        dgvArtikliDrzave.ClearSelection()
    End Sub

    ''' <summary>
    ''' Replaces the record for the current article and the chosen country. Inside one transaction
    ''' it deletes any existing row and then inserts the edited values, so a failure leaves the old
    ''' row in place. SastavID is always written as 0. The handler stops without a message when
    ''' either combo box is empty or the user answers No.
    ''' </summary>
    Private Sub btnSpremi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi2.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If cboDrzavaPovezivanja.Items.Count = 0 Then Exit Sub
        If cboPDV2.Items.Count = 0 Then Exit Sub

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3459, "ARTIKLI DRŽAVE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim mySql As String = ""
        Dim NewCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)
        Dim tr As SqlClient.SqlTransaction = Nothing

        Try
            tr = myConnection.BeginTransaction()
            NewCommand.Transaction = tr

            ''BRIŠEMO ŠTO POSTOJI
            mySql = "DELETE FROM Artikli_Drzave where IDArtikla=" & nudIDArtikla.Value & " and IDDrzave=" & cboDrzavaPovezivanja.SelectedValue
            NewCommand.CommandText = mySql
            NewCommand.ExecuteNonQuery()

            ''Spremanje u sql
            mySql = "INSERT INTO Artikli_Drzave (IDDrzave,IDArtikla,PDVID,Naziv,NazivKasa,VanjskiID,SastavID)" & _
            " Values (" & cboDrzavaPovezivanja.SelectedValue & "," & nudIDArtikla.Value & "," & cboPDV2.SelectedValue & ",'" & Replace(txtNaziv2.Text, "'", "''") & "','" & Replace(txtNazivKasa2.Text, "'", "''") & "','" & Replace(txtVanjskiID2.Text, "'", "''") & "'," & 0 & ")"
            NewCommand.CommandText = mySql
            NewCommand.ExecuteNonQuery()
            tr.Commit()

            ''UČITAJ PONOVO MAPIRANJE
            UcitajArtikleDrzave()
            txtNaziv2.Clear()
            txtNazivKasa2.Clear()
            txtVanjskiID2.Clear()

            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))

        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so this check skips Rollback
            ' for an error that happens after the commit, for example in the reload or the
            ' message.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            XtraMessageBox.Show(ml_string(3460, "GREŠKA PRI SPREMANJU ARTIKLA DRUGE DRŽAVE") & vbNewLine & vbNewLine & ex.Message, ml_string(3461, "ARTIKLI DRUGE DRŽAVE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboPDV2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPDV2.SelectedIndexChanged

    End Sub

    Private Sub txtNaziv2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv2.TextChanged

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Marks the selected EAN as the article's main one. Which permission is checked depends on
    ''' whether the article ID is still 0. At least one selected row is required.
    ''' </summary>
    Private Sub btnGlavniEan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlavniEan.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If nudIDArtikla.Value = 0 Then
            If Not DozvolaOK(20, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(21, gUserID, True) Then Exit Sub
        End If

        Dim SelRed As Boolean = False
        For i = 0 To dgEAN.RowCount - 1
            If dgEAN.Rows(i).Selected = True Then
                SelRed = True
                Exit For
            End If
        Next
        If SelRed = False Then
            Poruka(ml_string(3449, "ODABERITE EAN"))
            Exit Sub
        End If

        Dim mySql As String = ""
        Dim NewCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(mySql, myConnection)

        If dgEAN.RowCount > 0 Then
            For i = 0 To dgEAN.RowCount - 1
                ' Each selected row first clears the flag on every EAN of the article and then
                ' sets it on its own EAN. With rows 1 and 3 selected, row 3 runs last and ends up
                ' as the only main EAN. These statements are not in a Try or a transaction, so a
                ' failure of the second UPDATE leaves the article with no main EAN and raises the
                ' error.
                If dgEAN.Rows(i).Selected = True Then
                    mySql = "Update EAN SET GlavniEAN=0 where IDArtikla=" & nudIDArtikla.Value
                    NewCommand.CommandText = mySql
                    NewCommand.ExecuteNonQuery()

                    ' Appending "" turns a null cell into an empty string before Replace doubles
                    ' any quotes.
                    mySql = "Update EAN SET GlavniEAN=1 where IDArtikla=" & nudIDArtikla.Value & " and EAN='" & Replace(dgEAN.Rows(i).Cells("EAN").Value & "", "'", "''") & "'"
                    NewCommand.CommandText = mySql
                    NewCommand.ExecuteNonQuery()
                End If
            Next
        End If
        ' Finishes by calling the save button handler with the same sender and arguments.
        btnSpremi_Click(sender, e)
    End Sub

    Private Sub dgEAN_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEAN.CellContentClick

    End Sub

    Private Sub dgEAN_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgEAN.DataBindingComplete
        dgEAN.ClearSelection()
    End Sub

#End Region

    Private Sub cboTemplate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTemplate.SelectedIndexChanged
        ' A non-empty template text is copied into both name fields, replacing whatever was typed
        ' there.
        If cboTemplate.Text <> "" Then
            txtNazivArtikla.Text = cboTemplate.Text
            txtNazivKasa.Text = cboTemplate.Text
        End If
    End Sub
#Region "Mapiranja"
    ''' <summary>
    ''' Loads the current article's supplier mappings. The LEFT JOIN keeps mappings whose supplier
    ''' is missing from adresar, with an empty name. It then reselects and scrolls to the row whose
    ''' id_artikla_mapiranje equals nudIdMapiranja. That search must run before nudIdMapiranja is
    ''' reset to 0 below. If no row matches, nothing is selected, and the edit fields are cleared
    ''' either way.
    ''' </summary>
    Private Sub NapuniMapiranje()
        Dim id As Int64 = CLng(nudIDArtikla.Value)
        Dim dt As DataTable = SelectResult("SELECT adm.*,d.NazivTvrtke FROM dbo.Artikli_DobavljaciMAP adm LEFT JOIN adresar d ON adm.iddobavljac=d.ID WHERE adm.idartikla=" & id, Nothing, True)
        grd_mapiranja.DataSource = dt

        For i = 0 To grd_mapiranja.Rows.Count - 1
            If grd_mapiranja.Rows(i).Cells("id_artikla_mapiranje").Value = nudIdMapiranja.Value Then
                grd_mapiranja.Rows(i).Selected = True
                grd_mapiranja.FirstDisplayedScrollingRowIndex = grd_mapiranja.SelectedRows(0).Index
                Exit For
            End If
        Next
        txtIDpartner.Text = ""
        txtNazivpartner.Text = ""
        txtJMJPartner.Text = ""
        nudUdioJMJ.Value = 1
        nudIdMapiranja.Value = 0
    End Sub
#End Region
End Class
