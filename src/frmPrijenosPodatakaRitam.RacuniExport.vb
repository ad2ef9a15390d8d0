' Exports invoices for a chosen date range, and optionally one value from cboMT, to a fixed-width
' text file named eIRA.txt. After the user confirms, it builds three parameters and runs the
' stored procedure RacuniExport through SelectFromSP. Each returned row becomes one line of the
' file, and all lines are built in a StringBuilder before being written at once. The target folder
' is read from txtLokacija and saved with SaveSetting. poruka_radim is called with False before
' the work starts and with True on both the success path and the error path.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class frmPrijenosPodatakaRitam
    Inherits DevExpress.XtraEditors.XtraForm

#Region "SQL parameteri"
    Private Sub btn_prijenos_ufaifa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prijenos_ufaifa.Click

        ' Answering No exits before the folder is saved or the procedure is run.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5319, "PRIJENOS PODATAKA"), Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

        poruka_radim(False, "", "")
        ' DoEvents lets the form repaint before the blocking database call.
        Application.DoEvents()

        Dim cmdParam(2) As SqlParameter
        cmdParam(0) = New SqlParameter("@mt", SqlDbType.BigInt)
        cmdParam(1) = New SqlParameter("@datum_od", SqlDbType.DateTime)
        cmdParam(2) = New SqlParameter("@datum_do", SqlDbType.DateTime)

        ' Index 0 sends 0 for @mt, and any other choice sends the combo's bound value.
        cmdParam(0).Value = If(cboMT.SelectedIndex = 0, 0, cboMT.SelectedValue)
        ' Rounding both dates to day edges covers whole days, e.g. 5 Mar 14:20 to 7 Mar becomes 5
        ' Mar 00:00:00 to 7 Mar 23:59:59.
        cmdParam(1).Value = DateTime.Parse(Format(dtpOd.Value, "yyyy-MM-dd 00:00:00"))
        cmdParam(2).Value = DateTime.Parse(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59"))

        Dim lokacija As String = ""
        lokacija = txtLokacija.Text()
        SaveSetting("Bratenex", "OM", "ExportRitamLokacija", lokacija)

        Dim sb As New StringBuilder
        Dim dt As DataTable
        Try
            dt = Nothing
            dt = SelectFromSP("RacuniExport", cmdParam, Nothing)

            ' With no table or no rows, sb stays empty and an empty file is still written.
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then

                    ' Each record has text fields of 11, 7, 25, 8 and 8 characters, then nine
                    ' 14-character amounts, for 185 characters plus CRLF; padding never truncates
                    ' a longer value.
                    For i As Integer = 0 To dt.Rows.Count - 1
                        'oib kupca
                        sb.Append("" & dt.Rows(i)("oib").ToString.PadRight(11))

                        'šifra
                        sb.Append("".ToString.PadRight(7))

                        'broj računa
                        sb.Append("" & dt.Rows(i)("brojracuna").ToString.PadRight(25))

                        'datum računa
                        sb.Append(Format(dt.Rows(i)("datumrac"), "ddMMyyyy").PadRight(8))

                        'datum dos.
                        sb.Append(Format(dt.Rows(i)("datumrac"), "ddMMyyyy").PadRight(8))

                        'iznos računa
                        sb.Append((Format(dt.Rows(i)("iznos"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'iznos sa avansa
                        sb.Append((Format(dt.Rows(i)("ppot"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'ulaz osnovice 5
                        sb.Append((Format(dt.Rows(i)("osn_5"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'ulaz pdv 5
                        sb.Append((Format(dt.Rows(i)("pdv_5"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'ulaz osnovice 13
                        sb.Append((Format(dt.Rows(i)("osn_13"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'ulaz pdv 13
                        sb.Append((Format(dt.Rows(i)("pdv_13"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'ulaz osnovice 25
                        sb.Append((Format(dt.Rows(i)("osn_25"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'ulaz pdv 25
                        sb.Append((Format(dt.Rows(i)("pdv_25"), "#0.00")).Replace(",", ".").PadLeft(14))

                        'ostali porezi
                        sb.Append((Format(0, "#0.00")).Replace(",", ".").PadLeft(14) & vbCrLf)

                    Next

                End If
            End If

            poruka_radim(True, "", "")
            ' False overwrites any existing file, and the folder text is joined to the name with a
            ' backslash.
            My.Computer.FileSystem.WriteAllText(lokacija & "\eIRA.txt", sb.ToString(), False, System.Text.Encoding.GetEncoding("Windows-1250"))


        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5340, "GREŠKA PRI PRIJENOSU PODATAKA !") & vbCrLf & vbCrLf & ex.Message, ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
