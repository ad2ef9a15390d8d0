Public Class frmIzradaNivelacijaPremaMPC

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
