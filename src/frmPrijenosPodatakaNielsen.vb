Public Class frmPrijenosPodatakaNielsen
    Inherits DevExpress.XtraEditors.XtraForm

End Class
