' Part of a DevExpress form class that closes the form when btnOdustani is clicked.
Partial Class frmRekapitulacijaDokumenata
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
End Class
