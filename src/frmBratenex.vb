Public Class frmBratenex
    Inherits DevExpress.XtraEditors.XtraForm

End Class
