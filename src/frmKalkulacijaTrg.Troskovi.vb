' Cost-related actions of the trade calculation form. The costs button checks that the document
' type may be used on this database, that the user has permission and that a supplier is chosen,
' then saves the header and opens the costs dialog. Header saving comes in two variants, picked
' the same way each time: with remote connections a per-cost-centre setting decides, otherwise a
' local registry value does. Both variants build the ID, insert into KalkulacijeG, store the ID in
' nudIDKalk and reload the items. The input VAT, info and exchange-rate buttons start with the
' same database check.
Imports SmartOffice
Imports DevExpress.XtraEditors

Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnTroskovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTroskovi.Click

        ' Document type KALK_TRG must be allowed for the selected cost centre on this database;
        ' otherwise a message is shown and nothing else runs.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' A zero ID means the calculation is not saved yet, so a different permission number is
        ' checked than for an existing one.
        If nudIDKalk.Value = 0 Then
            If Not DozvolaOK(54, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(55, gUserID, True) Then Exit Sub
        End If

        If cboDobavljac.SelectedValue = Nothing Then
            Poruka(ml_string(3951, "ODABERITE DOBAVLJAČA"))
            Exit Sub
        End If


        ' The header is saved only while btnZakljuci is enabled, and this happens before the
        ' dialog reads nudIDKalk. The variant ending in 2 is used when the setting is on.
        If OvaBaza.ImaUdaljeneKonekcije = True Then
            If DictPostavkeRadaMT(Me.cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                If btnZakljuci.Enabled Then Me.SpremiGlavuTroskovi2()
            Else
                If btnZakljuci.Enabled Then Me.SpremiGlavuTroskovi()
            End If
        Else
            If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                If btnZakljuci.Enabled = True Then Me.SpremiGlavuTroskovi2()
            Else
                If btnZakljuci.Enabled = True Then Me.SpremiGlavuTroskovi()
            End If
        End If

        lblNazivArtikla.Text = Nothing


        ' For a header saved just above, the dialog gets the newly composed ID rather than 0.
        frmPrimkaKalkulacijaDev_Troskovi.nudIDKalk.Value = Me.nudIDKalk.Value

        ' Currency and rate controls are hidden and IznosKn is widened, so costs are entered in
        ' the domestic amount only, which matches the 'kn' currency and rate 1 written to the
        ' header.
        frmPrimkaKalkulacijaDev_Troskovi.lblValuta.Visible = False
        frmPrimkaKalkulacijaDev_Troskovi.txtValuta.Visible = False
        frmPrimkaKalkulacijaDev_Troskovi.lblTecaj.Visible = False
        frmPrimkaKalkulacijaDev_Troskovi.nudTecaj.Visible = False
        frmPrimkaKalkulacijaDev_Troskovi.lblIznosValuta.Visible = False
        frmPrimkaKalkulacijaDev_Troskovi.nudIznosValuta.Visible = False

        frmPrimkaKalkulacijaDev_Troskovi.dgTroskovi.Columns("IznosValuta").Visible = False
        frmPrimkaKalkulacijaDev_Troskovi.dgTroskovi.Columns("IznosKn").Width = 200

        frmPrimkaKalkulacijaDev_Troskovi.ShowDialog()

    End Sub
    Private Sub SpremiGlavuTroskovi()
        ''''DOK'''''''
        If Me.dtpVrijediDo.Value < Me.dtpVrijediOd.Value Then
            XtraMessageBox.Show(ml_string(3998, "Datum Aktivna do ne smije biti manji od Aktivna od !"), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.dtpVrijediDo.Focus()
            Exit Sub
        End If

        Dim myQuery As String = ""
        Dim myCommand As New SqlClient.SqlCommand(myQuery, myConnection)
        Dim mTab As New DataTable
        Dim noviID As Long

        Try
            'NOVI ZAPIS
            If Me.nudIDKalk.Value = 0 Then
                ' nudSpremanje is raised only while PrikaziBrojDok runs, and that call comes
                ' before the ID is built from nudBroj.
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False

                Dim godina As Integer = 1
                ' The ID joins 5-digit cost centre, the last two digits of the year, a literal 1
                ' and a 10-digit number. Example: cost centre 12, a year ending in 24, number 57
                ' gives "000122410000000057", which becomes 122410000000057 as a Long once the
                ' leading zeros are dropped. The 18 digits fit in a Long.
                noviID = Me.cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(Me.nudGodina.Value, 3, 2).PadLeft(2, "0") & (godina).ToString & (Me.nudBroj.Value.ToString.PadLeft(10, "0"))

                ' IDENTITY_INSERT is switched on so the composed ID can be written explicitly,
                ' then off in the same batch. The comma-to-dot replace keeps the amount a valid
                ' SQL numeric literal under any culture. The note and user are parameters, and the
                ' header starts neither closed nor cancelled.
                myQuery = "SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Dobavljac, VrijediOd, Napomena, Zakljuceno, Storno, UserOrg, DatumOrg, VrijediDo,Valuta,Tecaj,IznosRn)" & " VALUES (" & CStr(noviID) & "," & cboMT.SelectedValue & "," & Me.nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & cboDobavljac.SelectedValue & ",'" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "',@Napomena,0,0,@UserOrg,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & Format(dtpVrijediDo.Value, "yyyy-MM-dd") & "','kn',1," & Replace(Me.nudIznosRacuna.Value, ",", ".") & "); SET IDENTITY_INSERT KalkulacijeG OFF "
                myCommand.CommandText = myQuery
                myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                myCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
                myCommand.ExecuteNonQuery()


                ' Once the ID is stored, later saves skip the insert branch. If the insert throws,
                ' the ID stays 0 and the next save tries the insert again.
                Me.nudIDKalk.Value = noviID
            End If

            ''''''STAVKA
            If OvaBaza.ImaUdaljeneKonekcije = True Then
                If DictPostavkeRadaMT(Me.cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                    Me.PrikaziStavke2()
                Else
                    Me.PrikaziStavke()

                End If
            Else
                If GetSetting("Bratenex", "OM", ml_string(4306, "PrimkaKalkulacija"), "0") = "1" Then
                    Me.PrikaziStavke2()
                Else
                    Me.PrikaziStavke()

                End If
            End If
            ' A blank item is prepared and focus moves to the EAN box so entry can go on straight
            ' away.
            NovaStavka()
            txtEAN.Select()

        Catch exc As Exception
            ' Any failure in numbering, insert or reload ends up here; the message shows the
            ' exception text.
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & exc.Message, ml_string(4267, "SPREMANJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub SpremiGlavuTroskovi2()
        ''''DOK'''''''
        If Me.dtpVrijediDo.Value < Me.dtpVrijediOd.Value Then
            XtraMessageBox.Show(ml_string(3998, "Datum Aktivna do ne smije biti manji od Aktivna od !"), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.dtpVrijediDo.Focus()
            Exit Sub
        End If

        Dim myQuery As String = ""
        Dim myCommand As New SqlClient.SqlCommand(myQuery, myConnection)
        Dim mTab As New DataTable

        Dim noviID As Long = 0
        Try
            'NOVI ZAPIS
            If Me.nudIDKalk.Value = 0 Then
                nudSpremanje = True
                ' This variant differs from SpremiGlavuTroskovi in using PrikaziBrojDok2 for
                ' numbering and in creating the receipt after the insert.
                PrikaziBrojDok2()
                nudSpremanje = False

                Dim godina As Integer = 1
                Dim tmpBroj As Long = Me.cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(Me.nudGodina.Value, 3, 2).PadLeft(2, "0") & (godina).ToString & (Me.nudBroj.Value.ToString.PadLeft(10, "0"))

                myQuery = "SET IDENTITY_INSERT KalkulacijeG ON ; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Dobavljac, VrijediOd, Napomena, Zakljuceno, Storno, UserOrg, DatumOrg, VrijediDo,Valuta,Tecaj,IznosRn)" & " VALUES (" & CStr(tmpBroj) & "," & cboMT.SelectedValue & "," & Me.nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & cboDobavljac.SelectedValue & ",'" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "',@Napomena,0,0,@UserOrg,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & Format(dtpVrijediDo.Value, "yyyy-MM-dd") & "','kn',1," & Replace(Me.nudIznosRacuna.Value, ",", ".") & "); SET IDENTITY_INSERT KalkulacijeG OFF"

                myCommand.CommandText = myQuery
                myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                myCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
                myCommand.ExecuteNonQuery()

                Me.nudIDKalk.Value = tmpBroj

                ' The cost receipt is created from the new ID, but only when the header was just
                ' inserted.
                KreirajPrimkuTroskovi(Me.nudIDKalk.Value)
            End If

            If OvaBaza.ImaUdaljeneKonekcije = True Then
                If DictPostavkeRadaMT(Me.cboMT.SelectedValue).MT_PRIMKAKALKULACIJA = True Then
                    Me.PrikaziStavke2()
                Else
                    Me.PrikaziStavke()
                End If
            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    Me.PrikaziStavke2()
                Else
                    Me.PrikaziStavke()
                End If
            End If
            NovaStavka()
            txtEAN.Select()

        Catch exc As Exception
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & exc.Message, ml_string(4267, "SPREMANJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub nudIznosRacuna_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.GotFocus
        ' Selecting the whole text on focus lets typing replace the old amount.
        Me.nudIznosRacuna.Select(0, Len(Me.nudIznosRacuna.Text))
    End Sub
    Private Sub nudIznosRacuna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosRacuna.KeyDown

        ' Enter moves focus to the next control, just as Tab does.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudIznosRacuna_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.LostFocus
    End Sub
    Private Sub nudIznosRacuna_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudIznosRacuna.ValueChanged
    End Sub
    Private Sub nudTrosak_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTrosak.GotFocus
        Me.nudTrosak.Select(0, Len(Me.nudTrosak.Text))
    End Sub
    Private Sub nudTrosak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudTrosak.KeyDown

        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudTrosak_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTrosak.LostFocus
    End Sub

    Private Sub btnUlazniPDV_Click(sender As System.Object, e As System.EventArgs) Handles btnUlazniPDV.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' A zero receipt ID means there is no receipt to attach input VAT to.
        If Me.nudIDPrimke.Value = 0 Then Exit Sub
        Dim oTable As DataTable = Nothing
        ' The closed flag is checked before the cancelled flag, so a document that is both shows
        ' the closed message.
        oTable = SelectResult("Select Zakljuceno,Storno from PrimkeG where ID=" & Me.nudIDPrimke.Value, Nothing, True)

        If oTable.Rows(0)("Zakljuceno") = True Then XtraMessageBox.Show(ml_string(4196, "DOKUMENT JE ZAKLJUČEN") & vbNewLine & vbNewLine & ml_string(4307, "ZA IZMJENE, OTKLJUČAJTE DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        If oTable.Rows(0)("Storno") = True Then XtraMessageBox.Show(ml_string(4309, "DOKUMENT JE STORNIRAN, NE MOŽETE MJENJATI DOKUMENT"), ml_string(4308, "ULAZNI PDV"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub


        ' The receipt is passed with document type PS, the invoice amount, the date and the
        ' supplier. The result is only tested for Nothing.
        oTable = frmUlazniPDV.UlazniPDV(ev_IDDOK.PS, Me.nudIDPrimke.Value, Me.nudIznosRacuna.Value, Me.dtpDatum.Value, cboDobavljac.SelectedValue)
        If IsNothing(oTable) Then Exit Sub

    End Sub
    Private Sub btnInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnInfo.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
        Else
            INFOdokumenta("KalkulacijeG", Me.nudIDKalk.Value)
        End If
    End Sub

    Private Sub btnTecajDrzave_Click(sender As System.Object, e As System.EventArgs) Handles btnTecajDrzave.Click
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Exchange rates can only be edited for a saved calculation. The dialog is disposed after
        ' it closes.
        If Not Me.nudIDKalk.Value = 0 Then
            Dim f As New frmPrimkaKalkulacijaDev_Tecaj(Me.nudIDKalk.Value)
            f.ShowDialog()
            f.Dispose()
        End If
    End Sub
    Private Sub PostaviValutu()
        Try

            ' The currency label keeps its previous text when the country has no row.
            Dim dtValuta As DataTable = SelectResult("Select Moneta from Drzave where ID=" & Me.cboDrzava.SelectedValue, Nothing, True)
            If dtValuta.Rows.Count > 0 Then Me.lblValuta.Text = dtValuta.Rows(0)("Moneta")

            ' Rates are stored per calculation and country in KalkulacijeG_Tecaj.
            Dim oTable As DataTable = SelectResult("Select * from KalkulacijeG_Tecaj where id = " & Me.nudIDKalk.Value & " and IDDRZAVE=" & Me.cboDrzava.SelectedValue, Nothing, True)

            If oTable.Rows.Count > 0 Then
                ' The selected row's MPC is divided by the stored rate. Example: MPC 75 at rate
                ' 7.5 gives 10. Any exception, such as having no selected row, leaves the value at
                ' 0.
                Me.nudMPC2.Value = Me.dgvKalkulacija.SelectedRows(0).Cells("MPC").Value / oTable.Rows(0)("tecaj")
            Else
                Me.nudMPC2.Value = 0
            End If
        Catch ex As Exception
            Me.nudMPC2.Value = 0
        End Try
    End Sub
    Private Sub frmKalkulacijaTrg_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' mFormLoaded is set when the form is first shown.
        Me.mFormLoaded = True
    End Sub
End Class
