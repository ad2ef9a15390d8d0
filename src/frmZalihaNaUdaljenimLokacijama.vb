Public Class frmZalihaNaUdaljenimLokacijama
    Inherits DevExpress.XtraEditors.XtraForm

End Class
