Imports DevExpress.XtraEditors.Controls


Public Class frmInfoDokumenta

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        ' ControlBox is off, so this button is the dialog's visible close control.
        Me.Close()

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent so it replaces the designer's LightSlateGray background.
        Me.BackColor = postavi_boje(Me)
        ' Add any initialization after the InitializeComponent() call.
        Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
