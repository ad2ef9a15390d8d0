Public Class frmPregledPrometaPoVrstamaPlacanjaSC
    Inherits DevExpress.XtraEditors.XtraForm

End Class
