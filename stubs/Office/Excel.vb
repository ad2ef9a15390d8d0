' Stand-in for Microsoft Excel as the program drives it through Microsoft.Office.Interop.Excel (and
' CreateObject("Excel.Application")): an application, its workbooks, worksheets and cell ranges.
' Excel can't be had here, so a worksheet keeps its cells in memory, SaveAs writes them to the
' named file as comma-separated values (a file every spreadsheet opens) and Workbooks.Open reads
' such a file back as one worksheet named after the file, as Excel does with a CSV file, and an
' Excel file (.xlsx, .xls) through the ExcelDataReader package. Written from the program's calls;
' only the members it uses are here.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application

        Public Property Visible As Boolean
        Public Property UserControl As Boolean
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks()
        End Sub

        Public Sub Quit()
            Workbooks.Items.Clear()
        End Sub

    End Class

    Public Class Workbooks
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of Workbook)

        ''' <summary>A new workbook with one empty worksheet, Sheet1.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim book As New Workbook(Me)
            book.Worksheets.Items.Add(New Worksheet("Sheet1"))
            Items.Add(book)
            Return book
        End Function

        ''' <summary>
        ''' Reads an Excel file (.xlsx, .xls) through ExcelDataReader, a worksheet for each of its
        ''' sheets, or a comma-separated file into one worksheet named after the file.
        ''' </summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook(Me)
            book.FullName = Filename
            Try
                Using stream As FileStream = File.OpenRead(Filename), reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                    Do
                        Dim sheet As New Worksheet(reader.Name)
                        Dim row As Integer = 0
                        While reader.Read()
                            row += 1
                            For col As Integer = 1 To reader.FieldCount
                                If reader.GetValue(col - 1) IsNot Nothing Then sheet.SetCell(row, col, reader.GetValue(col - 1))
                            Next
                        End While
                        book.Worksheets.Items.Add(sheet)
                    Loop While reader.NextResult()
                End Using
            Catch ex As ExcelDataReader.Exceptions.HeaderException
                ' Not an Excel file: the comma-separated text that SaveAs writes.
                Dim sheet As New Worksheet(Path.GetFileNameWithoutExtension(Filename))
                Dim row As Integer = 0
                For Each record As List(Of String) In CsvFile.Read(Filename)
                    row += 1
                    For col As Integer = 1 To record.Count
                        If record(col - 1) <> "" Then sheet.SetCell(row, col, CsvFile.ToCellValue(record(col - 1)))
                    Next
                Next
                book.Worksheets.Items.Add(sheet)
            End Try
            Items.Add(book)
            Return book
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

    End Class

    Public Class Workbook

        Private ReadOnly _owner As Workbooks

        Public ReadOnly Property Worksheets As New Sheets
        Public Property FullName As String = ""

        Friend Sub New(ByVal owner As Workbooks)
            _owner = owner
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        ''' <summary>Writes the first worksheet to Filename.</summary>
        Public Sub SaveAs(ByVal Filename As Object)
            Worksheets.Items(0).SaveAs(Filename)
            FullName = CStr(Filename)
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            _owner.Items.Remove(Me)
        End Sub

    End Class

    Public Class Sheets
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of Worksheet)

        ''' <summary>A worksheet by its name (in any case) or by its position from 1.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    For Each s As Worksheet In Items
                        If String.Compare(s.Name, CStr(Index), True) = 0 Then Return s
                    Next
                ElseIf IsNumeric(Index) AndAlso CInt(Index) >= 1 AndAlso CInt(Index) <= Items.Count Then
                    Return Items(CInt(Index) - 1)
                End If
                Throw New COMException("Invalid index.", -2147352565)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

    End Class

    Public Class Worksheet

        Private ReadOnly _values As New Dictionary(Of Long, Object)
        Private ReadOnly _formats As New Dictionary(Of Long, String)

        Public Property Name As String

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        ''' <summary>All cells of the sheet; Cells(row, column) is one of them, counted from 1.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        ''' <summary>A range by address ("A1", "B2:C10"), or from one corner cell to another.</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = If(TypeOf Cell1 Is Range, DirectCast(Cell1, Range), Excel.Range.FromAddress(Me, CStr(Cell1)))
                If Cell2 Is Nothing Then Return a
                Dim b As Range = If(TypeOf Cell2 Is Range, DirectCast(Cell2, Range), Excel.Range.FromAddress(Me, CStr(Cell2)))
                Return New Range(Me, Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column), Math.Max(a.LastRow, b.LastRow), Math.Max(a.LastColumn, b.LastColumn))
            End Get
        End Property

        ''' <summary>Writes the used cells to Filename as comma-separated values.</summary>
        Public Sub SaveAs(ByVal Filename As Object)
            Dim lastRow As Integer = 0, lastCol As Integer = 0
            For Each k As Long In _values.Keys
                lastRow = Math.Max(lastRow, CInt(k \ 100000L))
                lastCol = Math.Max(lastCol, CInt(k Mod 100000L))
            Next
            Using w As New StreamWriter(CStr(Filename), False, New UTF8Encoding(True))
                For r As Integer = 1 To lastRow
                    Dim fields As New List(Of String)
                    For c As Integer = 1 To lastCol
                        fields.Add(CsvFile.ToText(GetCell(r, c)))
                    Next
                    w.Write(String.Join(",", fields) & vbCrLf)
                Next
            End Using
        End Sub

        Friend Function GetCell(ByVal row As Integer, ByVal col As Integer) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(Key(row, col), v)
            Return v
        End Function

        ''' <summary>A cell formatted as text ("@") keeps what is written to it as text.</summary>
        Friend Sub SetCell(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                _values.Remove(Key(row, col))
                Return
            End If
            If GetFormat(row, col) = "@" AndAlso Not TypeOf value Is String Then value = Convert.ToString(value, CultureInfo.CurrentCulture)
            _values(Key(row, col)) = value
        End Sub

        Friend Function GetFormat(ByVal row As Integer, ByVal col As Integer) As String
            Dim f As String = Nothing
            Return If(_formats.TryGetValue(Key(row, col), f), f, "General")
        End Function

        Friend Sub SetFormat(ByVal row As Integer, ByVal col As Integer, ByVal format As String)
            _formats(Key(row, col)) = format
        End Sub

        Private Shared Function Key(ByVal row As Integer, ByVal col As Integer) As Long
            Return CLng(row) * 100000L + col
        End Function

    End Class

    ''' <summary>A block of cells, from (Row, Column) to (LastRow, LastColumn), counted from 1.</summary>
    Public Class Range

        Private ReadOnly _sheet As Worksheet
        Friend ReadOnly LastRow As Integer
        Friend ReadOnly LastColumn As Integer

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
            _sheet = sheet
            Me.Row = row
            Me.Column = column
            Me.LastRow = lastRow
            Me.LastColumn = lastColumn
        End Sub

        ''' <summary>
        ''' The cell at RowIndex, ColumnIndex counted from this range's first cell; setting it
        ''' writes that cell's value.
        ''' </summary>
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return CellAt(RowIndex, ColumnIndex)
            End Get
            Set(ByVal value As Object)
                CellAt(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        ''' <summary>The first cell's value (Nothing when empty).</summary>
        Public Property Value As Object
            Get
                Return _sheet.GetCell(Row, Column)
            End Get
            Set(ByVal v As Object)
                If TypeOf v Is Range Then v = DirectCast(v, Range).Value
                For r As Integer = Row To LastRow
                    For c As Integer = Column To LastColumn
                        _sheet.SetCell(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public Property Value2 As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                Value = v
            End Set
        End Property

        ''' <summary>The number format of the range's cells ("@" is text, "0" whole numbers, ...).</summary>
        Public Property NumberFormat As Object
            Get
                Return _sheet.GetFormat(Row, Column)
            End Get
            Set(ByVal v As Object)
                For r As Integer = Row To LastRow
                    For c As Integer = Column To LastColumn
                        _sheet.SetFormat(r, c, CStr(v))
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Column widths aren't kept in a comma-separated file, so there is nothing to fit.</summary>
        Public Function AutoFit() As Object
            Return True
        End Function

        Private Function CellAt(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Dim r As Integer = Row + CInt(RowIndex) - 1
            Dim c As Integer = Column + If(ColumnIndex Is Nothing, 0, CInt(ColumnIndex) - 1)
            Return New Range(_sheet, r, c, r, c)
        End Function

        ''' <summary>"A1" or "A1:B20" on sheet.</summary>
        Friend Shared Function FromAddress(ByVal sheet As Worksheet, ByVal address As String) As Range
            Dim m As Match = Regex.Match(address.Replace("$", ""), "^\s*([A-Za-z]+)(\d+)\s*(?::\s*([A-Za-z]+)(\d+))?\s*$")
            If Not m.Success Then Throw New COMException("Exception from HRESULT: 0x800A03EC", -2146827284)
            Dim r1 As Integer = CInt(m.Groups(2).Value), c1 As Integer = ColumnNumber(m.Groups(1).Value)
            If Not m.Groups(3).Success Then Return New Range(sheet, r1, c1, r1, c1)
            Dim r2 As Integer = CInt(m.Groups(4).Value), c2 As Integer = ColumnNumber(m.Groups(3).Value)
            Return New Range(sheet, Math.Min(r1, r2), Math.Min(c1, c2), Math.Max(r1, r2), Math.Max(c1, c2))
        End Function

        Private Shared Function ColumnNumber(ByVal letters As String) As Integer
            Dim n As Integer = 0
            For Each ch As Char In letters.ToUpperInvariant()
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Return n
        End Function

    End Class

    ''' <summary>Comma-separated values as spreadsheets write and read them (RFC 4180 quoting).</summary>
    Friend Module CsvFile

        Function ToText(ByVal value As Object) As String
            If value Is Nothing Then Return ""
            Dim s As String
            If TypeOf value Is Date Then
                s = DirectCast(value, Date).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            ElseIf TypeOf value Is IFormattable Then
                s = DirectCast(value, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
            Else
                s = value.ToString()
            End If
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
            Return s
        End Function

        ''' <summary>A number reads back as a Double, as Excel keeps numbers; anything else stays text.</summary>
        Function ToCellValue(ByVal text As String) As Object
            Dim d As Double
            If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            Return text
        End Function

        Function Read(ByVal fileName As String) As List(Of List(Of String))
            Dim records As New List(Of List(Of String))
            Dim text As String = File.ReadAllText(fileName)
            Dim record As New List(Of String)
            Dim field As New StringBuilder()
            Dim quoted As Boolean = False
            Dim i As Integer = 0
            While i < text.Length
                Dim ch As Char = text(i)
                If quoted Then
                    If ch = """"c Then
                        If i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                            field.Append(""""c)
                            i += 1
                        Else
                            quoted = False
                        End If
                    Else
                        field.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    quoted = True
                ElseIf ch = ","c Then
                    record.Add(field.ToString())
                    field.Clear()
                ElseIf ch = ControlChars.Cr OrElse ch = ControlChars.Lf Then
                    If ch = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                    record.Add(field.ToString())
                    field.Clear()
                    records.Add(record)
                    record = New List(Of String)
                Else
                    field.Append(ch)
                End If
                i += 1
            End While
            If field.Length > 0 OrElse record.Count > 0 Then
                record.Add(field.ToString())
                records.Add(record)
            End If
            Return records
        End Function

    End Module

End Namespace
