' Offers to copy the loaded, closed calculation through frmKopiranjeKalkulacije, and proposes the
' next document number. btnKopiraj_Click fills the dialog from this form and shows it once for the
' local connection. It then walks the UdaljeneKonekcije rows flagged AzurirajMaticnePodatke. For
' each row it tries the primary server, then the secondary, and reopens the same dialog with the
' connection string that worked. PrikaziBrojDok2 proposes whichever is larger of the next
' calculation number and the next receipt number from ZadnjaPrimka. The remaining handlers turn
' Enter into Tab and keep the total equal to price times quantity.
Imports System.Data.SqlClient

Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnKopiraj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKopiraj.Click
        ' Checks that this document type may be made on this database for the selected cboMT value
        ' before any permission check or dialog.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        If Not DozvolaOK(56, gUserID, True) Then Exit Sub

        ' A zero ID means no calculation is loaded, so there is nothing to copy.
        If nudIDKalk.Value = 0 Then Exit Sub
        ' An enabled close button means the calculation is still open, and only closed
        ' calculations may be copied.
        If btnZakljuci.Enabled Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4303, "Ne možete kopirati ne zaključenu kalkulaciju !"), ml_string(4304, "Kopiranje kalkulacije"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        frmKopiranjeKalkulacije.lblMT.Text = cboMT.Text
        frmKopiranjeKalkulacije.lblGodina.Text = nudGodina.Value.ToString()
        frmKopiranjeKalkulacije.lblDobavljac.Text = cboDobavljac.Text
        frmKopiranjeKalkulacije.lblBrojKalk.Text = nudBroj.Value.ToString()
        frmKopiranjeKalkulacije.nudIDKalk.Value = nudIDKalk.Value
        frmKopiranjeKalkulacije.chkDeviznaKalk.Checked = False

        frmKopiranjeKalkulacije.PrikaziMT(myConnection.ConnectionString)
        ' "0" in this label marks the local run; each remote run puts its connection string here
        ' instead.
        frmKopiranjeKalkulacije.lblUdaljenaKonekcija.Text = "0"
        frmKopiranjeKalkulacije.ShowDialog()

        Dim dt As DataTable = Nothing
        ' Each remote connection flagged AzurirajMaticnePodatke=1 can open the dialog again, in ID
        ' order.
        dt = SelectResult("select * from UdaljeneKonekcije where AzurirajMaticnePodatke=1 order by ID", Nothing, True)

        For i As Integer = 0 To dt.Rows.Count - 1

            Dim con As String = ""
            Dim CN As New SqlClient.SqlConnection()
            Dim CN2 As New SqlClient.SqlConnection()

            Dim podatakOK As Boolean = False
            ' A port of 0 adds no ",port" suffix; for example, Server srv with Port 1433 gives
            ' Data Source=srv,1433.
            con = "Data Source=" & dt.Rows(i).Item("Server") & _
            IIf(dt.Rows(i).Item("Port") = 0, "", "," & dt.Rows(i).Item("Port")) & _
            ";Initial Catalog=" & dt.Rows(i).Item("Baza") & _
            ";Persist Security Info=True;User ID=" & dt.Rows(i).Item("KorisnickoIme") & _
            ";Password=" & dt.Rows(i).Item("Lozinka") & ";Connect Timeout=10"
            CN.ConnectionString = con

            Dim brojac As Integer = 0
            ' If the primary server does not open, the row's Server2 and Port2 are tried with the
            ' same database and credentials.
            If clsTrySQLConnect.QuickOpen(CN, 5) = True Then
                podatakOK = True
                brojac = 1
            Else
                con = "Data Source=" & dt.Rows(i).Item("Server2") & _
                IIf(dt.Rows(i).Item("Port2") = 0, "", "," & dt.Rows(i).Item("Port2")) & _
                ";Initial Catalog=" & dt.Rows(i).Item("Baza") & _
                ";Persist Security Info=True;User ID=" & dt.Rows(i).Item("KorisnickoIme") & _
                ";Password=" & dt.Rows(i).Item("Lozinka") & ";Connect Timeout=10"
                CN2.ConnectionString = con
                If clsTrySQLConnect.QuickOpen(CN2, 5) = True Then
                    podatakOK = True
                    brojac = 2
                Else
                    podatakOK = False
                End If
            End If
            ' Both test connections are closed first, and the dialog receives only the string in
            ' con; a row where neither server opens is skipped.
            If CN.State = ConnectionState.Open Then CN.Close()
            If CN2.State = ConnectionState.Open Then CN2.Close()
            If Not podatakOK Then Continue For
            frmKopiranjeKalkulacije.lblUdaljenaKonekcija.Text = con
            frmKopiranjeKalkulacije.PrikaziMT(con)

            frmKopiranjeKalkulacije.ShowDialog()
        Next
    End Sub

    Private Sub PrikaziBrojDok2()
        Dim ZadnjaOD As Long
        Dim ZadnjaSK As Long
        Try
            ZadnjaOD = ZadnjaKalk() + 1
        Catch ex As Exception
        End Try
        Try
            ZadnjaSK = ZadnjaPrimka() + 1
        Catch ex As Exception
        End Try
        ' A failed lookup leaves its variable at 0; for example, a last calculation of 41 and a
        ' last receipt of 45 give 42 and 46, so 46 is shown.
        If ZadnjaOD < ZadnjaSK Then
            nudBroj.Value = ZadnjaSK
        Else
            nudBroj.Value = ZadnjaOD
        End If

    End Sub

    Private Sub PrikaziBrojDok()
        Try
            nudBroj.Value = ZadnjaKalk() + 1
        Catch ex As Exception
        End Try
    End Sub

    Function ZadnjaPrimka() As Long
        Dim Dt As DataTable
        ' Without a numeric selection, the function returns the Long default of 0.
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function
        Try
            ' The maximum is taken per warehouse kind (K when chkKonsignacija is checked,
            ' otherwise T), per cboMT value and per year; with no rows, Max returns DBNull, which
            ' is treated as 0.
            Dt = SelectResult("Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='" & IIf(chkKonsignacija.Checked, "K", "T") & "' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)
            If IsDBNull(Dt.Rows(0)("Br")) Then ZadnjaPrimka = 0 Else ZadnjaPrimka = Dt.Rows(0)("Br")
            Dt = Nothing
        Catch ex As Exception
        End Try
    End Function

    Private Sub dtpVrijediDo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtpVrijediDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, just as Tab does.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpVrijediDo_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpVrijediDo.ValueChanged
    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles nudKolicina.GotFocus
        ' Selecting all the text on focus lets typing replace the whole quantity.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles nudKolicina.LostFocus
    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKolicina.ValueChanged
        Try
            ' If computing or assigning the product throws, the total keeps its previous value.
            nudUkupniIznos.Value = nudMPC.Value * nudKolicina.Value
        Catch ex As Exception

        End Try
    End Sub

End Class
