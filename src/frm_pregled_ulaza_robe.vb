Public Class frm_pregled_ulaza_robe
    Inherits DevExpress.XtraEditors.XtraForm

End Class
