Public Class frmPregledStornoRacunaStavke
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Back colour from postavi_boje replaces the designer's LightSlateGray.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Dodati sve inicijalizacije poslije poziva InitializeComponent().
        Me.BackColor = postavi_boje(Me)


        ' Localizer.Active is static, so this replaces DevExpress strings application-wide.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
