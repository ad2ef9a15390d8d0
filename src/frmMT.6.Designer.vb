Partial Class frmMT
    Inherits DevExpress.XtraEditors.XtraForm

End Class
