Public Class frmArtikli_BrziUnos_Sastojci

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
