' Stand-in for the Infragistics label (Infragistics.Win.Misc.UltraLabel): a Windows Forms Label with an
' Appearance. Written for this project from the program's calls; not the maker's code.
Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label

        Private mAppearance As New Infragistics.Win.Appearance()

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return mAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                mAppearance = If(value, New Infragistics.Win.Appearance())
                mAppearance.ApplyTo(Me)
            End Set
        End Property
    End Class

End Namespace
