' Form where the user picks a file through dlg1 and its full path is shown in txtLokacijaAccess.
Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    Private Sub frmImportAccess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Closes the form without reading or checking the chosen path.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnOpcije1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcije1.Click

        ' The text box is set only when the dialog returns OK, so cancelling keeps any earlier
        ' path.
        If dlg1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtLokacijaAccess.Text = dlg1.FileName
        End If
    End Sub


End Class
