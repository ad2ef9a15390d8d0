Public Class frmInventuraLorraren

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
