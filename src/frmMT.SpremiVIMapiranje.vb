' Manages two kinds of records for the MT whose id is in nudID: its external interface definitions
' (MT_VanjskiInterface) and its supplier mappings (MT_DobavljacMAP). The numeric editors nudIdVi
' and nudIDMTMap hold the id of the record being edited. When that id is zero, saving inserts a
' new row; otherwise it updates the row with that id. After every write, the matching list is
' reloaded through NapuniVanjskiInterface or UcitajMapMT. Clicking a row in grd_mapiranja copies
' it into the editors and sets nudIDMTMap, so the next save becomes an update; the New button
' resets it to zero. The remaining handlers open the permissions form and handle a few text box
' behaviours.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmMT
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validates the input, then writes the interface definition. A positive nudIdVi updates row
    ''' id_config_vi, zero inserts a new row, and any other value matches neither branch, so nothing
    ''' is written.
    ''' </summary>
    Private Sub btn_spremiVI_Click(sender As System.Object, e As System.EventArgs) Handles btn_spremiVI.Click
        ' A row in dgvMT must be selected, but the MT id written to the table always comes from
        ' nudID.
        If dgvMT.SelectedRows.Count = 0 Then
            XtraMessageBox.Show("Morate odabrati mjesto troška !", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim sqlQuery As String = ""
        Dim sm As New SqlCommand("", myConnection)
        ' Gathers every validation message before showing any, so the user sees all missing inputs
        ' at once, one per line.
        Dim poruke As String = ""
        ' A SelectedValue of 0 is treated as "nothing chosen".
        If cboPartner.SelectedValue = 0 Then
            poruke = ml_string(4613, " Nije odabran parner ") & vbNewLine
        End If
        If cboVI.SelectedValue = 0 Then
            poruke = poruke & ml_string(4614, " Nije odabrana vrsta sučelja ") & vbNewLine
        End If
        ' The definition counts as missing only when all seven text fields are empty, so a single
        ' filled field passes. nudPort is not checked.
        If txtServer.Text = "" And txtKorisnickoIme.Text = "" And txtLozinka.Text = "" And txtBaza.Text = "" And txtPutanja.Text = "" And txtUrl.Text = "" And txtMetoda.Text = "" Then
            poruke = poruke & ml_string(4615, " Nije upisana definicija sučelja ")
        End If
        If poruke <> "" Then
            XtraMessageBox.Show(poruke)
            Exit Sub
        End If
        If nudIdVi.Value > 0 Then
            Try

                ' The ids from the editors and combos are written into the SQL text, while the
                ' connection fields are sent as parameters.
                sqlQuery = " Update MT_VanjskiInterface set mt=" & nudID.Value & ", idpartner = " & cboPartner.SelectedValue & ", id_vi_templ=" & cboVI.SelectedValue & ", " & _
                " server=@server, korisnik=@korisnik, password=@password,baza=@baza, putanja=@putanja," & _
                " port=@port,url=@url,metoda=@metoda " & _
                " where id_config_vi=" & nudIdVi.Value

                sm.CommandText = sqlQuery
                sm.Parameters.AddWithValue("@server", txtServer.Text)
                sm.Parameters.AddWithValue("@korisnik", txtKorisnickoIme.Text)
                sm.Parameters.AddWithValue("@password", txtLozinka.Text)
                sm.Parameters.AddWithValue("@baza", txtBaza.Text)
                sm.Parameters.AddWithValue("@putanja", txtPutanja.Text)
                ' The port is sent as the decimal's text, so a value of 8080 is sent as "8080".
                sm.Parameters.AddWithValue("@port", nudPort.Value.ToString)
                sm.Parameters.AddWithValue("@url", txtUrl.Text)
                sm.Parameters.AddWithValue("@metoda", txtMetoda.Text)
                sm.ExecuteNonQuery()
                Poruka(ml_string(4616, "Spremanje uspješno završeno "))
                ' Reloads the interface list for this MT so the saved row appears.
                NapuniVanjskiInterface(nudID.Value)
            Catch ex As Exception
                ' MsgBox(ex) displays the exception converted to text.
                MsgBox(ex)
            End Try
        ElseIf nudIdVi.Value = 0 Then
            Try
                sqlQuery = "INSERT INTO dbo.MT_VanjskiInterface( MT ,idpartner ,id_vi_templ ,[server] ,korisnik ,[password] ,baza ,putanja ,port ,url ,metoda) " & _
                                      " VALUES (" & nudID.Value & ", " & cboPartner.SelectedValue & ", " & cboVI.SelectedValue & ", " & _
                                      " @server, @korisnik, @password,@baza, @putanja," & _
                                      " @port,@url,@metoda) "
                sm.CommandText = sqlQuery
                sm.Parameters.AddWithValue("@server", txtServer.Text)
                sm.Parameters.AddWithValue("@korisnik", txtKorisnickoIme.Text)
                sm.Parameters.AddWithValue("@password", txtLozinka.Text)
                sm.Parameters.AddWithValue("@baza", txtBaza.Text)
                sm.Parameters.AddWithValue("@putanja", txtPutanja.Text)
                sm.Parameters.AddWithValue("@port", nudPort.Value.ToString)
                sm.Parameters.AddWithValue("@url", txtUrl.Text)
                sm.Parameters.AddWithValue("@metoda", txtMetoda.Text)
                sm.ExecuteNonQuery()
                Poruka(ml_string(4617, "Dodavanje novog sučelja uspješno završeno "))
                NapuniVanjskiInterface(nudID.Value)
            Catch ex As Exception
                MsgBox(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the loaded interface definition only when nudIdVi is positive and the user answers
    ''' Yes. With no definition loaded, the handler returns without any message.
    ''' </summary>
    Private Sub btn_brisiVI_Click(sender As System.Object, e As System.EventArgs) Handles btn_brisiVI.Click
        Dim sqlQuery As String = ""
        Dim sm As New SqlCommand("", myConnection)
        If nudIdVi.Value > 0 Then
            If XtraMessageBox.Show(ml_string(4618, "Jeste li sigurni da želite obrisati definiciju sučelja ?"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                sqlQuery = " Delete from dbo.MT_VanjskiInterface where id_config_vi=" & nudIdVi.Value
                sm.CommandText = sqlQuery
                sm.ExecuteNonQuery()
                Poruka(ml_string(3468, "Brisanje sučelja uspješno završeno "))
                NapuniVanjskiInterface(nudID.Value)
            Catch ex As Exception
                MsgBox(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the permissions form for the current MT without blocking this form. An nudID of 0
    ''' means no MT is selected.
    ''' </summary>
    Private Sub btnDozvole_Click(sender As System.Object, e As System.EventArgs) Handles btnDozvole.Click
        If nudID.Value <> 0 Then
            Dim frmDozvole As New frmDozvoleradaMT(nudID.Value)
            frmDozvole.Show()
        Else
            Poruka(ml_string(4619, "Nije odabrano MT"))
        End If
    End Sub

    ''' <summary>
    ''' Saves a supplier mapping. It runs the guard check, then inserts when nudIDMTMap is 0 or
    ''' updates row IDMT_map otherwise. Any failure, including an invalid Porez text, ends in the
    ''' catch block.
    ''' </summary>
    Private Sub btn_spremi_mapiranje_Click(sender As System.Object, e As System.EventArgs) Handles btn_spremi_mapiranje.Click
        Dim sqlQuery As String = ""
        Dim sm As New SqlCommand("", myConnection)

        Try

            ' Finds the interface templates linked to this MT and the supplier chosen in
            ' cboDobavljac. Only the first returned row is examined.
            Dim tablica_provjera_gi As DataTable = SelectResult(" Select vtmp.naziv_vi_templ,vtmp.vrsta,vtmp.smjer,vtmp.file_tip from VanjskiInterface_Templ vtmp inner join MT_VanjskiInterface on MT_VanjskiInterface.id_vi_templ=vtmp.id_vi_templ where MT = " & nudID.Value & _
                                                                " And idpartner = " & cboDobavljac.SelectedValue, Nothing, True)
            If tablica_provjera_gi.Rows.Count > 0 Then
                ' When that template is named "GI", the chosen invoice register must have no
                ' MPRGlava row for this MT with BrojR1=0 and Kupac=0. If such a row exists, the
                ' save stops and focus moves to the register combo.
                If tablica_provjera_gi.Rows(0).Item("naziv_vi_templ") = "GI" Then
                    tablica_provjera_gi = SelectResult("select top 1 id from MPRGlava where MT=" & nudID.Value & " and Kasa=" & cboKasaZaFakturu.SelectedValue & " and BrojR1=0 and Kupac=0", Nothing, True)
                    If tablica_provjera_gi.Rows.Count > 0 Then
                        XtraMessageBox.Show(ml_string(4620, "ODABERITE DRUGU KASU ZA FAKTURIRANJE"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        cboKasaZaFakturu.Focus()
                        Exit Sub
                    End If
                End If
            End If

            If nudIDMTMap.Value = 0 Then
                ' Single quotes in the texts are doubled, so O'Neil is stored as 'O''Neil'. Porez
                ' must be integer text. Rabat is turned into text using the current culture, then
                ' its comma is replaced by a dot, so 12,5 becomes 12.5 in the SQL.
                sqlQuery = " INSERT INTO MT_DobavljacMAP (MT,iddobavljac,id_MTDobavljac,naziv_MTDobavljac,KasaFaktura,KasaCjenika,Stol,Porez,Operater,Rabat) Values (" & nudID.Value & "," & cboDobavljac.SelectedValue & ",'" & Replace(txtIDpartner.Text, "'", "''") & "','" & Replace(txtNazivpartner.Text, "'", "''") & "'," & cboKasaZaFakturu.SelectedValue & "," & cboKasaCjenika.SelectedValue & "," & nudBrojStola.Value & "," & Convert.ToInt32(cboPorez.Text) & "," & cboOperateri.SelectedValue & "," & Replace(nudRabat.Value, ",", ".") & ")"
                sm.CommandText = sqlQuery
                sm.ExecuteNonQuery()
            Else
                sqlQuery = " UPDATE MT_DobavljacMAP SET " & _
                " iddobavljac=" & cboDobavljac.SelectedValue & "," & _
                " id_MTDobavljac='" & Replace(txtIDpartner.Text, "'", "''") & "'," & _
                " naziv_MTDobavljac='" & Replace(txtNazivpartner.Text, "'", "''") & "'," & _
                " KasaFaktura=" & cboKasaZaFakturu.SelectedValue & "," & _
                " KasaCjenika=" & cboKasaCjenika.SelectedValue & "," & _
                " Stol=" & nudBrojStola.Value & "," & _
                " Porez=" & Convert.ToInt32(cboPorez.Text) & "," & _
                " Operater=" & cboOperateri.SelectedValue & "," & _
                " Rabat=" & Replace(nudRabat.Value, ",", ".") & _
                " where IDMT_map=" & nudIDMTMap.Value
                sm.CommandText = sqlQuery
                sm.ExecuteNonQuery()
            End If
            ' After reloading the grid, the mapping id is reset to 0 so the next save inserts a
            ' new row. Only txtIDpartner is cleared; the other fields keep their values.
            UcitajMapMT()
            nudIDMTMap.Value = 0
            txtIDpartner.Clear()
        Catch ex As Exception
            ' Shows a fixed message without the exception details.
            XtraMessageBox.Show(ml_string(4621, "GREŠKA PRI SPREMANJU MAPIRANJA ZA MJESTO TROŠKA"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Binds grd_mapiranja to the mappings of the current MT, ordered by naziv_MTDobavljac. The
    ''' inner joins add the supplier name from Adresar and the operator's full name from Operateri,
    ''' so a mapping whose supplier or operator row is absent is not listed. The column aliases here
    ''' are the names grd_mapiranja_Click reads.
    ''' </summary>
    Private Sub UcitajMapMT()
        Dim tabela As DataTable = Nothing
        Try

            tabela = SelectResult(" Select idmt_map,MT_DobavljacMAP.MT as MTMAP,iddobavljac,id_MTDobavljac, naziv_MTDobavljac,KasaFaktura,KasaCjenika,Stol, Porez,Operater,Adresar.NazivTvrtke,Operateri.ImeOper + ' ' + Operateri.PrezimeOper as Ime,MT_DobavljacMAP.Rabat " & _
                                  "from MT_DobavljacMAP inner join Adresar on Adresar.ID=MT_DobavljacMAP.iddobavljac " & _
                                  "inner join Operateri on Operateri.ID=MT_DobavljacMAP.Operater " & _
                                  "where MT_DobavljacMAP.MT=" & nudID.Value & " order by naziv_MTDobavljac", Nothing, True)

            grd_mapiranja.DataSource = tabela

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4622, "GREŠKA PRI UČITAVANJU MAPIRANJA") & vbNewLine & vbNewLine & ex.Message, ml_string(4623, "MT MAP"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Setting the mapping id to zero makes the next save insert instead of update.
    ''' </summary>
    Private Sub btn_novo_mapiranje_Click(sender As System.Object, e As System.EventArgs) Handles btn_novo_mapiranje.Click
        nudIDMTMap.Value = 0
        txtIDpartner.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the mapping currently loaded from the grid, after a Yes confirmation. It then
    ''' reloads the list and resets the editors the same way a save does.
    ''' </summary>
    Private Sub btn_brisi_mapiranje_Click(sender As System.Object, e As System.EventArgs) Handles btn_brisi_mapiranje.Click
        Dim sqlQuery As String = ""
        Dim sm As New SqlCommand("", myConnection)
        Try
            If nudIDMTMap.Value = 0 Then
                XtraMessageBox.Show(ml_string(4624, "ZA BRISANJE ODABERITE MAPIRANJE IZ LISTE"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            sqlQuery = "DELETE FROM MT_DobavljacMAP where idmt_map=" & nudIDMTMap.Value
            sm.CommandText = sqlQuery
            sm.ExecuteNonQuery()

            UcitajMapMT()
            nudIDMTMap.Value = 0
            txtIDpartner.Clear()
            Poruka(ml_string(4625, "PODACI USPJEŠNO IZBRISANI"))
            ' Lets pending UI messages run so the form repaints before the handler returns.
            Application.DoEvents()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4626, "GREŠKA PRI BRISANJU MT MAPIRANJA") & vbNewLine & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub grd_mapiranja_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd_mapiranja.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the first selected grid row into the editors. Each column name must match an alias
    ''' from UcitajMapMT. An empty grid returns early, and any other error is shown with its
    ''' message.
    ''' </summary>
    Private Sub grd_mapiranja_Click(sender As System.Object, e As System.EventArgs) Handles grd_mapiranja.Click
        If grd_mapiranja.Rows.Count = 0 Then
            Exit Sub
        End If

        Try
            ' Setting the mapping id here makes the next save update this row rather than insert.
            nudIDMTMap.Value = grd_mapiranja.SelectedRows(0).Cells("idmt_map").Value
            cboDobavljac.SelectedValue = grd_mapiranja.SelectedRows(0).Cells("iddobavljac").Value
            txtIDpartner.Text = grd_mapiranja.SelectedRows(0).Cells("id_MTDobavljac").Value
            txtNazivpartner.Text = grd_mapiranja.SelectedRows(0).Cells("naziv_MTDobavljac").Value
            cboKasaZaFakturu.SelectedValue = grd_mapiranja.SelectedRows(0).Cells("KasaFaktura").Value
            cboKasaCjenika.SelectedValue = grd_mapiranja.SelectedRows(0).Cells("KasaCjenika").Value
            nudBrojStola.Value = grd_mapiranja.SelectedRows(0).Cells("Stol").Value
            cboPorez.Text = grd_mapiranja.SelectedRows(0).Cells("Porez").Value
            cboOperateri.SelectedValue = grd_mapiranja.SelectedRows(0).Cells("Operater").Value
            ' Assigning a value outside nudRabat's range raises an error that the catch reports.
            ' The same applies to nudBrojStola.
            nudRabat.Value = grd_mapiranja.SelectedRows(0).Cells("Rabat").Value

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4627, "GREŠKA PRI ODABIRU MAPIRANJA") & vbNewLine & vbNewLine & ex.Message, ml_string(4623, "MT MAP"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub grd_mapiranja_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grd_mapiranja.DataBindingComplete
        ' Clears the selection after every rebind, so no mapping appears chosen until the user
        ' clicks one.
        grd_mapiranja.ClearSelection()
    End Sub

    Private Sub cboKasaCjenika_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboKasaCjenika.SelectedIndexChanged

    End Sub

    Private Sub txtSifraOpcinaGrad_GotFocus(sender As Object, e As System.EventArgs) Handles txtSifraOpcinaGrad.GotFocus
        ' Selects all the text on focus, so typing replaces the whole code.
        txtSifraOpcinaGrad.Select(0, Len(txtSifraOpcinaGrad.Text))
    End Sub

    Private Sub txtSifraOpcinaGrad_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSifraOpcinaGrad.KeyDown
        ' Pressing Enter sends Tab, moving focus to the next control.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtSifraOpcinaGrad_LostFocus(sender As Object, e As System.EventArgs) Handles txtSifraOpcinaGrad.LostFocus
    End Sub

    Private Sub txtSifraOpcinaGrad_TextChanged(sender As Object, e As System.EventArgs) Handles txtSifraOpcinaGrad.TextChanged

    End Sub

    Private Sub btnBrisi_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisi.Click

    End Sub

    ''' <summary>
    ''' Returns True when dbo.Fiskalizacija holds at least one row for the given MT, and False
    ''' otherwise.
    ''' </summary>
    Private Function FiskaliziranoMT(ByVal MT As Long) As Boolean
        FiskaliziranoMT = False
        Dim dtblCheck As DataTable = New DataTable
        dtblCheck = SelectResult("SELECT * FROM dbo.Fiskalizacija WHERE MT=" & MT, Nothing, True)
        If dtblCheck.Rows.Count > 0 Then
            FiskaliziranoMT = True
        End If
    End Function

    ''' <summary>
    ''' InitializeComponent runs first so the controls exist before colours are applied.
    ''' Localizer.Active is a static DevExpress setting, so MsgBoxLocalizer then applies to
    ''' DevExpress editors throughout the application.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
