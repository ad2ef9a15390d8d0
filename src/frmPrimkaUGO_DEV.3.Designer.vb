Partial Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm

End Class
