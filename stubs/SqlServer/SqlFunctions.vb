' Stand-in for SQL Server: the T-SQL built-in functions that SQLite lacks, registered with
' Mono.Data.Sqlite as tsql_* functions; dates are kept as ISO text 'yyyy-MM-dd HH:mm:ss.fff'.
Imports System.Globalization
Imports Mono.Data.Sqlite

Module SqlFunctions

    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    Private ReadOnly DateFormats As String() = {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss",
        "d.M.yyyy", "d.M.yyyy H:mm:ss", "d.M.yyyy H:mm", "d.M.yyyy.", "d.M.yyyy. H:mm:ss",
        "dd.MM.yyyy HH:mm:ss.FFF", "M/d/yyyy", "M/d/yyyy H:mm:ss", "yyyy.MM.dd", "yyyy/MM/dd",
        "d-M-yyyy", "HH:mm:ss", "HH:mm"}

    Private mRegistered As Boolean

    Public Sub Register()
        If mRegistered Then Return
        mRegistered = True
        For Each t In GetType(SqlFunctions).Assembly.GetTypes()
            If t.IsSubclassOf(GetType(SqliteFunction)) AndAlso t.GetCustomAttributes(GetType(SqliteFunctionAttribute), False).Length > 0 Then
                SqliteFunction.RegisterFunction(t)
            End If
        Next
    End Sub

    ''' <summary>Reads a value as a date: ISO text, 'dd.MM.yyyy' text, 'MM/dd/yyyy' text (month first, as SQL Server's default language reads it) or a DateTime.</summary>
    Public Function ToDate(v As Object, ByRef d As DateTime) As Boolean
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
        If TypeOf v Is DateTime Then d = CDate(v) : Return True
        If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer Then
            ' SQL Server counts days from 1900-01-01 when a number becomes a datetime.
            d = New DateTime(1900, 1, 1).AddDays(CDbl(v))
            Return True
        End If
        Dim s As String = CStr(v).Trim()
        ' Text such as '12.05.2024' or '12-05-2024' is read day first here by the d.M.yyyy and
        ' d-M-yyyy formats, while SQL Server under us_english reads numeric dates with dots or
        ' hyphens month first.
        If Not DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then Return False
        ' A time alone is that time on SQL Server's day zero.
        If d.Date = DateTime.MinValue.Date Then d = New DateTime(1900, 1, 1).Add(d.TimeOfDay)
        Return True
    End Function

    Public Function DateText(d As DateTime) As String
        Return d.ToString(DateFormat, Inv)
    End Function

    Public Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function ToNumber(v As Object, ByRef n As Double) As Boolean
        If IsNull(v) Then Return False
        If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal Then n = CDbl(v) : Return True
        If TypeOf v Is Boolean Then n = If(CBool(v), 1, 0) : Return True
        Return Double.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, n)
    End Function

    Public Function NumberResult(d As Double) As Object
        If d = Math.Floor(d) AndAlso Math.Abs(d) < 9.0E+18 Then Return CLng(d)
        Return d
    End Function

    ''' <summary>A value rounded to a decimal scale as SQL Server's decimal is: over the value's 15 significant digits, not its binary fraction.</summary>
    Public Function DecimalRound(n As Double, scale As Integer) As Double
        If Math.Abs(n) > 7.9E+27 OrElse scale > 28 Then Return n
        Return CDbl(Math.Round(CDec(n), scale, MidpointRounding.AwayFromZero))
    End Function

    Public Function TextOf(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString("0.############", Inv)
        If TypeOf v Is Byte() Then Return Text.Encoding.UTF8.GetString(CType(v, Byte()))
        Return Convert.ToString(v, Inv)
    End Function

    ''' <summary>Adds an interval to a date, as DATEADD does.</summary>
    Public Function DateAdd(part As String, n As Double, d As DateTime) As DateTime
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.AddYears(CInt(n))
            Case "quarter", "qq", "q" : Return d.AddMonths(CInt(n) * 3)
            Case "month", "mm", "m" : Return d.AddMonths(CInt(n))
            Case "week", "wk", "ww" : Return d.AddDays(7 * CInt(n))
            Case "hour", "hh" : Return d.AddHours(CInt(n))
            Case "minute", "mi", "n" : Return d.AddMinutes(CInt(n))
            Case "second", "ss", "s" : Return d.AddSeconds(CInt(n))
            Case "millisecond", "ms" : Return d.AddMilliseconds(CInt(n))
            ' Any part not matched above, an unknown one included, adds days here, and n goes
            ' through CInt, which rounds (2.5 to 2, 2.7 to 3); SQL Server rejects an unknown
            ' datepart and truncates a fraction (2.7 adds 2).
            Case Else : Return d.AddDays(CInt(n))
        End Select
    End Function

    Public Function DatePart(part As String, d As DateTime) As Long
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.Year
            Case "quarter", "qq", "q" : Return (d.Month - 1) \ 3 + 1
            Case "month", "mm", "m" : Return d.Month
            Case "dayofyear", "dy", "y" : Return d.DayOfYear
            Case "week", "wk", "ww" : Return CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday)
            Case "iso_week", "isowk", "isoww" : Return CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d.AddDays(If(d.DayOfWeek = DayOfWeek.Sunday, -3, 4 - CInt(d.DayOfWeek))), CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
            ' Sunday is always 1 here, which matches SQL Server only under SET DATEFIRST 7, its
            ' us_english default; SQL Server shifts this numbering when DATEFIRST changes.
            Case "weekday", "dw", "w" : Return CInt(d.DayOfWeek) + 1
            Case "hour", "hh" : Return d.Hour
            Case "minute", "mi", "n" : Return d.Minute
            Case "second", "ss", "s" : Return d.Second
            Case "millisecond", "ms" : Return d.Millisecond
            ' An unknown part gives the day of the month here; SQL Server rejects it.
            Case Else : Return d.Day
        End Select
    End Function

    ''' <summary>Counts the boundaries crossed between two dates, as DATEDIFF does.</summary>
    Public Function DateDiff(part As String, a As DateTime, b As DateTime) As Long
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return b.Year - a.Year
            Case "quarter", "qq", "q" : Return (b.Year - a.Year) * 4 + ((b.Month - 1) \ 3 - (a.Month - 1) \ 3)
            Case "month", "mm", "m" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "week", "wk", "ww" : Return CLng(Math.Floor((b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).TotalDays / 7))
            Case "hour", "hh" : Return CLng(Math.Floor((b - a.Date).TotalHours) - Math.Floor((a - a.Date).TotalHours))
            Case "minute", "mi", "n" : Return CLng(Math.Floor((b - DateTime.MinValue).TotalMinutes) - Math.Floor((a - DateTime.MinValue).TotalMinutes))
            Case "second", "ss", "s" : Return CLng(Math.Floor((b - DateTime.MinValue).TotalSeconds) - Math.Floor((a - DateTime.MinValue).TotalSeconds))
            Case "millisecond", "ms" : Return CLng((b - a).TotalMilliseconds)
            Case Else : Return CLng((b.Date - a.Date).TotalDays)
        End Select
    End Function

    ''' <summary>Formats a date by a CONVERT style number.</summary>
    Public Function DateStyle(d As DateTime, style As Integer) As String
        Select Case style
            Case 1 : Return d.ToString("MM/dd/yy", Inv)
            Case 101 : Return d.ToString("MM/dd/yyyy", Inv)
            Case 2 : Return d.ToString("yy.MM.dd", Inv)
            Case 102 : Return d.ToString("yyyy.MM.dd", Inv)
            Case 3 : Return d.ToString("dd/MM/yy", Inv)
            Case 103 : Return d.ToString("dd/MM/yyyy", Inv)
            Case 4 : Return d.ToString("dd.MM.yy", Inv)
            Case 104 : Return d.ToString("dd.MM.yyyy", Inv)
            Case 5 : Return d.ToString("dd-MM-yy", Inv)
            Case 105 : Return d.ToString("dd-MM-yyyy", Inv)
            Case 6 : Return d.ToString("dd MMM yy", Inv)
            Case 106 : Return d.ToString("dd MMM yyyy", Inv)
            Case 8, 108 : Return d.ToString("HH:mm:ss", Inv)
            Case 10 : Return d.ToString("MM-dd-yy", Inv)
            Case 110 : Return d.ToString("MM-dd-yyyy", Inv)
            Case 11 : Return d.ToString("yy/MM/dd", Inv)
            Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
            Case 12 : Return d.ToString("yyMMdd", Inv)
            Case 112 : Return d.ToString("yyyyMMdd", Inv)
            Case 14, 114 : Return d.ToString("HH:mm:ss:fff", Inv)
            Case 20, 120 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
            Case 21, 121, 25 : Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case 23 : Return d.ToString("yyyy-MM-dd", Inv)
            Case 126, 127 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv)
            ' Every style not listed falls to this form here, valid ones such as 7, 9 or 113
            ' included, and it writes day and hour unpadded ('Jan 5 2024 9:03AM'); SQL Server pads
            ' both to two characters with a space ('Jan  5 2024  9:03AM') and gives each valid
            ' style its own form.
            Case Else : Return d.ToString("MMM d yyyy h:mmtt", Inv)
        End Select
    End Function

    ''' <summary>CONVERT/CAST to a T-SQL type given by its text, e.g. 'decimal(18,2)' or 'varchar(10)'.</summary>
    Public Function ConvertTo(typeText As String, v As Object, style As Integer) As Object
        If IsNull(v) Then Return DBNull.Value
        Dim t As String = typeText.ToLowerInvariant()
        Dim baseType As String = t
        Dim args As String() = {}
        Dim p As Integer = t.IndexOf("("c)
        If p >= 0 Then
            baseType = t.Substring(0, p).Trim()
            args = t.Substring(p + 1).TrimEnd(")"c).Split(","c)
        End If
        Dim n As Double
        Dim d As DateTime
        ' An empty text is 0 as an integer, bit or float (not as a decimal).
        If TypeOf v Is String AndAlso CStr(v).Trim() = "" AndAlso {"int", "bigint", "smallint", "tinyint", "bit", "float", "real"}.Contains(baseType) Then Return 0L
        Select Case baseType
            Case "int", "bigint", "smallint", "tinyint"
                If TypeOf v Is Long Then Return v
                If TypeOf v Is String AndAlso ToDate(v, d) AndAlso CStr(v).Contains("-") Then Return CLng(Math.Floor((d - New DateTime(1900, 1, 1)).TotalDays))
                If Not ToNumber(v, n) Then Throw New TSqlException(245, "Conversion failed when converting the value '" & TextOf(v) & "' to data type " & baseType & ".")
                ' Text with a fraction such as '1.5' becomes 1 here, and no range is checked, so
                ' 300 as tinyint stays 300; SQL Server fails to convert the text '1.5' to int and
                ' raises an overflow error for out-of-range values.
                Return CLng(Math.Truncate(n))
            Case "bit"
                If TypeOf v Is String AndAlso String.Equals(CStr(v), "true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                If TypeOf v Is String AndAlso String.Equals(CStr(v), "false", StringComparison.OrdinalIgnoreCase) Then Return 0L
                If Not ToNumber(v, n) Then Throw New TSqlException(245, "Conversion failed when converting the value '" & TextOf(v) & "' to data type bit.")
                Return If(n <> 0, 1L, 0L)
            Case "decimal", "numeric", "money", "smallmoney"
                If Not ToNumber(v, n) Then Throw New TSqlException(8114, "Error converting data type nvarchar to numeric.")
                Dim scale As Integer = If(baseType.EndsWith("money"), 4, 0)
                If args.Length > 1 Then scale = CInt(args(1).Trim())
                ' No precision is checked here, so 12345.6 as decimal(5,2) stays 12345.6; SQL
                ' Server raises an arithmetic overflow when the value needs more integer digits
                ' than the precision leaves.
                Return NumberResult(DecimalRound(n, scale))
            Case "float", "real"
                If TypeOf v Is String AndAlso ToDate(v, d) AndAlso CStr(v).Contains("-") Then Return (d - New DateTime(1900, 1, 1)).TotalDays
                If Not ToNumber(v, n) Then Throw New TSqlException(8114, "Error converting data type nvarchar to float.")
                Return n
            Case "datetime", "smalldatetime", "datetime2", "date"
                If Not ToDate(v, d) Then Throw New TSqlException(241, "Conversion failed when converting date and/or time from character string.")
                If baseType = "date" Then d = d.Date
                If baseType = "smalldatetime" Then d = d.Date.AddMinutes(Math.Round(d.TimeOfDay.TotalMinutes))
                Return DateText(d)
            Case "time"
                If Not ToDate(v, d) Then Throw New TSqlException(241, "Conversion failed when converting date and/or time from character string.")
                ' The fraction of a second is dropped here; SQL Server's time shows seven
                ' fractional digits by default, as in '12:34:56.0000000'.
                Return d.ToString("HH:mm:ss", Inv)
            Case "varbinary", "binary", "image"
                If TypeOf v Is Byte() Then Return v
                ' Text always becomes UTF-16 bytes here; SQL Server gives UTF-16 only from
                ' nvarchar and converts varchar by its code page, one byte per Latin character.
                Return Text.Encoding.Unicode.GetBytes(TextOf(v))
            Case Else
                Dim s As String
                If TypeOf v Is String AndAlso style > 0 AndAlso ToDate(v, d) AndAlso CStr(v).Length >= 10 AndAlso CStr(v)(4) = "-"c Then
                    s = DateStyle(d, style)
                ElseIf TypeOf v Is String AndAlso style = 0 AndAlso CStr(v).Length = 23 AndAlso CStr(v)(4) = "-"c AndAlso CStr(v)(13) = ":"c AndAlso ToDate(v, d) Then
                    s = DateStyle(d, 0)
                Else
                    s = TextOf(v)
                End If
                ' A char(n) value is only cut to n here, never padded; SQL Server pads char(n)
                ' with spaces, so CAST('ab' AS char(5)) is 'ab   '.
                If args.Length > 0 Then
                    Dim len As Integer
                    If Integer.TryParse(args(0).Trim(), len) AndAlso s.Length > len Then s = s.Substring(0, len)
                ElseIf baseType.Contains("char") AndAlso s.Length > 30 Then
                    s = s.Substring(0, 30)
                End If
                Return s
        End Select
    End Function

End Module

<SqliteFunction(Name:="tsql_convert", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnConvert : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim style As Double = 0
        ToNumber(args(2), style)
        Return ConvertTo(CStr(args(0)), args(1), CInt(style))
    End Function
End Class

''' <summary>'+' of T-SQL: text + text joins, a date + a number adds days, numbers add.</summary>
<SqliteFunction(Name:="tsql_add", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnAdd : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim a = args(0), b = args(1)
        If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
        Dim x, y As Double
        Dim d As DateTime
        If TypeOf a Is String AndAlso TypeOf b Is String Then Return CStr(a) & CStr(b)
        If TypeOf a Is String AndAlso Not ToNumber(a, x) Then
            If ToDate(a, d) AndAlso ToNumber(b, y) Then Return DateText(d.AddDays(y))
            Return CStr(a) & TextOf(b)
        End If
        If TypeOf b Is String AndAlso Not ToNumber(b, y) Then
            If ToDate(b, d) AndAlso ToNumber(a, x) Then Return DateText(d.AddDays(x))
            Return TextOf(a) & CStr(b)
        End If
        ToNumber(a, x) : ToNumber(b, y)
        If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
        Return x + y
    End Function
End Class

<SqliteFunction(Name:="tsql_getdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnGetDate : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return DateText(DateTime.Now)
    End Function
End Class

<SqliteFunction(Name:="tsql_getutcdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnGetUtcDate : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return DateText(DateTime.UtcNow)
    End Function
End Class

<SqliteFunction(Name:="tsql_dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnDateAdd : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime, n As Double
        If Not ToNumber(args(1), n) OrElse Not ToDate(args(2), d) Then Return DBNull.Value
        Return DateText(DateAdd(CStr(args(0)), n, d))
    End Function
End Class

<SqliteFunction(Name:="tsql_datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnDateDiff : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim a, b As DateTime
        If Not ToDate(args(1), a) OrElse Not ToDate(args(2), b) Then Return DBNull.Value
        Return DateDiff(CStr(args(0)), a, b)
    End Function
End Class

<SqliteFunction(Name:="tsql_datepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnDatePart : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If Not ToDate(args(1), d) Then Return DBNull.Value
        Return DatePart(CStr(args(0)), d)
    End Function
End Class

<SqliteFunction(Name:="tsql_datename", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnDateName : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If Not ToDate(args(1), d) Then Return DBNull.Value
        Select Case CStr(args(0)).ToLowerInvariant()
            Case "month", "mm", "m" : Return d.ToString("MMMM", Inv)
            Case "weekday", "dw", "w" : Return d.ToString("dddd", Inv)
            Case Else : Return DatePart(CStr(args(0)), d).ToString(Inv)
        End Select
    End Function
End Class

<SqliteFunction(Name:="tsql_eomonth", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnEoMonth : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        If Not ToDate(args(0), d) Then Return DBNull.Value
        Return DateText(New DateTime(d.Year, d.Month, 1).AddMonths(1).AddDays(-1))
    End Function
End Class

<SqliteFunction(Name:="tsql_charindex", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnCharIndex : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
        Dim start As Double = 1
        ToNumber(args(2), start)
        Dim s As String = TextOf(args(1))
        Dim st As Integer = Math.Max(0, CInt(start) - 1)
        If st > s.Length Then Return 0L
        ' An empty search text gives the start position here (1 for start 1); SQL Server returns
        ' 0.
        Return CLng(s.IndexOf(TextOf(args(0)), st, StringComparison.OrdinalIgnoreCase) + 1)
    End Function
End Class

<SqliteFunction(Name:="tsql_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnLeft : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim n As Double
        If IsNull(args(0)) OrElse Not ToNumber(args(1), n) Then Return DBNull.Value
        Dim s As String = TextOf(args(0))
        ' A negative length gives an empty string here; SQL Server raises an invalid length error,
        ' as it also does for RIGHT.
        Return s.Substring(0, Math.Max(0, Math.Min(s.Length, CInt(n))))
    End Function
End Class

<SqliteFunction(Name:="tsql_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnRight : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim n As Double
        If IsNull(args(0)) OrElse Not ToNumber(args(1), n) Then Return DBNull.Value
        Dim s As String = TextOf(args(0))
        Dim k As Integer = Math.Max(0, Math.Min(s.Length, CInt(n)))
        Return s.Substring(s.Length - k)
    End Function
End Class

<SqliteFunction(Name:="tsql_len", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnLen : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) Then Return DBNull.Value
        Return CLng(TextOf(args(0)).TrimEnd(" "c).Length)
    End Function
End Class

<SqliteFunction(Name:="tsql_replicate", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnReplicate : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim n As Double
        If IsNull(args(0)) OrElse Not ToNumber(args(1), n) OrElse n < 0 Then Return DBNull.Value
        Return String.Concat(Enumerable.Repeat(TextOf(args(0)), CInt(n)))
    End Function
End Class

<SqliteFunction(Name:="tsql_str", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnStr : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim x, len, dec As Double
        If Not ToNumber(args(0), x) Then Return DBNull.Value
        If Not ToNumber(args(1), len) Then len = 10
        If Not ToNumber(args(2), dec) Then dec = 0
        Dim s As String = Math.Round(x, CInt(dec), MidpointRounding.AwayFromZero).ToString("F" & CInt(dec), Inv)
        If s.Length > len Then Return New String("*"c, CInt(len))
        Return s.PadLeft(CInt(len))
    End Function
End Class

<SqliteFunction(Name:="tsql_isnumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnIsNumeric : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim n As Double
        ' Currency text such as '$' or '$1' gives 0 here, while SQL Server's ISNUMERIC returns 1
        ' for it.
        Return If(ToNumber(args(0), n), 1L, 0L)
    End Function
End Class

<SqliteFunction(Name:="tsql_isdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnIsDate : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim d As DateTime
        Return If(TypeOf args(0) Is String AndAlso ToDate(args(0), d), 1L, 0L)
    End Function
End Class

<SqliteFunction(Name:="tsql_round", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class FnRound : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim x, n, trunc As Double
        If Not ToNumber(args(0), x) Then Return DBNull.Value
        ToNumber(args(1), n)
        ToNumber(args(2), trunc)
        Dim f As Double = Math.Pow(10, n)
        Dim r As Double = If(trunc <> 0, Math.Truncate(x * f) / f, If(n >= 0, DecimalRound(x, CInt(n)), Math.Round(x * f, MidpointRounding.AwayFromZero) / f))
        If TypeOf args(0) Is Long Then Return CLng(r)
        Return r
    End Function
End Class

<SqliteFunction(Name:="tsql_floor", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnFloor : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim x As Double
        If Not ToNumber(args(0), x) Then Return DBNull.Value
        Return NumberResult(Math.Floor(x))
    End Function
End Class

<SqliteFunction(Name:="tsql_ceiling", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnCeiling : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim x As Double
        If Not ToNumber(args(0), x) Then Return DBNull.Value
        Return NumberResult(Math.Ceiling(x))
    End Function
End Class

<SqliteFunction(Name:="tsql_power", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnPower : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim x, y As Double
        If Not ToNumber(args(0), x) OrElse Not ToNumber(args(1), y) Then Return DBNull.Value
        ' The result is always a float here; SQL Server returns the type of the first argument, so
        ' POWER(2, -1) on an int gives 0.
        Return Math.Pow(x, y)
    End Function
End Class

<SqliteFunction(Name:="tsql_reverse", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnReverse : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) Then Return DBNull.Value
        Return New String(TextOf(args(0)).Reverse().ToArray())
    End Function
End Class

<SqliteFunction(Name:="tsql_concat", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FnConcat : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return String.Concat(args.Select(Function(a) If(IsNull(a), "", TextOf(a))))
    End Function
End Class

<SqliteFunction(Name:="tsql_stuff", Arguments:=4, FuncType:=FunctionType.Scalar)>
Public Class FnStuff : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim st, ln As Double
        If IsNull(args(0)) OrElse Not ToNumber(args(1), st) OrElse Not ToNumber(args(2), ln) Then Return DBNull.Value
        Dim s As String = TextOf(args(0))
        If st < 1 OrElse st > s.Length Then Return DBNull.Value
        Dim a As Integer = CInt(st) - 1
        Dim l As Integer = Math.Min(CInt(ln), s.Length - a)
        Return s.Substring(0, a) & If(IsNull(args(3)), "", TextOf(args(3))) & s.Substring(a + l)
    End Function
End Class

<SqliteFunction(Name:="tsql_newid", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnNewId : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return Guid.NewGuid().ToString().ToUpperInvariant()
    End Function
End Class

<SqliteFunction(Name:="tsql_format", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FnFormat : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
        Dim culture As CultureInfo = Inv
        If args.Length > 2 AndAlso Not IsNull(args(2)) Then culture = New CultureInfo(CStr(args(2)))
        Dim d As DateTime, n As Double
        If TypeOf args(0) Is String AndAlso ToDate(args(0), d) Then Return d.ToString(CStr(args(1)), culture)
        If ToNumber(args(0), n) Then Return n.ToString(CStr(args(1)), culture)
        Return TextOf(args(0))
    End Function
End Class

''' <summary>The object name inside OBJECT_ID('[dbo].[Name]'): the last part, without brackets.</summary>
<SqliteFunction(Name:="tsql_objname", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnObjName : Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        If IsNull(args(0)) Then Return DBNull.Value
        Dim s As String = TextOf(args(0))
        Dim parts = s.Split("."c)
        Return parts(parts.Length - 1).Trim().Trim("["c, "]"c, """"c)
    End Function
End Class

''' <summary>Text comparison as SQL Server's default collation: case-insensitive, culture-aware.</summary>
<SqliteFunction(Name:="TSQL_CI", FuncType:=FunctionType.Collation)>
Public Class CollationCI : Inherits SqliteFunction
    Public Overrides Function Compare(param1 As String, param2 As String) As Integer
        Return String.Compare(param1.TrimEnd(" "c), param2.TrimEnd(" "c), Inv, CompareOptions.IgnoreCase)
    End Function
End Class
