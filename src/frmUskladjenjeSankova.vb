Public Class frmUskladjenjeSankova

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
