' Wires small keyboard and focus behaviours on this form: Enter acts like Tab in two inputs, the
' grid drops its current cell on losing focus, and a button closes the form.
Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub dtpVrijediDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpVrijediDo.KeyDown
        ' Sending a Tab keystroke moves focus to the next control in tab order.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dgvRacuni_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRacuni.LostFocus
        ' With no current cell, the grid shows no cell as selected while another control has
        ' focus.
        dgvRacuni.CurrentCell = Nothing
    End Sub

    Private Sub txtJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJMJ.GotFocus
    End Sub

    Private Sub txtJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub btnOdustani_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
