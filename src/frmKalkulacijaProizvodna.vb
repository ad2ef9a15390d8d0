Public Class frmKalkulacijaProizvodna

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
