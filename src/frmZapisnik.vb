Public Class frmZapisnik

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
