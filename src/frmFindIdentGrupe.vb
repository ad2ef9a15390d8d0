' Shows a modal picker that loads every row of IdentifikatoriGrupe into a grid with a tick column,
' then returns the IDGrupe values of the ticked rows joined by commas. FindIdent fills the grid,
' shows the form as a dialog, and reads the ticks once the dialog returns. The shared flag
' mbCancel decides the outcome: Enter in the grid and the select button set it False, while Escape
' and the cancel button set it True, which yields an empty string.
Imports System.Windows.Forms
Public Class frmFindIdentGrupe
    Dim mbCancel As Boolean

    Private Sub dgvIdent_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIdent.CellContentClick

    End Sub

    ''' <summary>
    ''' A click anywhere in the grid flips the tick of the first selected row, which may differ from
    ''' the row of the clicked cell.
    ''' </summary>
    Private Sub dgvIdent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvIdent.Click
        If dgvIdent.RowCount > 0 Then
            If dgvIdent.SelectedRows(0).Cells("OdabirIdent").Value = True Then
                dgvIdent.SelectedRows(0).Cells("OdabirIdent").Value = False
            Else
                dgvIdent.SelectedRows(0).Cells("OdabirIdent").Value = True
            End If
        End If
    End Sub

    Private Sub frmFindIdent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub frmFindIdent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dgvIdent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvIdent.KeyDown
        If e.KeyCode = Keys.Enter Then
            'suppress beep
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

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Public Function FindIdent() As String
        Dim retval As String
        retval = ""
        Dim tb = New DataTable
        tb = SelectResult("Select * from IdentifikatoriGrupe order by IDGrupe", Nothing, True)
        dgvIdent.DataSource = tb
        tb = Nothing

        'set first row...
        SendKeys.Send("{DOWN}")
        Try
            ' Starting as True means closing the window any other way, such as the title-bar close
            ' button, counts as cancelled.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception
        End Try

        If Not mbCancel Then
            If dgvIdent.Rows.Count = 0 Then Return retval
            For i As Integer = 0 To dgvIdent.RowCount - 1 Step 1
                ' Rows are read in grid order; ticked rows with IDGrupe 3 and 7 give "3,7", the
                ' first match being added without a leading comma.
                If dgvIdent.Rows(i).Cells("OdabirIdent").Value = True Then
                    If retval = "" Then
                        retval = retval & dgvIdent.Rows(i).Cells("IDGrupe").Value
                    Else
                        retval = retval & "," & dgvIdent.Rows(i).Cells("IDGrupe").Value
                    End If
                End If
            Next
        Else
            retval = ""
        End If
        Me.Close()
        Return retval
    End Function

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        ' Sets or clears the tick on every row and swaps the caption between mark-all and
        ' unmark-all; with an empty grid neither ticks nor caption change.
        If chkOznaciSve.Checked = True Then
            If dgvIdent.RowCount > 0 Then
                chkOznaciSve.Text = "Odznači sve identifikatore"
                For i As Integer = 0 To dgvIdent.RowCount - 1 Step 1
                    dgvIdent.Rows(i).Cells("OdabirIdent").Value = True
                Next
            End If
        Else
            If dgvIdent.RowCount > 0 Then
                chkOznaciSve.Text = "Označi sve identifikatore"
                For i As Integer = 0 To dgvIdent.RowCount - 1 Step 1
                    dgvIdent.Rows(i).Cells("OdabirIdent").Value = False
                Next
            End If
        End If
    End Sub

    Public Sub New()
        ' ovaj poziv je potreban za Designer.
        InitializeComponent()

        ' Dodajte sve komande inicijalizacije nakon InitializeComponent() poziva.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub


End Class
