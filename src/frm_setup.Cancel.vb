' Closes the setup form when btn_cancel is clicked; the TabPage9 click handler does nothing.
Partial Public Class frm_setup
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btn_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub TabPage9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage9.Click

    End Sub
End Class
