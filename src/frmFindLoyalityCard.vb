' Shows a modal picker listing active loyalty cards and returns the chosen card's Kartica value.
' FindLoyality fills the grid, opens the form with ShowDialog, then reads mbCancel to decide the
' result. The buttons and the Enter and Escape keys set mbCancel before closing the form. Returns
' an empty string on cancel.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Public Class frmFindLoyalityCard

    ''' <summary>
    ''' Set to True by the cancel button and Escape, and to False by the choose button and Enter;
    ''' FindLoyality reads it after the dialog closes.
    ''' </summary>
    Dim mbCancel As Boolean

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub
    Private Sub frmFindLoyalityCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub frmFindLoyalityCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid from handling Enter itself, which would move the current row before
            ' the form closes.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub
    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub
    Public Function FindLoyality() As String
        FindLoyality = ""
        Dim myDt As New DataTable
        Dim row As Integer
        myDt = SelectResult("Select Kartica, NazivKorisnika from LoyalityCard where Aktivan = 1 order by NazivKorisnika", Nothing, True)
        dgv.DataSource = myDt
        myDt = Nothing
        SendKeys.Send("{DOWN}")
        Try
            Me.ShowDialog()
        Catch ex As Exception

        End Try

        ' Returns the first selected row's Kartica; with an empty grid or no selected row the
        ' result stays "".
        If mbCancel = False Then
            If dgv.Rows.Count = 0 Then Exit Function
            For row = 0 To dgv.RowCount - 1
                If dgv.Rows(row).Selected = True Then
                    FindLoyality = CStr(dgv.Rows(row).Cells("Kartica").Value)
                    Exit Function
                End If
            Next
        Else
            FindLoyality = ""
            Exit Function
        End If
        Me.Close()
    End Function
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
