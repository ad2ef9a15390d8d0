Public Class frmAzurirajMPRNorm

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
