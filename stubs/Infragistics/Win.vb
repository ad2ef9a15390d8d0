' Stand-in for the shared Infragistics Win types (Infragistics.Win): appearances and the enumerations
' the program's designer code sets. Written for this project from the program's calls; not the maker's code.
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        None
        Solid
        Dotted
        InsetSoft
        Rounded4
        Rounded4Thick
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        Horizontal
        Vertical
    End Enum

    Public Enum GradientAlignment
        [Default] = 0
        Element
    End Enum

    Public Enum TextTrimming
        [Default] = 0
        EllipsisCharacter
    End Enum

    Public Enum HeaderStyle
        [Default] = 0
        WindowsXPCommand
        WindowsVista
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left
        Center
        Right
    End Enum

    Public Enum TextFlowDirection
        Horizontal = 0
        Vertical
    End Enum

    ''' <summary>A header's text angle; kept only.</summary>
    Public Class TextOrientationInfo
        Public Sub New(ByVal degrees As Integer, ByVal flowDirection As TextFlowDirection)
            Me.Degrees = degrees
            Me.FlowDirection = flowDirection
        End Sub

        Public ReadOnly Property Degrees As Integer
        Public ReadOnly Property FlowDirection As TextFlowDirection
    End Class

    Public Class FontData
        Public Property Bold As DefaultableBoolean
    End Class

    ''' <summary>Colours, alignment and font of a part of a control; the stand-ins apply colours and bold.</summary>
    Public Class Appearance
        Public Sub New()
        End Sub

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property TextTrimming As TextTrimming
        Public Property TextHAlign As HAlign
        Public Property ImageHAlign As HAlign
        Public Property Image As Object
        Public ReadOnly Property FontData As New FontData()

        ''' <summary>The designer's text form of TextHAlign ("Left", "Center", "Right").</summary>
        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = If(String.IsNullOrEmpty(value), HAlign.Default, DirectCast([Enum].Parse(GetType(HAlign), value, True), HAlign))
            End Set
        End Property

        ''' <summary>Puts the colours, alignment and boldness on a grid cell style.</summary>
        Friend Sub ApplyTo(ByVal style As DataGridViewCellStyle, ByVal baseFont As Font)
            ' Only the two colours, the horizontal text alignment and bold reach the cell, and an
            ' empty colour or HAlign.Default leaves the style's own setting. BackColor2,
            ' BorderColor, the gradient, trimming and image settings are kept but never drawn
            ' here, whereas Infragistics controls paint gradients, borders and images from them.
            If Not BackColor.IsEmpty Then style.BackColor = BackColor
            If Not ForeColor.IsEmpty Then style.ForeColor = ForeColor
            Select Case TextHAlign
                Case HAlign.Left : style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case HAlign.Center : style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case HAlign.Right : style.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
            If FontData.Bold = DefaultableBoolean.True AndAlso baseFont IsNot Nothing Then style.Font = New Font(baseFont, FontStyle.Bold)
        End Sub

        ''' <summary>Puts the colours on a control.</summary>
        Friend Sub ApplyTo(ByVal c As Control)
            If Not BackColor.IsEmpty Then c.BackColor = BackColor
            If Not ForeColor.IsEmpty Then c.ForeColor = ForeColor
        End Sub
    End Class

    ''' <summary>Named appearances of a layout.</summary>
    Public Class AppearancesCollection
        Private ReadOnly mItems As New Dictionary(Of String, Appearance)(StringComparer.OrdinalIgnoreCase)

        Public Function Exists(ByVal key As String) As Boolean
            Return mItems.ContainsKey(key)
        End Function

        Public Function Add(ByVal key As String) As Appearance
            Dim a As New Appearance(key)
            mItems.Add(key, a)
            Return a
        End Function

        Default Public ReadOnly Property Item(ByVal key As String) As Appearance
            Get
                Return mItems(key)
            End Get
        End Property
    End Class

End Namespace
