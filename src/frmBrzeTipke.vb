Public Class frmBrzeTipke

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
