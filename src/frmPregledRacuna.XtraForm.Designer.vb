Partial Class frmPregledRacuna
    Inherits DevExpress.XtraEditors.XtraForm

End Class
