' Sums four columns over every row of one of four grids and writes the totals into four summary
' labels. PrikaziUkupno takes a document-type code that picks the grid, reads each row's cells by
' column name and formats the sums. It reads only the rows the chosen grid holds when it is
' called, so that grid must be filled first. Each grid keeps its own column names, so the four
' branches differ only in grid and column suffix.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports CrystalDecisions.Shared
Imports SmartOffice.Dekodiranje
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' mVrstaDok selects the grid: 1 is dgvPregledRobno, 2 is dgvVPR, 3 is dgvOtpisi and 4 is
    ''' dgvOtpremnica. Any other value matches no branch, so the labels keep their reset text.
    ''' </summary>
    Private Sub PrikaziUkupno(ByVal mVrstaDok As Integer)
        Dim mNV As Decimal = 0
        Dim mMPV As Decimal = 0
        Dim mKolicina As Decimal = 0
        Dim mPopust As Decimal = 0
        ' The labels are reset before any check, so an empty grid or a failed sum shows zeros
        ' rather than earlier totals. The reset text is a fixed literal, whereas Format below
        ' follows the current culture's separators.
        lblUkNV.Text = "0,00"
        lblUkMPV.Text = "0,00"
        lblUkKolicina.Text = "0,000"
        lblUkPopust.Text = "0,00"
        'Za obicne komerc. dokumente realizacije
        If mVrstaDok = 1 Then
            ' Leaving on an empty grid keeps the reset literals. Without this exit, the loop would
            ' run zero times and Format would write culture-formatted zeros instead.
            If dgvPregledRobno.RowCount = 0 Then
                Exit Sub
            End If
        ElseIf mVrstaDok = 2 Then
            If dgvVPR.RowCount = 0 Then
                Exit Sub
            End If
        ElseIf mVrstaDok = 3 Then
            If dgvOtpisi.RowCount = 0 Then
                Exit Sub
            End If
        ElseIf mVrstaDok = 4 Then
            If dgvOtpremnica.RowCount = 0 Then
                Exit Sub
            End If
        End If
        ' Cell values are Objects added to Decimal by late-bound conversion. A value that cannot
        ' convert throws, and the Catch then shows the error and ends the method with the labels
        ' still at zero.
        ' The labels are set only after a whole loop finishes, so partial sums are never shown.
        Try
            If mVrstaDok = 1 Then
                ' Each row adds its four cells. Grids 2 and 3 use the same column names with
                ' suffixes 1 and 2.
                For i As Integer = 0 To dgvPregledRobno.RowCount - 1
                    mNV = mNV + dgvPregledRobno.Rows(i).Cells("NC").Value
                    mMPV = mMPV + dgvPregledRobno.Rows(i).Cells("MPC").Value
                    mKolicina = mKolicina + dgvPregledRobno.Rows(i).Cells("Kolicina").Value
                    mPopust = mPopust + dgvPregledRobno.Rows(i).Cells("PopustUK").Value
                Next
                ' Example: NC values 1000 and 234.5 sum to 1234.5, shown as "1,234.50" under a
                ' culture with comma grouping and a point decimal. Kolicina values 1.5 and 2.25
                ' give "3.750", with three decimal places.
                lblUkNV.Text = Format(mNV, "#,##0.00")
                lblUkMPV.Text = Format(mMPV, "#,##0.00")
                lblUkKolicina.Text = Format(mKolicina, "#,##0.000")
                lblUkPopust.Text = Format(mPopust, "#,##0.00")
            ElseIf mVrstaDok = 2 Then
                For i As Integer = 0 To dgvVPR.RowCount - 1
                    mNV = mNV + dgvVPR.Rows(i).Cells("NC1").Value
                    mMPV = mMPV + dgvVPR.Rows(i).Cells("MPC1").Value
                    mKolicina = mKolicina + dgvVPR.Rows(i).Cells("Kolicina1").Value
                    mPopust = mPopust + dgvVPR.Rows(i).Cells("PopustUK1").Value
                Next
                lblUkNV.Text = Format(mNV, "#,##0.00")
                lblUkMPV.Text = Format(mMPV, "#,##0.00")
                lblUkKolicina.Text = Format(mKolicina, "#,##0.000")
                lblUkPopust.Text = Format(mPopust, "#,##0.00")
            ElseIf mVrstaDok = 3 Then
                For i As Integer = 0 To dgvOtpisi.RowCount - 1
                    mNV = mNV + dgvOtpisi.Rows(i).Cells("NC2").Value
                    mMPV = mMPV + dgvOtpisi.Rows(i).Cells("MPC2").Value
                    mKolicina = mKolicina + dgvOtpisi.Rows(i).Cells("Kolicina2").Value
                    mPopust = mPopust + dgvOtpisi.Rows(i).Cells("PopustUK2").Value
                Next
                lblUkNV.Text = Format(mNV, "#,##0.00")
                lblUkMPV.Text = Format(mMPV, "#,##0.00")
                lblUkKolicina.Text = Format(mKolicina, "#,##0.000")
                lblUkPopust.Text = Format(mPopust, "#,##0.00")
            ElseIf mVrstaDok = 4 Then
                For i As Integer = 0 To dgvOtpremnica.RowCount - 1
                    ' Cells are looked up by column name: this grid's columns are NC3, MPC3,
                    ' Kolicina3 and PopustUK3.
                    mNV = mNV + dgvOtpremnica.Rows(i).Cells("NC3").Value
                    mMPV = mMPV + dgvOtpremnica.Rows(i).Cells("MPC3").Value
                    mKolicina = mKolicina + dgvOtpremnica.Rows(i).Cells("Kolicina3").Value
                    mPopust = mPopust + dgvOtpremnica.Rows(i).Cells("PopustUK3").Value
                Next
                lblUkNV.Text = Format(mNV, "#,##0.00")
                lblUkMPV.Text = Format(mMPV, "#,##0.00")
                lblUkKolicina.Text = Format(mKolicina, "#,##0.000")
                lblUkPopust.Text = Format(mPopust, "#,##0.00")
            End If
        Catch ex As Exception
            ' Only ex.Message is shown, so the message does not say which row or column failed.
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
