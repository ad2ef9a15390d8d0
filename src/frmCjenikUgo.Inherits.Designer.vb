Partial Class frmCjenikUgo
    Inherits DevExpress.XtraEditors.XtraForm

End Class
