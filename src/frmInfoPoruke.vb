Public Class frmInfoPoruke
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub Prikazi()
    End Sub

End Class
