Public Class frmPregledStornoRacuna
    Inherits DevExpress.XtraEditors.XtraForm

End Class
