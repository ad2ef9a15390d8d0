' Stand-in for the Infragistics grid Excel exporter (Infragistics.Win.UltraWinGrid.ExcelExport): writes
' the grid's visible columns and rows to the file named, as tab-separated text that Excel opens.
' Written for this project; not the maker's code.
Imports System.IO
Imports System.Text

Namespace Infragistics.Win.UltraWinGrid.ExcelExport

    Public Class UltraGridExcelExporter
        Inherits System.ComponentModel.Component

        Public Sub Export(ByVal grid As UltraGrid, ByVal fileName As String)
            Dim dgv As DataGridView = grid
            Dim cols As List(Of DataGridViewColumn) = dgv.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim sb As New StringBuilder()
            sb.AppendLine(String.Join(vbTab, cols.Select(Function(c) Clean(c.HeaderText))))
            For Each r As DataGridViewRow In dgv.Rows
                If r.IsNewRow Then Continue For
                sb.AppendLine(String.Join(vbTab, cols.Select(Function(c) Clean(r.Cells(c.Index).FormattedValue))))
            Next
            File.WriteAllText(fileName, sb.ToString(), Encoding.UTF8)
        End Sub

        Private Shared Function Clean(ByVal value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            Return value.ToString().Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function
    End Class

End Namespace
