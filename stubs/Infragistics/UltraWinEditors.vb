' Stand-in for the Infragistics editors (Infragistics.Win.UltraWinEditors): text, numeric and date
' editors as the matching Windows Forms controls. Written for this project from the program's calls;
' not the maker's code.
Imports System.Globalization

Namespace Infragistics.Win.UltraWinEditors

    Public Enum NumericType
        [Integer] = 0
        [Double]
        [Decimal]
    End Enum

    ''' <summary>A TextBox that also raises ValueChanged when its text changes.</summary>
    Public Class UltraTextEditor
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize

        ' The designer brackets its settings with BeginInit/EndInit; nothing waits for the end here.
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private mAppearance As New Infragistics.Win.Appearance()

        Public Event ValueChanged As EventHandler

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return mAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                mAppearance = If(value, New Infragistics.Win.Appearance())
                mAppearance.ApplyTo(Me)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A TextBox holding a number; Value is the number typed (Nothing when empty or not a number).</summary>
    Public Class UltraNumericEditor
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize

        ' The designer brackets its settings with BeginInit/EndInit; nothing waits for the end here.
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event ValueChanged As EventHandler

        Public Property NumericType As NumericType
        Public Property MaskInput As String

        Public Property Value As Object
            Get
                Dim d As Decimal
                If Not Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return Nothing
                Select Case NumericType
                    Case NumericType.Integer : Return CInt(Math.Round(d))
                    Case NumericType.Double : Return CDbl(d)
                    Case Else : Return d
                End Select
            End Get
            Set(ByVal v As Object)
                Text = If(v Is Nothing OrElse v Is DBNull.Value, "", Convert.ToString(v, CultureInfo.CurrentCulture))
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements System.ComponentModel.ISupportInitialize

        ' The designer brackets its settings with BeginInit/EndInit; nothing waits for the end here.
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
