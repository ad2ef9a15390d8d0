Public Class frmPrijenosPodatakaBoltano
    Inherits DevExpress.XtraEditors.XtraForm

End Class
