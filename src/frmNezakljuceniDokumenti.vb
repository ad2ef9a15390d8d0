Public Class frmNezakljuceniDokumenti

   Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
      Me.Close()
   End Sub

   Sub New()

      ' This call is required by the designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Me.BackColor = postavi_boje(Me)
      ' Sets the shared DevExpress localizer, affecting every XtraEditors dialog in the process.
      DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
   End Sub
End Class
