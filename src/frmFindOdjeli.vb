''' <summary>
''' A modal picker that loads every row of the Odjeli table into a grid, lets the user tick rows in
''' the OdabirOdjeli column, and returns the ticked IDs as one comma-separated string. FindOdjeli
''' fills the grid, shows the form modally, and reads the ticks only after the dialog closes. The
''' handlers share the mbCancel flag. Only Enter in the grid and the choose button clear it. Escape,
''' the cancel button and any other way of closing leave it set, so the result is empty.
''' </summary>
Public Class frmFindOdjeli
    Private mbCancel As Boolean

    ''' <summary>
    ''' A click anywhere in the grid flips the tick on the first selected row, not necessarily the
    ''' clicked cell; with no rows nothing changes.
    ''' </summary>
    Private Sub dgvOdjeli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvOdjeli.Click
        If dgvOdjeli.RowCount > 0 Then
            If dgvOdjeli.SelectedRows(0).Cells("OdabirOdjeli").Value = True Then
                dgvOdjeli.SelectedRows(0).Cells("OdabirOdjeli").Value = False
            Else
                dgvOdjeli.SelectedRows(0).Cells("OdabirOdjeli").Value = True
            End If
        End If
    End Sub

    Private Sub frmFindOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub frmFindOdjeli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dgvOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvOdjeli.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press stops Enter from moving the grid's current row before the
            ' form closes.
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

    Public Function FindOdjeli() As String
        Dim rst As String = "" ' vraćam sve odabrane ID-Eve odjela
        Dim dt As New DataTable
        dt = modSmartOffice.SelectResult("Select * from Odjeli order by ID", Nothing, True)
        dgvOdjeli.DataSource = dt
        dt = Nothing
        ' The Down keystroke is queued before ShowDialog, so the form receives it only once it is
        ' active.
        SendKeys.Send("{DOWN}")
        Try
            ' Cancelled is the default, so closing the window by its close box also returns an
            ' empty string.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception

        End Try
        If Not mbCancel Then
            If dgvOdjeli.Rows.Count = 0 Then
                Return rst
            End If
            For i As Integer = 0 To dgvOdjeli.RowCount - 1
                If dgvOdjeli.Rows(i).Cells("OdabirOdjeli").Value = True Then
                    ' The first ID is added without a separator. With IDs 3 and 7 ticked the
                    ' result is "3,7", and with no ticks it is "".
                    If rst = "" Then
                        rst = rst & dgvOdjeli.Rows(i).Cells("ID").Value
                    Else
                        rst = rst & "," & dgvOdjeli.Rows(i).Cells("ID").Value
                    End If

                End If
            Next
        Else
            rst = ""

        End If
        Me.Close()
        Return rst
    End Function

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        ' With no rows, neither the label nor any tick changes.
        If chkOznaciSve.Checked = True Then
            If dgvOdjeli.RowCount > 0 Then
                chkOznaciSve.Text = "Odznači sve odjele"
                For i As Integer = 0 To dgvOdjeli.RowCount - 1
                    dgvOdjeli.Rows(i).Cells("OdabirOdjeli").Value = True
                Next
            End If
        Else
            If dgvOdjeli.RowCount > 0 Then
                chkOznaciSve.Text = "Označi sve odjele"
                For i As Integer = 0 To dgvOdjeli.RowCount - 1
                    dgvOdjeli.Rows(i).Cells("OdabirOdjeli").Value = False
                Next
            End If

        End If
    End Sub

    Private Sub dgvOdjeli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOdjeli.CellContentClick

    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = (postavi_boje(Me))
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
