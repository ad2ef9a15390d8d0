' Stand-in for the Visual Basic Power Packs' VB6 printer compatibility
' (Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer and the Printers list),
' which can't be had here. Text and lines are placed the VB6 way, in twips from the top left of
' the printable area, kept until EndDoc, and then printed through System.Drawing.Printing to the
' printer named by DeviceName. Written from the program's calls; only the members it uses are here.
Imports System.Drawing
Imports System.Drawing.Printing

Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    ''' <summary>The installed printers, as VB6's Printers collection lists them.</summary>
    Public Module PrinterList

        Public ReadOnly Property Printers As List(Of Printer)
            Get
                Dim list As New List(Of Printer)
                For Each name As String In PrinterSettings.InstalledPrinters
                    list.Add(New Printer(name))
                Next
                Return list
            End Get
        End Property

    End Module

    Public Class Printer

        Private Const TwipsPerInch As Single = 1440.0F

        Private Class Mark
            Public Page As Integer
            Public Text As String
            Public Font As Font
            Public X1, Y1, X2, Y2 As Single
        End Class

        Private ReadOnly _marks As New List(Of Mark)
        Private _page As Integer
        Private _font As New Font("Arial", 10.0F)

        Public ReadOnly Property DeviceName As String
        Public Property CurrentX As Single
        Public Property CurrentY As Single

        ''' <summary>The default printer ("" where the system has none).</summary>
        Public Sub New()
            Try
                DeviceName = New PrinterSettings().PrinterName
            Catch ex As Exception
                DeviceName = ""
            End Try
        End Sub

        Friend Sub New(ByVal deviceName As String)
            Me.DeviceName = deviceName
        End Sub

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return _font.Bold
            End Get
            Set(ByVal value As Boolean)
                _font = New Font(_font, If(value, _font.Style Or FontStyle.Bold, _font.Style And Not FontStyle.Bold))
            End Set
        End Property

        Public Property FontSize As Single
            Get
                Return _font.SizeInPoints
            End Get
            Set(ByVal value As Single)
                _font = New Font(_font.FontFamily, value, _font.Style)
            End Set
        End Property

        ''' <summary>Width of the printable area, in twips.</summary>
        Public ReadOnly Property ScaleWidth As Single
            Get
                Return PrintableArea().Width * TwipsPerInch / 100.0F
            End Get
        End Property

        ''' <summary>Width of text in the current font, in twips.</summary>
        Public Function TextWidth(ByVal text As String) As Single
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                Return g.MeasureString(text, _font, PointF.Empty, StringFormat.GenericTypographic).Width * TwipsPerInch / g.DpiX
            End Using
        End Function

        ''' <summary>Prints the items at the current position and moves to the start of the next line.</summary>
        Public Sub Print(ByVal ParamArray items() As Object)
            Write(items)
            CurrentX = 0
            CurrentY += LineHeight()
            If CurrentY + LineHeight() > PrintableArea().Height * TwipsPerInch / 100.0F Then NewPage()
        End Sub

        ''' <summary>Prints the items at the current position and stays on the line after them.</summary>
        Public Sub Write(ByVal ParamArray items() As Object)
            Dim text As String = String.Concat(items.Select(Function(i) If(i Is Nothing, "", i.ToString())))
            If text = "" Then Return
            _marks.Add(New Mark With {.Page = _page, .Text = text, .Font = _font, .X1 = CurrentX, .Y1 = CurrentY})
            CurrentX += TextWidth(text)
        End Sub

        ''' <summary>Draws a line from the current position to (x2, y2), which becomes the current position.</summary>
        Public Sub Line(ByVal x2 As Single, ByVal y2 As Single)
            _marks.Add(New Mark With {.Page = _page, .X1 = CurrentX, .Y1 = CurrentY, .X2 = x2, .Y2 = y2})
            CurrentX = x2
            CurrentY = y2
        End Sub

        Public Sub NewPage()
            _page += 1
            CurrentX = 0
            CurrentY = 0
        End Sub

        ''' <summary>Sends what was placed since the last EndDoc to the printer as one document.</summary>
        Public Sub EndDoc()
            Dim marks As New List(Of Mark)(_marks)
            Dim pages As Integer = _page
            _marks.Clear()
            _page = 0
            CurrentX = 0
            CurrentY = 0
            If marks.Count = 0 Then Return

            Using doc As New PrintDocument()
                doc.PrinterSettings.PrinterName = DeviceName
                doc.PrintController = New StandardPrintController()
                Dim page As Integer = 0
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        For Each m As Mark In marks.Where(Function(k) k.Page = page)
                            If m.Text Is Nothing Then
                                e.Graphics.DrawLine(Pens.Black, m.X1 / 20.0F, m.Y1 / 20.0F, m.X2 / 20.0F, m.Y2 / 20.0F)
                            Else
                                e.Graphics.DrawString(m.Text, m.Font, Brushes.Black, m.X1 / 20.0F, m.Y1 / 20.0F, StringFormat.GenericTypographic)
                            End If
                        Next
                        page += 1
                        e.HasMorePages = page <= pages
                    End Sub
                doc.Print()
            End Using
        End Sub

        Private Function LineHeight() As Single
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                Return _font.GetHeight(g) * TwipsPerInch / g.DpiY
            End Using
        End Function

        ''' <summary>The printable area of the printer's default page, in hundredths of an inch (Letter when the printer is unknown).</summary>
        Private Function PrintableArea() As RectangleF
            Try
                Dim ps As New PrinterSettings With {.PrinterName = DeviceName}
                If ps.IsValid Then Return ps.DefaultPageSettings.PrintableArea
            Catch ex As Exception
            End Try
            Return New RectangleF(0, 0, 850, 1100)
        End Function

    End Class

End Namespace
