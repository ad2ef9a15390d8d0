Public Class frmImportDevKalkulacijeXLS

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
