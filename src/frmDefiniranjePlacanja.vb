''' <summary>
''' Form whose constructor builds its designer controls, takes its background colour from
''' postavi_boje, then installs a MsgBoxLocalizer as the process-wide active DevExpress editor
''' localizer.
''' </summary>
Public Class frmDefiniranjePlacanja


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub btnKraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKraj.Click

    End Sub

    Public Sub New()

        ' Add any initialization after the InitializeComponent() call.

        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
