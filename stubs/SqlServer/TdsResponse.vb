' Stand-in for SQL Server: writes the tokens of a TDS reply (LOGINACK, ENVCHANGE, COLMETADATA,
' ROW, DONE, ERROR, INFO, RETURNSTATUS) with SQL Server's column types.
Imports System.IO
Imports System.Text

''' <summary>A result column with its SQL Server type.</summary>
Public Class ResultColumn
    Public Name As String
    ''' <summary>int, bigint, smallint, tinyint, bit, decimal, float, datetime, nvarchar, varbinary.</summary>
    Public SqlType As String
    Public Precision As Integer = 38
    Public Scale As Integer = 0
    ''' <summary>True when a value is too long for nvarchar(4000)/varbinary(8000).</summary>
    Public IsMax As Boolean
End Class

Public Class TdsResponse

    Public Const TokDone As Byte = &HFD
    Public Const TokDoneProc As Byte = &HFE
    Public Const TokDoneInProc As Byte = &HFF
    Public Const DoneMore As Integer = &H1
    Public Const DoneError As Integer = &H2
    Public Const DoneCount As Integer = &H10
    Public Const DoneAttn As Integer = &H20

    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly ms As New MemoryStream()

    Public Function ToArray() As Byte()
        Return ms.ToArray()
    End Function

    Public Sub WriteRaw(b As Byte())
        ms.Write(b, 0, b.Length)
    End Sub
    Private Sub B(v As Integer)
        ms.WriteByte(CByte(v And &HFF))
    End Sub
    Private Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Private Sub I32(v As Integer)
        WriteRaw(BitConverter.GetBytes(v))
    End Sub
    Private Sub I64(v As Long)
        WriteRaw(BitConverter.GetBytes(v))
    End Sub
    Private Sub BVarChar(s As String)
        B(s.Length)
        WriteRaw(Encoding.Unicode.GetBytes(s))
    End Sub
    Private Sub UsVarChar(s As String)
        U16(s.Length)
        WriteRaw(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Writes a token whose body is prefixed by its 2-byte length.</summary>
    Private Sub Token(tok As Byte, body As Action(Of TdsResponse))
        Dim inner As New TdsResponse()
        body(inner)
        Dim data = inner.ToArray()
        B(tok)
        U16(data.Length)
        WriteRaw(data)
    End Sub

    Public Sub WriteEnvString(type As Integer, newValue As String, oldValue As String)
        Token(&HE3, Sub(t)
                        t.B(type)
                        t.BVarChar(newValue)
                        t.BVarChar(oldValue)
                    End Sub)
    End Sub

    Public Sub WriteEnvCollation()
        Token(&HE3, Sub(t)
                        t.B(7)
                        t.B(Collation.Length)
                        t.WriteRaw(Collation)
                        t.B(0)
                    End Sub)
    End Sub

    ''' <summary>type 8 = begin, 9 = commit, 10 = rollback.</summary>
    Public Sub WriteEnvTransaction(type As Integer, descriptor As Long)
        Token(&HE3, Sub(t)
                        t.B(type)
                        If type = 8 Then
                            t.B(8) : t.I64(descriptor) : t.B(0)
                        Else
                            t.B(0) : t.B(8) : t.I64(descriptor)
                        End If
                    End Sub)
    End Sub

    Public Sub WriteLoginAck()
        Token(&HAD, Sub(t)
                        t.B(1)
                        t.WriteRaw(New Byte() {&H74, 0, 0, 4})
                        t.BVarChar("Microsoft SQL Server")
                        t.WriteRaw(New Byte() {16, 0, 7, 208})
                    End Sub)
    End Sub

    ''' <summary>curCmd: &HC1 SELECT, &HC3 INSERT, &HC4 DELETE, &HC5 UPDATE, 0 other.</summary>
    Public Sub WriteDone(tok As Byte, status As Integer, count As Long, Optional curCmd As Integer = 0)
        B(tok)
        U16(status)
        U16(curCmd)
        I64(count)
    End Sub

    Public Sub WriteReturnStatus(value As Integer)
        B(&H79)
        I32(value)
    End Sub

    ''' <summary>RETURNVALUE of an OUTPUT parameter, with the parameter's declared type.</summary>
    Public Sub WriteReturnValue(ordinal As Integer, name As String, typeName As String, value As Object)
        Dim c As ResultColumn = Session.MapDeclType(If(typeName, "nvarchar"))
        If c Is Nothing Then c = New ResultColumn With {.SqlType = "nvarchar"}
        Dim meta As New TdsResponse()
        meta.WriteColMetadata(New List(Of ResultColumn) From {c})
        Dim m = meta.ToArray()
        Dim row As New TdsResponse()
        Dim v As Object = Session.OutputValue(c, value)
        row.WriteRow(New List(Of ResultColumn) From {c}, New Object() {v})
        Dim rv = row.ToArray()
        B(&HAC)
        U16(ordinal)
        Dim n As String = If(name, "")
        If n <> "" AndAlso Not n.StartsWith("@") Then n = "@" & n
        BVarChar(n)
        B(1)
        ' user type, flags and TYPE_INFO as in COLMETADATA (after its token, count and before the name)
        Dim nameBytes As Integer = 1 + 2 * If(c.Name, "").Length
        WriteRaw(m.Skip(3).Take(m.Length - 3 - nameBytes).ToArray())
        WriteRaw(rv.Skip(1).ToArray())
    End Sub

    Public Sub WriteError(number As Integer, state As Integer, severity As Integer, message As String, Optional line As Integer = 1)
        WriteMessage(&HAA, number, state, severity, message, line)
    End Sub

    Public Sub WriteInfo(number As Integer, message As String, Optional line As Integer = 1)
        WriteMessage(&HAB, number, 1, 0, message, line)
    End Sub

    Private Sub WriteMessage(tok As Byte, number As Integer, state As Integer, severity As Integer, msg As String, line As Integer)
        If msg.Length > 4000 Then msg = msg.Substring(0, 4000)
        Token(tok, Sub(t)
                       t.I32(number)
                       t.B(state)
                       t.B(severity)
                       t.UsVarChar(msg)
                       ' SQL Server puts its own server name here, and the procedure name when the
                       ' message comes from one. This stub always sends the fixed name written
                       ' here and an empty procedure name.
                       t.BVarChar("SQLSTANDIN")
                       t.BVarChar("")
                       t.I32(line)
                   End Sub)
    End Sub

    ' ---- result sets ----

    Public Sub WriteColMetadata(cols As IList(Of ResultColumn))
        B(&H81)
        U16(cols.Count)
        For Each c In cols
            I32(0)        ' user type
            ' Every column is sent with the same flags, so each one shows as nullable. SQL Server
            ' sets the nullable bit for each column from its definition and leaves it clear for
            ' NOT NULL columns.
            U16(&H9)      ' flags: nullable, updatable unknown
            Select Case c.SqlType
                Case "tinyint" : B(&H26) : B(1)
                Case "smallint" : B(&H26) : B(2)
                Case "int" : B(&H26) : B(4)
                Case "bigint" : B(&H26) : B(8)
                Case "bit" : B(&H68) : B(1)
                Case "float" : B(&H6D) : B(8)
                Case "decimal" : B(&H6A) : B(17) : B(c.Precision) : B(c.Scale)
                Case "datetime" : B(&H6F) : B(8)
                Case "varbinary"
                    B(&HA5) : U16(If(c.IsMax, &HFFFF, 8000))
                Case Else
                    ' Every text column, and every column of a type not listed above, gets the one
                    ' fixed collation. SQL Server sends each column's own collation.
                    B(&HE7) : U16(If(c.IsMax, &HFFFF, 8000)) : WriteRaw(Collation)
            End Select
            BVarChar(If(c.Name, ""))
        Next
    End Sub

    Public Sub WriteRow(cols As IList(Of ResultColumn), values As Object())
        B(&HD1)
        For i As Integer = 0 To cols.Count - 1
            WriteValue(cols(i), values(i))
        Next
    End Sub

    Private Sub WriteValue(c As ResultColumn, v As Object)
        Dim isNull As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case c.SqlType
            Case "tinyint", "smallint", "int", "bigint"
                If isNull Then B(0) : Return
                Dim l As Long = CLng(v)
                Select Case c.SqlType
                    Case "tinyint" : B(1) : B(CInt(l))
                    Case "smallint" : B(2) : WriteRaw(BitConverter.GetBytes(CShort(l)))
                    Case "int" : B(4) : I32(CInt(l))
                    Case Else : B(8) : I64(l)
                End Select
            Case "bit"
                If isNull Then B(0) : Return
                B(1) : B(If(CBool(v), 1, 0))
            Case "float"
                If isNull Then B(0) : Return
                B(8) : WriteRaw(BitConverter.GetBytes(CDbl(v)))
            Case "decimal"
                If isNull Then B(0) : Return
                Dim d As Decimal = Math.Round(CDec(v), c.Scale, MidpointRounding.AwayFromZero)
                Dim scaled As System.Numerics.BigInteger = System.Numerics.BigInteger.Parse(
                    Math.Abs(d * CDec(Math.Pow(10, c.Scale))).ToString("0", Globalization.CultureInfo.InvariantCulture))
                Dim mag As Byte() = scaled.ToByteArray()
                Dim buf(15) As Byte
                Buffer.BlockCopy(mag, 0, buf, 0, Math.Min(16, mag.Length))
                B(17)
                B(If(d < 0, 0, 1))
                WriteRaw(buf)
            Case "datetime"
                If isNull Then B(0) : Return
                Dim dt As DateTime = CDate(v)
                Dim days As Integer = CInt(Math.Floor((dt.Date - New DateTime(1900, 1, 1)).TotalDays))
                Dim ticks As Long = CLng(Math.Round(dt.TimeOfDay.TotalMilliseconds * 3 / 10))
                B(8) : I32(days) : I32(CInt(ticks))
            Case "varbinary"
                Dim data As Byte() = If(isNull, Nothing, CType(v, Byte()))
                WriteVar(c.IsMax, data)
            Case Else
                Dim data As Byte() = If(isNull, Nothing, Encoding.Unicode.GetBytes(CStr(v)))
                WriteVar(c.IsMax, data)
        End Select
    End Sub

    Private Sub WriteVar(isMax As Boolean, data As Byte())
        If isMax Then
            If data Is Nothing Then
                I64(-1)
            Else
                I64(data.Length)
                If data.Length > 0 Then
                    I32(data.Length)
                    WriteRaw(data)
                End If
                I32(0)
            End If
        ElseIf data Is Nothing Then
            U16(&HFFFF)
        Else
            U16(data.Length)
            WriteRaw(data)
        End If
    End Sub

End Class
