' Saves the ambalaza lines chosen for a trade write-off document. The click handler gets the
' selected rows, looks up an NC and MPC price for each item, and opens a transaction. If the
' document has no ID yet, it first inserts the OtpisG header. It then replaces every
' ambalaza_inventar row of type 3 for that document. On failure it rolls back and clears an ID it
' had just assigned.
Partial Public Class frmOtpisTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btn_ambalaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ambalaza.Click
        Dim dtTemp As DataTable = frm_odabir_ambalaze.odabir_ambalaze(2, 1, nudIDOtp.Value)

        ' Or evaluates both sides; nothing is saved when no selection comes back or btnZakljuci is
        ' disabled.
        If IsNothing(dtTemp) Or btnZakljuci.Enabled = False Then Exit Sub
        poruka_radim(False, "", "")

        Dim cmD As New SqlClient.SqlCommand("", myConnection)
        Dim SQL As String = ""
        Dim myTran As SqlClient.SqlTransaction = Nothing
        Dim noviDokument As Boolean = False
        Dim dtAmbalazaIzFIFO As New DataTable
        Try
            Dim naljep_NC(0), naljep_MPC(0) As Decimal

            For i = 0 To dtTemp.Rows.Count - 1
                ' Keeps naljep_NC(i) and naljep_MPC(i) aligned with dtTemp row i, which the insert
                ' loop relies on.
                ReDim Preserve naljep_NC(i), naljep_MPC(i)
                Dim dtIzFIFO As DataTable = Daj_trg_cijene(cboMT.SelectedValue, dtTemp.Rows(i).Item("id"), Date.MinValue)
                ' A missing price table gives 0 for both NC and MPC; otherwise only its first row
                ' is used.
                If dtIzFIFO Is Nothing Then
                    naljep_NC(i) = 0
                    naljep_MPC(i) = 0
                Else
                    naljep_NC(i) = dtIzFIFO.Rows(0).Item("NC")
                    naljep_MPC(i) = dtIzFIFO.Rows(0).Item("MPC")
                End If
            Next

            ' An ID of 0 means the header does not exist yet, so it is created here.
            If nudIDOtp.Value = 0 Then
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False

                Dim vrStM As Integer = 1
                ' The ID is built as a digit string: MT 12, year 2024, number 345 gives
                ' "00012"+"24"+"1"+"0000000345", which is stored as 122410000000345.
                Dim ID As Long = cboMT.SelectedValue.ToString.PadLeft(5, "0") + Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & vrStM & nudBroj.Value.ToString.PadLeft(10, "0")

                ' IDENTITY_INSERT is needed because the composed ID is written explicitly.
                SQL = "SET IDENTITY_INSERT OtpisG ON; INSERT INTO OtpisG (ID, MT, Godina, BrojOtpisa, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno,donacija)  VALUES (" & ID & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "',@Napomena,0,0,'T',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0," & If(chkDonacija.Checked, "1", "0") & "); SET IDENTITY_INSERT OtpisG OFF"

                myTran = myConnection.BeginTransaction
                cmD.Transaction = myTran
                cmD.CommandText = SQL
                cmD.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmD.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))
                cmD.ExecuteNonQuery()
                cmD.Parameters.Clear()

                nudIDOtp.Value = ID
                noviDokument = True
            Else
                myTran = myConnection.BeginTransaction
                cmD.Transaction = myTran
            End If

            ' Deleting first makes a repeated save replace the earlier lines instead of
            ' duplicating them.
            cmD.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=3 and id_dokumenta=" & nudIDOtp.Value
            cmD.ExecuteNonQuery()

            For i = 0 To dtTemp.Rows.Count - 1
                ' Commas are replaced with dots so that decimal-comma formatting yields valid SQL
                ' numbers.
                cmD.CommandText = ("Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (3," & nudIDOtp.Value & "," & dtTemp.Rows(i).Item("id") & ",1,") & Replace(dtTemp.Rows(i).Item("ulaz"), ",", ".") & "," & Replace(dtTemp.Rows(i).Item("izlaz"), ",", ".") & "," & Replace(naljep_NC(i), ",", ".") & "," & Replace(dtTemp.Rows(i).Item("pdv_id"), ",", ".") & "," & Replace(dtTemp.Rows(i).Item("pdv_stopa"), ",", ".") & "," & Replace(naljep_MPC(i), ",", ".") + ")"
                cmD.ExecuteNonQuery()
            Next

            cmD.Transaction.Commit()
            poruka_radim(True, "", "")

            btn_ambalaza.BackColor = Color.Red

        Catch ex As Exception
            poruka_radim(True, "", "")
            Try
                ' myTran may still be Nothing if the price loop failed, so rollback errors are
                ' swallowed.
                myTran.Rollback()
            Catch
            End Try
            ' Clearing the ID makes the next attempt recreate the header.
            If noviDokument Then nudIDOtp.Value = 0
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(4766, "Trgovački otpis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
