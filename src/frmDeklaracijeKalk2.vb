Public Class frmDeklaracijeKalk2

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
