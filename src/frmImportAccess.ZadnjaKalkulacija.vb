' Looks up pricing data from stored calculations and bulk-toggles the checkboxes of the import
' form. ZadnjaKalkulacija reads the most recent closed, non-cancelled calculation for one article
' in one cost centre that was closed before a given date. It then copies that calculation's
' pricing fields into a fresh one-row table. The two button handlers set or clear every checkbox
' placed directly in GroupBox2.
Imports System.Data.OleDb
Imports ADODB
Imports System.Data
Imports System.Data.OracleClient.OracleConnection
Imports Excel = Microsoft.Office.Interop.Excel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid.ButtonDisplayStyle
Imports Infragistics.Win.UltraWinGrid.ColumnStyle
Imports SmartOffice.modSmartOffice
Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Always returns a table with exactly one row and the columns NC, Marza, PDVID, PDV, PDVStopa,
    ''' MPC and Ambalaza, or Nothing if any step throws.
    ''' </summary>
    Private Function ZadnjaKalkulacija(ByVal mt As Integer, ByVal idartikla As Long, _
                                       ByVal mDatumDo As Date) As DataTable
        Try
            Dim dtOtvorene As New DataTable
            Dim NC As New DataColumn("NC", GetType(Decimal))
            Dim Marza As New DataColumn("Marza", GetType(Decimal))

            Dim PDVID As New DataColumn("PDVID", GetType(Decimal))
            Dim PDV As New DataColumn("PDV", GetType(Decimal))
            Dim PDVStopa As New DataColumn("PDVStopa", GetType(Decimal))
            Dim MPC As New DataColumn("MPC", GetType(Decimal))
            Dim Ambalaza As New DataColumn("Ambalaza", GetType(Decimal))
            dtOtvorene.Columns.Add(NC)
            dtOtvorene.Columns.Add(Marza)
            dtOtvorene.Columns.Add(PDVID)
            dtOtvorene.Columns.Add(PDV)
            dtOtvorene.Columns.Add(PDVStopa)
            dtOtvorene.Columns.Add(MPC)
            dtOtvorene.Columns.Add(Ambalaza)
            Dim dt As DataTable

            ' The comparison is strict, so a calculation closed exactly at mDatumDo is left out.
            ' Sorting by closing date descending makes row 0 the newest match.
            dt = SelectResult(" Select * From KalkulacijeS inner join KalkulacijeG on KalkulacijeS.ID=KalkulacijeG.ID " & _
                                 " where KalkulacijeG.DatumZaklj < '" & Microsoft.VisualBasic.Format(mDatumDo, "yyyy-MM-dd HH:mm:ss") _
                                 & "' and KalkulacijeG.Zakljuceno=1 " & _
                                 " and KalkulacijeG.Storno=0 and KalkulacijeG.MT=" & mt & " and KalkulacijeS.IDArtikla=" & idartikla & " order by KalkulacijeG.DatumZaklj DESC ", Nothing, True)
            ' When no calculation matches, the row holds zero amounts with PDVID 3 and PDVStopa
            ' 23, so callers still get a usable row.
            If dt.Rows.Count = 0 Then
                Dim r As DataRow = dtOtvorene.NewRow()
                r("NC") = 0
                r("Marza") = 0
                r("PDVID") = 3
                r("PDV") = 0
                r("PDVStopa") = 23
                r("MPC") = 0
                r("Ambalaza") = 0
                dtOtvorene.Rows.Add(r)
                Return dtOtvorene
            Else
                ' Source columns are renamed here: Marza_KN becomes Marza, PDV_ID becomes PDVID,
                ' PDV_KN becomes PDV and PDV_P becomes PDVStopa. Only the newest row is used.
                Dim r As DataRow = dtOtvorene.NewRow()
                r("NC") = dt.Rows(0)("NC")
                r("Marza") = dt.Rows(0)("Marza_KN")
                r("PDVID") = dt.Rows(0)("PDV_ID")
                r("PDV") = dt.Rows(0)("PDV_KN")
                r("PDVStopa") = dt.Rows(0)("PDV_P")
                r("MPC") = dt.Rows(0)("MPC")
                r("Ambalaza") = dt.Rows(0)("Ambalaza")
                dtOtvorene.Rows.Add(r)
                Return dtOtvorene
            End If
        Catch ex As Exception
            ' Callers must check for Nothing, because a failed query or a missing column ends up
            ' here.
            Return Nothing
        End Try
    End Function

    Private Sub btnOznaciSve_Click(sender As System.Object, e As System.EventArgs) Handles btnOznaciSve.Click
        Dim x As Control
        For Each x In GroupBox2.Controls
            ' This is an exact type match, so controls derived from CheckBox are skipped.
            ' Checkboxes nested inside other containers are not reached either.
            If x.GetType Is GetType(CheckBox) Then
                Dim c As CheckBox = x
                c.Checked = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Walks the same controls as btnOznaciSve_Click but clears each checkbox instead of checking
    ''' it.
    ''' </summary>
    Private Sub btnOdznaciSve_Click(sender As System.Object, e As System.EventArgs) Handles btnOdznaciSve.Click
        Dim x As Control
        For Each x In GroupBox2.Controls
            If x.GetType Is GetType(CheckBox) Then
                Dim c As CheckBox = x
                c.Checked = False
            End If
        Next
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
