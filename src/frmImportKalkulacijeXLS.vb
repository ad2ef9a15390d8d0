Public Class frmImportKalkulacijeXLS

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
