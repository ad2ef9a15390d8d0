Public Class frmPregledNabavePoArtiklima
    Inherits DevExpress.XtraEditors.XtraForm

End Class
