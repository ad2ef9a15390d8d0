Public Class frmDeklaracijeKalk

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
