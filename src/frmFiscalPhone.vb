Public Class frmFiscalPhone

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Replaces the shared DevExpress localizer, which affects every editor, not only this
        ' form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

End Class
