''' <summary>
''' Builds the form's controls, then sets its back color and installs a message-box localizer.
''' </summary>
Public Class frmSmartCommStatus
    Public Sub New()

        InitializeComponent()
        ' Runs after InitializeComponent so the designer's BackColor does not overwrite this
        ' value.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is shared, so this replaces the localizer for all DevExpress editor
        ' controls.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
