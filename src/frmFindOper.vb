''' <summary>
''' Picks operators of a cost centre (through MTOper; all operators for MT 0 or -1).
''' FindOper returns the ticked operator IDs joined by commas, for example "3,7", or "" when
''' cancelled or nothing is ticked. frmFindFunkTipke was made from this finder.
''' </summary>
Public Class frmFindOper

    Private mbCancel As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Public Function FindOper(ByVal MT As Integer) As String
        ' The same operators the caller's operator list offers for this cost centre.
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        If MT = -1 Or MT = 0 Then
            cmd.CommandText = "Select ID, ImeOperatera from Operateri order by ImeOperatera"
        Else
            cmd.CommandText = "Select Operateri.ID, Operateri.ImeOperatera from Operateri inner join MTOper on Operateri.ID=MTOper.IDOper where MTOper.MT=@MT group by Operateri.ID, Operateri.ImeOperatera order by Operateri.ImeOperatera"
            cmd.Parameters.AddWithValue("@MT", MT)
        End If
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        dgv.DataSource = dt
        dgv.ClearSelection()

        ' Only the choose buttons clear it, so closing the dialog any other way counts as a cancel.
        mbCancel = True
        Try
            Me.ShowDialog()
        Catch ex As Exception
        End Try
        If mbCancel Then Return ""

        Dim rst As String = ""
        For i As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Cells("Odabir").Value = True Then
                rst = rst & "," & dgv.Rows(i).Cells("ID").Value
            End If
        Next
        ' Mid drops the leading comma, so ",3,7" becomes "3,7".
        Return Mid(rst, 2)
    End Function

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        If dgv.Columns.Contains("ID") Then dgv.Columns("ID").Visible = False
        If dgv.Columns.Contains("ImeOperatera") Then dgv.Columns("ImeOperatera").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' The grid is read-only, so a click toggles the tick of the selected row.
        If dgv.RowCount > 0 AndAlso dgv.SelectedRows.Count > 0 Then
            dgv.SelectedRows(0).Cells("Odabir").Value = Not (dgv.SelectedRows(0).Cells("Odabir").Value = True)
        End If
    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        End If
    End Sub

    Private Sub frmFindOper_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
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

End Class
