Public Class frmUsporedniPregledUtroskaSastojka
    Inherits DevExpress.XtraEditors.XtraForm

End Class
