' Stand-in for the .NET Framework chart control (System.Windows.Forms.DataVisualization.Charting),
' which Mono does not implement: the chart's parts (series, areas, legends, titles) and the enums
' that the program sets. Chart.vb draws them.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
        Area
        Spline
        Pie
        Doughnut
        Pyramid
    End Enum

    Public Enum ChartColorPalette
        None
        BrightPastel
        SeaGreen
    End Enum

    Public Enum ChartValueType
        Auto
        [String]
    End Enum

    Public Enum GradientStyle
        None
        HorizontalCenter
    End Enum

    Public Enum ChartImageFormat
        Jpeg
    End Enum

    ''' <summary>A part of the chart that the others find by its name.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>The chart's parts of one kind, by position or by name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("A chart element with the name '" & name & "' could not be found.", NameOf(name))
            End Get
        End Property
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
    End Class

    Public Class Legend
        Inherits ChartNamedElement

        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class Title
        Inherits ChartNamedElement

        Public Property Text As String = ""
        Public Property ForeColor As Color = Color.Black
    End Class

    ''' <summary>One value of a series: its label on the X axis and its Y value.</summary>
    Friend Class ChartPoint
        Public ReadOnly XLabel As String
        Public ReadOnly Y As Double

        Public Sub New(xLabel As String, y As Double)
            Me.XLabel = xLabel
            Me.Y = y
        End Sub
    End Class

    ''' <summary>A series: how it is drawn, and the columns of the chart's DataSource it takes its points from.</summary>
    Public Class Series
        Inherits ChartNamedElement

        Friend ReadOnly Points As New List(Of ChartPoint)()

        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property XValueType As ChartValueType = ChartValueType.Auto
        Public Property YValuesPerPoint As Integer = 1
        Public Property XValueMember As String = ""
        ''' <summary>The Y columns, separated by commas; the first one is drawn.</summary>
        Public Property YValueMembers As String = ""
        Public Property MarkerSize As Integer = 5
        ''' <summary>A marker on every MarkerStep-th point of a line.</summary>
        Public Property MarkerStep As Integer = 1
        Public Property CustomProperties As String = ""
        Public Property Font As Font
        Public Property IsValueShownAsLabel As Boolean
        Public Property IsVisibleInLegend As Boolean = True
        Public Property LabelFormat As String = ""
        Public Property LabelForeColor As Color = Color.Black
        Public Property LabelBackColor As Color = Color.Empty
        Public Property LabelBorderColor As Color = Color.Empty

        ''' <summary>The text of a point's label as LabelFormat writes it.</summary>
        Friend Function LabelText(point As ChartPoint) As String
            If LabelFormat = "" Then Return point.Y.ToString()
            Return point.Y.ToString(LabelFormat)
        End Function

        ''' <summary>Pie, doughnut and pyramid: one slice per point, no axes.</summary>
        Friend ReadOnly Property IsSliced As Boolean
            Get
                Return ChartType = SeriesChartType.Pie OrElse ChartType = SeriesChartType.Doughnut OrElse ChartType = SeriesChartType.Pyramid
            End Get
        End Property
    End Class

End Namespace
