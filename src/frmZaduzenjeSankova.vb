Public Class frmZaduzenjeSankova

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
