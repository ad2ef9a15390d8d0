''' <summary>
''' The large favourite buttons of the touch register: the same editor as frmBrzeTipke on the
''' Favoriti rows with Mali 0 (the twin frmAutoBrzeTipke fills the small ones), with the
''' favourites' own rights.
''' </summary>
Public Class frmFavoriti
    Inherits frmBrzeTipke

    Public Sub New()
        MyBase.New()
        Me.Name = "frmFavoriti"
        Me.Text = "FAVORITI"
    End Sub

    Protected Overrides ReadOnly Property Mali As Integer
        Get
            Return 0
        End Get
    End Property

    Protected Overrides ReadOnly Property DozvolaUnos As Integer
        Get
            Return 48
        End Get
    End Property

    Protected Overrides ReadOnly Property DozvolaPromjena As Integer
        Get
            Return 49
        End Get
    End Property

End Class
