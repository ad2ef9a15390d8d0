' Refreshes the retail prices stored in the TMP_InventuraSBrivovik work table for the current MT
' after the user confirms. It picks the distinct article IDs that match the screen filters, looks
' up each article's latest price through ZadnjaMpcTRG, and writes that price back with
' KalkulacijaOK set to 1. A busy message brackets the work, and the grid is redrawn at the end
' whether or not the updates succeeded.
Imports DevExpress.XtraEditors

Partial Public Class frmInventuraSKasa
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnKalkulacijePonovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKalkulacijePonovo.Click

        ' Answering No leaves the table untouched.
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4073, "Ponovna provjera kalkulacija"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' The empty Catch keeps a failure of the busy message from stopping the update, and
        ' DoEvents lets the form repaint before the loop blocks the UI thread.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception

        End Try

        Try

            Dim ds As DataTable = Nothing
            Dim dss As DataTable = Nothing
            ' A cboKasa value of 0 or a cboLista index of 0 drops that column from the filter, but
            ' when both are 0 only rows with KASA > 0 are taken. Other document types take only
            ' rows with KASA = 0.
            If RTVrstaDokumenta = RTDokument.InventuraSBrivovik Then
                If cboKasa.SelectedValue = 0 And cboLista.SelectedIndex = 0 Then
                    ds = SelectResult("Select IDArtikla from TMP_InventuraSBrivovik where MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA > 0 group by IDArtikla", Nothing, True)
                ElseIf cboKasa.SelectedValue = 0 And cboLista.SelectedIndex <> 0 Then
                    ds = SelectResult("Select IDArtikla from TMP_InventuraSBrivovik where MT = " & RTMT & " and TMP_InventuraSBrivovik.BrListe = " & CLng(cboLista.Text) & " group by IDArtikla", Nothing, True)
                ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex = 0 Then
                    ds = SelectResult("Select IDArtikla from TMP_InventuraSBrivovik where MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " group by IDArtikla", Nothing, True)
                ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex <> 0 Then
                    ds = SelectResult("Select IDArtikla from TMP_InventuraSBrivovik where MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = " & cboKasa.SelectedValue & " and TMP_InventuraSBrivovik.BrListe = " & CLng(cboLista.Text) & " group by IDArtikla", Nothing, True)
                End If
            Else
                ds = SelectResult("Select IDArtikla from TMP_InventuraSBrivovik where MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 group by IDArtikla", Nothing, True)
            End If

            Dim SQL As String = ""
            ' One command is reused for every update, and only its CommandText changes.
            Dim cmd As New SqlClient.SqlCommand(SQL, myConnection)
            Dim Mpc As Decimal = 0
            Dim NC As Decimal = 0

            ' Articles with no price row are skipped and keep their current KalkulacijaOK value.
            For Redak As Integer = 0 To ds.Rows.Count - 1

                ' Asks for the price as of 23:59:59 today, so changes made earlier today are
                ' included.
                dss = ZadnjaMpcTRG(RTMT, Format(Date.Now, "yyyy-MM-dd 23:59:59"), ds.Rows(Redak).Item("IDArtikla"))

                If dss.Rows.Count > 0 Then

                    If Not IsDBNull(dss.Rows(0).Item("MPC")) Then
                        Mpc = dss.Rows(0).Item("MPC")
                    Else
                        Mpc = 0
                    End If
                    If Not IsDBNull(dss.Rows(0).Item("NC")) Then
                        NC = dss.Rows(0).Item("NC")
                    Else
                        NC = 0
                    End If


                    ' Replace swaps the culture's decimal comma for the dot SQL expects, so 12,50
                    ' becomes 12.50. The WHERE clause filters only on MT and the article, so every
                    ' row of that article in MT is updated, not just the rows that matched the
                    ' filter.
                    SQL = "Update TMP_InventuraSBrivovik set MPC=" & Replace(Mpc, ",", ".") & ", " & _
                          "KalkulacijaOK = 1 " & _
                          "WHERE MT = " & RTMT & " AND IDArtikla=" & ds.Rows(Redak).Item("IDArtikla")
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If

            Next

            poruka_radim(True, "", "")

        Catch ex As Exception
            ' An error stops the loop, and updates that already ran are kept.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4074, "GREŠKA PRI AŽURIRANJU KALKULACIJA !") & vbNewLine & ex.Message, ml_string(4075, "AŽURIRANJE KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs in Finally, so the grid is refreshed after both success and failure.
            Grid(False)
        End Try

    End Sub
End Class
