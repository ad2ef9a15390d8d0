' Collects the printable keys typed on the grid into a search prefix and makes the first row whose
' value in a sorted column starts with that prefix the active row. The constructor hooks the
' grid's KeyPress event. The prefix and the time of the last key are the only state kept between
' key presses.
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Keyboard search on an UltraGrid: typing letters while the grid has the focus activates the
''' first row whose sorted column starts with what was typed.
''' </summary>
Public Class WinGridKeyboardSearchHelper

    Private ReadOnly mGrid As UltraGrid
    Private mTrazi As String = ""
    Private mZadnjiZnak As DateTime = DateTime.MinValue

    Public Sub New(ByVal grid As UltraGrid)
        mGrid = grid
        AddHandler mGrid.KeyPress, AddressOf Grid_KeyPress
    End Sub

    Public ReadOnly Property Grid As UltraGrid
        Get
            Return mGrid
        End Get
    End Property

    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Then Exit Sub
        ' A pause of more than one second starts a new prefix: "a" then "b" half a second later
        ' searches "ab", but "b" after 1.5 seconds searches "b" alone.
        If (DateTime.Now - mZadnjiZnak).TotalSeconds > 1 Then mTrazi = ""
        mZadnjiZnak = DateTime.Now
        mTrazi &= e.KeyChar
        For Each red As UltraGridRow In mGrid.Rows
            For Each stupac As UltraGridColumn In red.Band.Columns
                ' Only columns with an ascending or descending sort indicator are compared; with
                ' no sorted column nothing matches and the key is left unhandled.
                If stupac.SortIndicator = SortIndicator.Ascending OrElse stupac.SortIndicator = SortIndicator.Descending Then
                    If ("" & red.Cells(stupac.Key).Value.ToString).StartsWith(mTrazi, StringComparison.CurrentCultureIgnoreCase) Then
                        mGrid.ActiveRow = red
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            Next
        Next
    End Sub
End Class
