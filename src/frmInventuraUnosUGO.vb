Public Class frmInventuraUnosUGO

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub PostaviInventuru()
    End Sub

End Class
