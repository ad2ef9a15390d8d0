Partial Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
