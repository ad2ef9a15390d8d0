Public Class frmGeneriranjeMprMenu

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
