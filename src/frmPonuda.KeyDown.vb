' Maps form keys: Escape calls NovaStavka and refocuses txtEAN when it holds text, or else closes
' the form; F2 focuses nudKolicina.
Imports System.Drawing.Printing

Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmPonuda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If (txtEAN.TextLength > 0) Then
                    NovaStavka()
                    txtEAN.Select()
                Else
                    Me.Close()
                End If
            ElseIf e.KeyCode = Keys.F2 Then
                nudKolicina.Focus()
            End If

        Catch ex As Exception
            ' Errors are shown with the form's caption instead of escaping the key handler.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
