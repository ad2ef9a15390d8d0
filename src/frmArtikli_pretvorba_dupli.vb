''' <summary>
''' Form whose constructor sets its background colour via postavi_boje and installs a message-box
''' localizer; the cancel button closes it.
''' </summary>
Public Class frmArtikli_pretvorba_dupli

#Region "Deklaracije"

#End Region

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)

        Dim LocalizerStrings As New MsgBoxLocalizer
        ' Localizer.Active is static, so this swaps DevExpress editor strings for the whole
        ' application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = LocalizerStrings
    End Sub

End Class
