' Checks whether a document of a given type and date may be activated against the rows of the
' incoming-data grid. It scans every grid row whose name prefix matches the type and rejects the
' date if any such row has an earlier date. For calculations it then also rejects a date later
' than the date that modSmartOffice.ZBO_Datum returns for the stored "DefMT" setting.
Imports ADODB
Partial Public Class frmPristigliPodaci
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function FunkProvjeriDatum(ByVal mVrstaDok As String, _
                                       ByVal mDatum As Date, _
                                       Optional ByVal myID As Long = 0) As Boolean
        Dim MyDatum As Date
        Dim oAd As DataTable
        Dim mSQL As String
        Dim k As Integer
        ' An empty grid exits with the default result, so the function returns False without any
        ' message.
        If dgvPristigliPodaci.RowCount = 0 Then Exit Function
        oAd = Nothing
        mSQL = ""
        Try
            For k = 0 To dgvPristigliPodaci.RowCount - 1
                ' Calculation rows are dated by their VrijediOd cell and all other rows by their
                ' Datum cell.
                If Mid(dgvPristigliPodaci.Rows(k).Cells("Naziv").Value, 1, 4) = "KALK" Then
                    MyDatum = dgvPristigliPodaci.Rows(k).Cells("VrijediOd").Value
                Else
                    MyDatum = dgvPristigliPodaci.Rows(k).Cells("Datum").Value
                End If

                If mVrstaDok = Mid(dgvPristigliPodaci.Rows(k).Cells("Naziv").Value, 1, 4) Then
                    ' For example, if mDatum is 10.05 and a matching row is dated 08.05, the older
                    ' row must be activated first, so the first such row found ends the check with
                    ' False.
                    If MyDatum < mDatum Then
                        poruka_radim(True, "", "")
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5425, "POSTOJI DOKUMENT STARIJEG DATUMA ZA AKTIVIRANJE !"), _
                                                 MLString.ml_string(3143, "PRISTIGLI PODACI"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Return False
                    End If
                End If
            Next
            If mVrstaDok = "KALK" Then
                ' The formatted date string is implicitly converted back to a Date for this
                ' comparison.
                If mDatum > Format(modSmartOffice.ZBO_Datum(0 + GetSetting("Bratenex", "OM", "DefMT", "0")), "dd.MM.yyyy") Then
                    poruka_radim(True, "", "")
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5426, "KALKULACIJA VRIJEDI OD: ") & Format(mDatum, "dd.MM.yyyy"), _
                                                MLString.ml_string(3143, "PRISTIGLI PODACI"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            poruka_radim(True, "", "")
            Return False
        End Try
    End Function

End Class
