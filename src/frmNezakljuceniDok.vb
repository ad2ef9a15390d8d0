Public Class frmNezakljuceniDok

   Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
      Me.Close()
   End Sub

   Sub New()

      ' This call is required by the designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Me.BackColor = postavi_boje(Me)
      ' Sets the process-wide DevExpress localizer, so every later XtraEditors message box uses
      ' MsgBoxLocalizer texts.
      DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
   End Sub

   Private Sub frmNezakljuceniDok_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      grdDok.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
      ' Leaves no row highlighted at load.
      grdDok.ClearSelection()
   End Sub
End Class
