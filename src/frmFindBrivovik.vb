' Shows a modal picker listing the Brivovik rows for one MT and returns the numbers of the rows
' the user ticks. FindBrivovik fills the grid, opens the dialog, and reads the Odabir cells once
' it closes. The shared mbCancel flag, set by every close path, decides whether the result is
' built or left empty. Enter and btnOdaberi clear the flag, while Escape and btnOdustani set it.
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls

Public Class frmFindBrivovik

    ''' <summary>
    ''' True means the dialog closed without confirming, so FindBrivovik returns an empty string.
    ''' </summary>
    Dim mbCancel As Boolean

    Private Sub dgvBrivovik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBrivovik.Click

        If dgvBrivovik.RowCount > 0 Then
            ' Clicking anywhere in the grid flips the Odabir tick of the first selected row.
            If dgvBrivovik.SelectedRows(0).Cells("Odabir").Value = True Then
                dgvBrivovik.SelectedRows(0).Cells("Odabir").Value = False
            Else
                dgvBrivovik.SelectedRows(0).Cells("Odabir").Value = True
            End If
        End If

    End Sub

    Private Sub frmFindBrivovik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If

    End Sub

    Private Sub dgvBrivovik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvBrivovik.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from also handling Enter before the form closes.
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

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        mbCancel = True
        Me.Close()

    End Sub

    Function FindBrivovik(ByVal MT As Integer) As String
        FindBrivovik = ""
        Dim dt As DataTable
        dt = New DataTable
        ' The query returns BrBrivovik and Naziv for the given MT, sorted by BrBrivovik.
        dt = SelectResult("Select BrBrivovik,NazivBrivovik as Naziv from Brivovik where MT=" & MT & " order by BrBrivovik", Nothing, True)
        dgvBrivovik.DataSource = dt
        dt = Nothing

        ' The keystroke is queued before ShowDialog, so the form receives it only after the dialog
        ' starts processing messages.
        SendKeys.Send("{DOWN}")

        Try
            ' The flag starts as True, so closing the window any other way counts as a cancel.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception

        End Try

        ' For example, ticked rows with BrBrivovik 3 and 7 give "3,7", and no ticks give "".
        If mbCancel = False Then
            If dgvBrivovik.Rows.Count = 0 Then Exit Function
            For i As Integer = 0 To dgvBrivovik.RowCount - 1
                If dgvBrivovik.Rows(i).Cells("Odabir").Value = True Then
                    If FindBrivovik = "" Then
                        FindBrivovik = FindBrivovik & dgvBrivovik.Rows(i).Cells("BrBrivovik").Value
                    Else
                        FindBrivovik = FindBrivovik & "," & dgvBrivovik.Rows(i).Cells("BrBrivovik").Value
                    End If
                End If
            Next
        Else
            FindBrivovik = ""
        End If
        Me.Close()
    End Function

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        If chkOznaciSve.Checked = True Then
            If dgvBrivovik.RowCount > 0 Then
                ' The caption changes to the opposite action. With an empty grid, neither the
                ' caption nor any cell changes.
                chkOznaciSve.Text = MLString.ml_string(3634, "Odznači sve brivovik")
                For i As Integer = 0 To dgvBrivovik.RowCount - 1
                    dgvBrivovik.Rows(i).Cells("Odabir").Value = True
                Next
            End If
        Else
            If dgvBrivovik.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(485, "Označi sve brivovik")
                For i As Integer = 0 To dgvBrivovik.RowCount - 1
                    dgvBrivovik.Rows(i).Cells("Odabir").Value = False
                Next
            End If
        End If
    End Sub

    Private Sub frmFindBrivovik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Sub New()

        InitializeComponent()
        BackColor = mod_style.postavi_boje(Me)
        Localizer.Active = CType(New MsgBoxLocalizer, XtraLocalizer(Of StringId))
    End Sub

End Class
