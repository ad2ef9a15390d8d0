Public Class frmFavoriti

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
