' Stand-in for DevExpress (XtraCharts): a plain chart control that lists its series and their views.
Imports System.ComponentModel
Imports System.Drawing.Imaging

Namespace DevExpress.XtraCharts

    Public Enum ViewType
        Bar
        StepArea
        Point
        SideBySideRangeBar
        Doughnut
        Funnel3D
        FullStackedSplineArea
        FullStackedBar
        StepLine
        Pie
        CandleStick
    End Enum

    Public Class SeriesLabelBase
        Implements ISupportInitialize

        Public Property LineVisible As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class

    ''' <summary>Settings shared by the chart's series.</summary>
    Public Class SeriesBase
        Public Property Label As SeriesLabelBase
        Public Property View As ViewType = ViewType.Bar

        ''' <summary>
        ''' Only the ViewType value is stored here, whereas DevExpress swaps in a new view object of
        ''' that type for the series.
        ''' </summary>
        Public Sub ChangeView(viewType As ViewType)
            View = viewType
        End Sub
    End Class

    ''' <summary>A named series of the chart.</summary>
    Public Class Series
        Inherits SeriesBase

        Public Property Name As String = ""
    End Class

    ''' <summary>The chart: draws the name and view of each of its series.</summary>
    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mSeries As New List(Of Series)()
        Private ReadOnly mTemplate As New SeriesBase()

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property SeriesSerializable As Series()
            Get
                Return mSeries.ToArray()
            End Get
            Set(value As Series())
                mSeries.Clear()
                mSeries.AddRange(value)
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property SeriesTemplate As SeriesBase
            Get
                Return mTemplate
            End Get
        End Property

        Public Function GetSeriesByName(name As String) As Series
            Return mSeries.FirstOrDefault(Function(s) s.Name = name)
        End Function

        Public Sub ExportToImage(path As String, format As ImageFormat)
            ' Through a FileStream, which reads the backslashes of the path as Mono's other file
            ' calls do (its GDI+ would take them literally).
            Using file As New System.IO.FileStream(path, System.IO.FileMode.Create)
                ExportToImage(file, format)
            End Using
        End Sub

        Public Sub ExportToImage(stream As System.IO.Stream, format As ImageFormat)
            Using bmp As Bitmap = Render()
                bmp.Save(stream, format)
            End Using
        End Sub

        Private Function Render() As Bitmap
            Dim bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            Using g As Graphics = Graphics.FromImage(bmp)
                Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>
        ''' Unlike DevExpress, which draws the chart's diagram, this stub writes one line of text
        ''' for each series, its name and view in brackets, starting 4 pixels in and stepping down
        ''' by Font.Height.
        ''' </summary>
        Private Sub Draw(g As Graphics, area As Rectangle)
            g.Clear(If(BackColor.IsEmpty, Color.White, BackColor))
            Dim y As Single = area.Top + 4
            For Each series As Series In mSeries
                g.DrawString(series.Name & " (" & series.View.ToString() & ")", Font, Brushes.Black, area.Left + 4, y)
                y += Font.Height
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
