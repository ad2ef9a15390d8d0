Public Class frmUsporedniPregledProdajnihCijena
    Inherits DevExpress.XtraEditors.XtraForm

End Class
