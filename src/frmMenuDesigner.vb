Public Class frmMenuDesigner

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
