Public Class frmKontrolaMPRMenuMPRStavke

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
