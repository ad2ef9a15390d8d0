' Stand-in for the .NET Framework chart control (System.Windows.Forms.DataVisualization.Charting.Chart),
' which Mono does not implement: a plain renderer that draws each series (columns, area, line, or
' slices for pie, doughnut and pyramid) from the rows of its DataSource, with titles, legend and
' value labels.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mSeries As New ChartNamedElementCollection(Of Charting.Series)()
        Private ReadOnly mChartAreas As New ChartNamedElementCollection(Of ChartArea)()
        Private ReadOnly mLegends As New ChartNamedElementCollection(Of Legend)()
        Private ReadOnly mTitles As New ChartNamedElementCollection(Of Title)()

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Series As ChartNamedElementCollection(Of Charting.Series)
            Get
                Return mSeries
            End Get
        End Property

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
            Get
                Return mChartAreas
            End Get
        End Property

        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
            Get
                Return mLegends
            End Get
        End Property

        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)
            Get
                Return mTitles
            End Get
        End Property

        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        ''' <summary>The colours used when Palette is None.</summary>
        Public Property PaletteCustomColors As Color() = New Color() {}
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
        ''' <summary>A DataTable, DataView or other list whose rows DataBind turns into points.</summary>
        Public Property DataSource As Object

        ''' <summary>Fills each series that names its Y column with one point per row of DataSource.</summary>
        Public Sub DataBind()
            Dim rows As IEnumerable = Nothing
            If TypeOf DataSource Is IListSource Then
                rows = DirectCast(DataSource, IListSource).GetList()
            Else
                rows = TryCast(DataSource, IEnumerable)
            End If
            For Each s As Charting.Series In mSeries
                If s.YValueMembers = "" Then Continue For
                s.Points.Clear()
                If rows Is Nothing Then Continue For
                ' Only the first name in a comma-separated YValueMembers is read, so each point
                ' gets a single Y value, unlike the library's Chart, which binds every listed Y
                ' member.
                Dim yMember As String = s.YValueMembers.Split(","c)(0).Trim()
                Dim i As Integer = 0
                For Each row As Object In rows
                    i += 1
                    Dim x As Object = If(s.XValueMember = "", i, Vrijednost(row, s.XValueMember))
                    Dim y As Object = Vrijednost(row, yMember)
                    s.Points.Add(New ChartPoint(Convert.ToString(x), If(y Is Nothing OrElse IsDBNull(y), 0.0, Convert.ToDouble(y))))
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>The value of a row's column: a DataRow, a DataRowView or any object with that property.</summary>
        Private Shared Function Vrijednost(row As Object, member As String) As Object
            If TypeOf row Is DataRow Then Return DirectCast(row, DataRow)(member)
            Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(member, True)
            If prop Is Nothing Then Throw New ArgumentException("The data source has no column '" & member & "'.")
            Return prop.GetValue(row)
        End Function

        Public Sub SaveImage(imageFileName As String, format As ChartImageFormat)
            Using bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                End Using
                ' Through a FileStream, which reads the backslashes of the path as Mono's other file
                ' calls do (its GDI+ would take them literally).
                Using file As New Global.System.IO.FileStream(imageFileName, Global.System.IO.FileMode.Create)
                    ' The format argument is ignored and the file is always written as JPEG,
                    ' whereas the library's Chart saves in the ChartImageFormat it is given.
                    bmp.Save(file, ImageFormat.Jpeg)
                End Using
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>The colours of the palette, one per series (or per slice of a pie).</summary>
        Private Function PaletaBoja() As Color()
            ' Only None (with custom colours) and SeaGreen are told apart; every other palette,
            ' BrightPastel included, gives the same fixed eight colours, unlike the library, where
            ' each named palette has its own colours.
            Select Case Palette
                Case ChartColorPalette.None
                    If PaletteCustomColors IsNot Nothing AndAlso PaletteCustomColors.Length > 0 Then Return PaletteCustomColors
                Case ChartColorPalette.SeaGreen
                    Return New Color() {Color.SeaGreen, Color.MediumSeaGreen, Color.DarkSeaGreen, Color.LightSeaGreen, Color.ForestGreen, Color.MediumAquamarine, Color.Teal, Color.OliveDrab}
            End Select
            Return New Color() {Color.CornflowerBlue, Color.Orange, Color.OrangeRed, Color.Teal, Color.Silver, Color.MidnightBlue, Color.Gold, Color.YellowGreen}
        End Function

        Private Sub Draw(g As Graphics, area As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim back As Color = If(BackColor.IsEmpty, Color.White, BackColor)
            If BackGradientStyle = GradientStyle.HorizontalCenter AndAlso area.Height > 1 Then
                Using brush As New LinearGradientBrush(area, back, Color.White, LinearGradientMode.Vertical)
                    brush.SetBlendTriangularShape(0.5F)
                    g.FillRectangle(brush, area)
                End Using
            Else
                g.Clear(back)
            End If
            Dim boje As Color() = PaletaBoja()
            Dim plot As Rectangle = Rectangle.Inflate(area, -6, -6)

            ' Titles, one under the other at the top.
            For Each t As Title In mTitles
                Dim size As SizeF = g.MeasureString(t.Text, Font)
                Using brush As New SolidBrush(t.ForeColor)
                    g.DrawString(t.Text, Font, brush, plot.Left + (plot.Width - size.Width) / 2, plot.Top)
                End Using
                plot = New Rectangle(plot.Left, plot.Top + CInt(size.Height) + 2, plot.Width, plot.Height - CInt(size.Height) - 2)
            Next

            ' Legend on the right: one entry per series, or per point of a pie.
            Dim legenda As New List(Of KeyValuePair(Of String, Color))()
            For i As Integer = 0 To mSeries.Count - 1
                Dim s As Charting.Series = mSeries(i)
                ' A legend is drawn only when Legends holds at least one entry, and only the first
                ' Legend's back colour is used; all series share that one box, unlike the library,
                ' where each series can be assigned to its own legend.
                If Not s.IsVisibleInLegend OrElse mLegends.Count = 0 Then Continue For
                If s.IsSliced Then
                    For j As Integer = 0 To s.Points.Count - 1
                        legenda.Add(New KeyValuePair(Of String, Color)(s.Points(j).XLabel, boje(j Mod boje.Length)))
                    Next
                Else
                    legenda.Add(New KeyValuePair(Of String, Color)(s.Name, boje(i Mod boje.Length)))
                End If
            Next
            If legenda.Count > 0 Then
                Dim sirina As Integer = CInt(legenda.Max(Function(l) g.MeasureString(l.Key, Font).Width)) + 24
                Dim box As New Rectangle(plot.Right - sirina, plot.Top, sirina, legenda.Count * Font.Height + 6)
                If Not mLegends(0).BackColor.IsEmpty Then
                    Using brush As New SolidBrush(mLegends(0).BackColor)
                        g.FillRectangle(brush, box)
                    End Using
                End If
                For j As Integer = 0 To legenda.Count - 1
                    Dim y As Integer = box.Top + 3 + j * Font.Height
                    Using brush As New SolidBrush(legenda(j).Value)
                        g.FillRectangle(brush, box.Left + 4, y + 2, 12, Font.Height - 4)
                    End Using
                    Using brush As New SolidBrush(ForeColor)
                        g.DrawString(legenda(j).Key, Font, brush, box.Left + 20, y)
                    End Using
                Next
                plot.Width -= sirina + 6
            End If
            If plot.Width < 10 OrElse plot.Height < 10 Then Return

            ' Only the first chart area's colours are applied, and every series is drawn into one
            ' plot rectangle; the library's Chart can lay out several areas and place each series
            ' in the one it names.
            If mChartAreas.Count > 0 Then
                If Not mChartAreas(0).BackColor.IsEmpty Then
                    Using brush As New SolidBrush(mChartAreas(0).BackColor)
                        g.FillRectangle(brush, plot)
                    End Using
                End If
                If Not mChartAreas(0).BorderColor.IsEmpty Then
                    Using pen As New Pen(mChartAreas(0).BorderColor)
                        g.DrawRectangle(pen, plot)
                    End Using
                End If
            End If

            Dim osne As List(Of Charting.Series) = mSeries.Where(Function(s) Not s.IsSliced).ToList()
            If osne.Any(Function(s) s.Points.Count > 0) Then CrtajOsi(g, plot, osne, boje)
            For Each s As Charting.Series In mSeries
                If s.IsSliced AndAlso s.Points.Count > 0 Then CrtajKriske(g, plot, s, boje)
            Next
        End Sub

        ''' <summary>Columns, areas and lines over a shared X axis of categories and a Y axis from the lowest value (or 0) to the highest.</summary>
        Private Sub CrtajOsi(g As Graphics, plot As Rectangle, osne As List(Of Charting.Series), boje As Color())
            Dim n As Integer = osne.Max(Function(s) s.Points.Count)
            Dim svi As IEnumerable(Of Double) = osne.SelectMany(Function(s) s.Points.Select(Function(p) p.Y))
            Dim minY As Double = Math.Min(0, svi.Min())
            Dim maxY As Double = Math.Max(0, svi.Max())
            If maxY = minY Then maxY = minY + 1

            ' Room for the Y values on the left and the X labels (turned upright when they don't fit) below.
            Dim lijevo As Integer = CInt(Math.Max(g.MeasureString(maxY.ToString("#,##0.##"), Font).Width, g.MeasureString(minY.ToString("#,##0.##"), Font).Width)) + 6
            Dim oznake As List(Of ChartPoint) = osne.First(Function(s) s.Points.Count = n).Points
            Dim najsira As Single = oznake.Max(Function(p) g.MeasureString(p.XLabel, Font).Width)
            Dim uspravno As Boolean = najsira > (plot.Width - lijevo) / n
            Dim dolje As Integer = If(uspravno, CInt(Math.Min(najsira, plot.Height / 3)), Font.Height) + 4
            Dim graf As New Rectangle(plot.Left + lijevo, plot.Top + Font.Height, plot.Width - lijevo - 4, plot.Height - Font.Height - dolje)
            If graf.Width < 10 OrElse graf.Height < 10 Then Return
            Dim slot As Single = CSng(graf.Width / n)
            Dim yZa = Function(v As Double) CSng(graf.Bottom - (v - minY) / (maxY - minY) * graf.Height)

            Using pen As New Pen(Color.Gray), tekst As New SolidBrush(ForeColor)
                For k As Integer = 0 To 5
                    Dim v As Double = minY + (maxY - minY) * k / 5
                    Dim y As Single = yZa(v)
                    g.DrawLine(Pens.LightGray, graf.Left, y, graf.Right, y)
                    Dim t As String = v.ToString("#,##0.##")
                    g.DrawString(t, Font, tekst, graf.Left - g.MeasureString(t, Font).Width - 2, y - Font.Height / 2.0F)
                Next
                g.DrawLine(pen, graf.Left, graf.Top, graf.Left, graf.Bottom)
                g.DrawLine(pen, graf.Left, yZa(0), graf.Right, yZa(0))
                For j As Integer = 0 To n - 1
                    Dim x As Single = graf.Left + slot * (j + 0.5F)
                    If uspravno Then
                        Dim state As GraphicsState = g.Save()
                        g.TranslateTransform(x - Font.Height / 2.0F, graf.Bottom + 2)
                        g.RotateTransform(90)
                        g.DrawString(oznake(j).XLabel, Font, tekst, 0, -Font.Height)
                        g.Restore(state)
                    Else
                        g.DrawString(oznake(j).XLabel, Font, tekst, x - g.MeasureString(oznake(j).XLabel, Font).Width / 2, graf.Bottom + 2)
                    End If
                Next
            End Using

            Dim stupci As List(Of Charting.Series) = osne.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList()
            For i As Integer = 0 To osne.Count - 1
                Dim s As Charting.Series = osne(i)
                If s.Points.Count = 0 Then Continue For
                Dim boja As Color = boje(mSeries.IndexOf(s) Mod boje.Length)
                Dim tocke As PointF() = s.Points.Select(Function(p, j) New PointF(graf.Left + slot * (j + 0.5F), yZa(p.Y))).ToArray()
                Select Case s.ChartType
                    Case SeriesChartType.Column
                        Dim sirina As Single = slot * 0.7F / stupci.Count
                        Dim pomak As Single = -slot * 0.35F + sirina * stupci.IndexOf(s)
                        Using brush As New SolidBrush(boja)
                            For j As Integer = 0 To tocke.Length - 1
                                Dim vrh As Single = Math.Min(tocke(j).Y, yZa(0))
                                g.FillRectangle(brush, tocke(j).X + pomak, vrh, sirina, Math.Abs(yZa(0) - tocke(j).Y))
                            Next
                        End Using
                    Case SeriesChartType.Area
                        Dim rub As New List(Of PointF)(tocke)
                        rub.Add(New PointF(tocke.Last().X, yZa(0)))
                        rub.Add(New PointF(tocke.First().X, yZa(0)))
                        Using brush As New SolidBrush(Color.FromArgb(200, boja))
                            g.FillPolygon(brush, rub.ToArray())
                        End Using
                    ' Every chart type other than Column and Area, Line included, is drawn as a
                    ' smoothed curve through the points, whereas the library draws Line with
                    ' straight segments and keeps curves for Spline.
                    Case Else
                        Using pen As New Pen(boja, 2)
                            If tocke.Length > 1 Then g.DrawCurve(pen, tocke)
                        End Using
                        Using brush As New SolidBrush(boja)
                            Dim korak As Integer = Math.Max(1, s.MarkerStep)
                            For j As Integer = 0 To tocke.Length - 1 Step korak
                                g.FillEllipse(brush, tocke(j).X - s.MarkerSize / 2.0F, tocke(j).Y - s.MarkerSize / 2.0F, s.MarkerSize, s.MarkerSize)
                            Next
                        End Using
                End Select
                If s.IsValueShownAsLabel Then
                    For j As Integer = 0 To tocke.Length - 1
                        Oznaka(g, s, s.Points(j), New PointF(tocke(j).X, Math.Min(tocke(j).Y, yZa(0))), True)
                    Next
                End If
            Next
        End Sub

        ''' <summary>Pie and doughnut: slices in proportion to the values; pyramid: bands of a triangle, the first point at its foot.</summary>
        Private Sub CrtajKriske(g As Graphics, plot As Rectangle, s As Charting.Series, boje As Color())
            Dim zbroj As Double = s.Points.Where(Function(p) p.Y > 0).Sum(Function(p) p.Y)
            If zbroj <= 0 Then Return
            Dim d As Integer = Math.Min(plot.Width, plot.Height) - 8
            If d < 10 Then Return
            Dim krug As New Rectangle(plot.Left + (plot.Width - d) \ 2, plot.Top + (plot.Height - d) \ 2, d, d)
            ' Pyramid is the only sliced type given a separate shape here; any other sliced type
            ' is drawn as pie slices.
            If s.ChartType = SeriesChartType.Pyramid Then
                Dim dno As Single = krug.Bottom
                For j As Integer = 0 To s.Points.Count - 1
                    If s.Points(j).Y <= 0 Then Continue For
                    Dim visina As Single = CSng(s.Points(j).Y / zbroj * krug.Height)
                    Dim poluDno As Single = (dno - krug.Top) / krug.Height * krug.Width / 2
                    Dim poluVrh As Single = (dno - visina - krug.Top) / krug.Height * krug.Width / 2
                    Dim sredina As Single = krug.Left + krug.Width / 2.0F
                    Using brush As New SolidBrush(boje(j Mod boje.Length))
                        g.FillPolygon(brush, New PointF() {New PointF(sredina - poluDno, dno), New PointF(sredina + poluDno, dno), New PointF(sredina + poluVrh, dno - visina), New PointF(sredina - poluVrh, dno - visina)})
                    End Using
                    If s.IsValueShownAsLabel Then Oznaka(g, s, s.Points(j), New PointF(sredina, dno - visina / 2), False)
                    dno -= visina
                Next
                Return
            End If
            Dim kut As Single = -90
            For j As Integer = 0 To s.Points.Count - 1
                If s.Points(j).Y <= 0 Then Continue For
                Dim luk As Single = CSng(s.Points(j).Y / zbroj * 360)
                Using brush As New SolidBrush(boje(j Mod boje.Length))
                    g.FillPie(brush, krug, kut, luk)
                End Using
                kut += luk
            Next
            If s.ChartType = SeriesChartType.Doughnut Then
                Using brush As New SolidBrush(If(mChartAreas.Count > 0 AndAlso Not mChartAreas(0).BackColor.IsEmpty, mChartAreas(0).BackColor, BackColor))
                    g.FillEllipse(brush, Rectangle.Inflate(krug, -d \ 4, -d \ 4))
                End Using
            End If
            If s.IsValueShownAsLabel Then
                kut = -90
                For j As Integer = 0 To s.Points.Count - 1
                    If s.Points(j).Y <= 0 Then Continue For
                    Dim luk As Single = CSng(s.Points(j).Y / zbroj * 360)
                    Dim sredina As Double = (kut + luk / 2) * Math.PI / 180
                    Oznaka(g, s, s.Points(j), New PointF(CSng(krug.Left + d / 2 + Math.Cos(sredina) * d * 0.375), CSng(krug.Top + d / 2 + Math.Sin(sredina) * d * 0.375)), False)
                    kut += luk
                Next
            End If
        End Sub

        ''' <summary>A point's value in its label box, above the point or centred on it.</summary>
        Private Sub Oznaka(g As Graphics, s As Charting.Series, p As ChartPoint, gdje As PointF, iznad As Boolean)
            Dim font As Font = If(s.Font, Me.Font)
            Dim t As String = s.LabelText(p)
            Dim size As SizeF = g.MeasureString(t, font)
            Dim box As New RectangleF(gdje.X - size.Width / 2, If(iznad, gdje.Y - size.Height - 2, gdje.Y - size.Height / 2), size.Width, size.Height)
            If Not s.LabelBackColor.IsEmpty Then
                Using brush As New SolidBrush(s.LabelBackColor)
                    g.FillRectangle(brush, box)
                End Using
            End If
            If Not s.LabelBorderColor.IsEmpty Then
                Using pen As New Pen(s.LabelBorderColor)
                    g.DrawRectangle(pen, box.X, box.Y, box.Width, box.Height)
                End Using
            End If
            Using brush As New SolidBrush(s.LabelForeColor)
                g.DrawString(t, font, brush, box.X, box.Y)
            End Using
        End Sub

    End Class

End Namespace
