Public Class frmInventura_ListaBezPripreme
    Inherits DevExpress.XtraEditors.XtraForm

End Class
