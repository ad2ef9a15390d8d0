''' <summary>
''' Form whose constructor builds its controls, takes its background colour from
''' mod_style.postavi_boje, and sets MsgBoxLocalizer as the application-wide DevExpress editor
''' localizer; btnOdustani closes it.
''' </summary>
Public Class frmPregledPopustaZaPeriodStavke
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Public Sub New()
        Me.InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
