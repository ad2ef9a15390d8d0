Partial Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

End Class
