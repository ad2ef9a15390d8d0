Partial Class frmProvjeraUlaznihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

End Class
