' Saves the packaging items picked for a return document into ambalaza_inventar. Prices for each
' picked item are looked up first. If the return has no ID yet, its PovratG header is created with
' a composed ID. The header insert, the removal of the document's old packaging rows and the
' insert of the new ones all run in one transaction on myConnection. On failure the transaction is
' rolled back and the form's ID is restored.
Imports System.Data.SqlClient
Partial Public Class frmPovratUGO
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btn_ambalaza_Click(sender As System.Object, e As System.EventArgs) Handles btn_ambalaza.Click
        Dim dt As DataTable
        dt = frm_odabir_ambalaze.odabir_ambalaze(2, 1, nudIDPov.Value)
        If IsNothing(dt) Or btnZakljuci.Enabled = False Then Exit Sub
        poruka_radim(False, "", "")
        Dim cmd As New SqlCommand("", myConnection)
        Dim sSQL As String = ""
        Dim myTrans As SqlTransaction = Nothing
        Dim ds As New DataTable
        Dim staroID As Decimal = nudIDPov.Value
        Try
            ' Prices are read before any write, so lookups happen outside the transaction; nc and
            ' mpc stay index-aligned with dt rows for the insert loop below.
            Dim nc(0) As Decimal
            Dim mpc(0) As Decimal
            For i As Integer = 0 To dt.Rows.Count - 1
                ReDim Preserve nc(i)
                ReDim Preserve mpc(i)
                Dim ds1 As DataTable
                ds1 = Daj_trg_cijene(CType(cboMT.SelectedValue, Integer), CType(dt.Rows(i)("id"), Long), Date.MinValue)
                ' When no price row comes back, both prices are stored as zero.
                If ds1 Is Nothing Then
                    nc(i) = 0
                    mpc(i) = 0
                Else
                    nc(i) = CType(ds1.Rows(0)("NC"), Decimal)
                    mpc(i) = CType(ds1.Rows(0)("MPC"), Decimal)
                End If

            Next

            If nudIDPov.Value = 0 Then
                nudSpremanje = True
                PrikaziBrojDok() 'odredi se broj dokumenta

                nudSpremanje = False
                Dim sMT As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                Dim g As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                Dim VS As String = "0"

                Dim sBroj As String = nudBroj.Value.ToString.PadLeft(10, "0")
                ' Example: MT 12, year 2024, number 37 gives "00012"+"24"+"0"+"0000000037", which
                ' converts to 12240000000037.
                Dim ID As Long = sMT & g & VS & sBroj
                ' IDENTITY_INSERT is switched on so PovratG accepts this explicitly composed ID.
                sSQL = "SET IDENTITY_INSERT PovratG ON; INSERT INTO PovratG (ID, MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno)  VALUES (" & ID & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & _
                        nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & cboDobavljac.SelectedValue & ",@Napomena,0,0,'" & "U" & "'," & _
                        "@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & _
                        ",0,0); SET IDENTITY_INSERT PovratG OFF"
                ' The form is set to the new ID before the insert runs; the catch block puts back
                ' staroID if anything later fails.
                nudIDPov.Value = ID

                myTrans = myConnection.BeginTransaction()
                cmd.Transaction = myTrans
                cmd.CommandText = sSQL
                cmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@UserOrg", My.User.Name)
                cmd.ExecuteNonQuery()
                ' The parameters are cleared so the later inventory commands, which reuse cmd, do
                ' not carry them.
                cmd.Parameters.Clear()
            Else
                myTrans = myConnection.BeginTransaction()
                cmd.Transaction = myTrans
            End If
            ' All of this document's packaging rows are replaced, so the saved rows always match
            ' the latest selection.
            cmd.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=2 and id_dokumenta=" & nudIDPov.Value

            cmd.ExecuteNonQuery()
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Commas are turned into dots so decimal values form valid numeric literals in the
                ' SQL text.
                cmd.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla,ulaz,izlaz," & _
                                   "nc,pdv_id,pdv_stopa,mpc) values (2," & nudIDPov.Value & "," & dt.Rows(i)("id") & ",1," & _
                                   Replace(dt.Rows(i)("ulaz"), ",", ".") & "," & Replace(dt.Rows(i)("izlaz"), ",", ".") & "," & _
                                    Replace(nc(i), ",", ".") & "," & Replace(dt.Rows(i)("pdv_id"), ",", ".") & "," & Replace(dt.Rows(i)("pdv_stopa"), ",", ".") & "," & _
                                    Replace(mpc(i), ",", ".") & ")"
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
            poruka_radim(True, "", "")
            btn_ambalaza.BackColor = Color.Red
        Catch ex As Exception
            poruka_radim(True, "", "")
            Try
                ' Rollback has its own Try, so a failed rollback does not hide the original error
                ' message shown below.
                myTrans.Rollback()
            Catch ex2 As Exception
            End Try
            nudIDPov.Value = staroID
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
