' Builds the form, takes its back colour from postavi_boje, and replaces the DevExpress editors'
' localizer.
Imports DevExpress.XtraEditors.Controls

Public Class frmTipkePlacanja

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)

        ' install MsgBoxLocalizer
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

End Class
