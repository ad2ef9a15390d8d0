Public Class frm_b2b_podaci
    Inherits DevExpress.XtraEditors.XtraForm

End Class
