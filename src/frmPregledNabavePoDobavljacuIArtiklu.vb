Public Class frmPregledNabavePoDobavljacuIArtiklu
    Inherits DevExpress.XtraEditors.XtraForm

End Class
