' Stand-in for SQL Server: one client connection speaking TDS 7.4 (as in the public MS-TDS
' description): PRELOGIN without encryption, LOGIN7, SQL batches, RPC, transaction manager
' requests and attention. The statements themselves are run by Session.
Imports System.IO
Imports System.Text

Public Class TdsConnection

    Private Const PktSqlBatch As Byte = 1
    Private Const PktRpc As Byte = 3
    Private Const PktReply As Byte = 4
    Private Const PktAttention As Byte = 6
    Private Const PktTransMgr As Byte = 14
    Private Const PktLogin7 As Byte = 16
    Private Const PktPrelogin As Byte = 18

    Private ReadOnly mStream As Stream
    Private mPacketSize As Integer = 4096
    Private mSession As Session

    Public Sub New(stream As Stream)
        mStream = stream
    End Sub

    Public Sub Run()
        Do
            Dim status As Byte
            Dim type As Byte
            Dim payload As Byte() = ReadMessage(type, status)
            If payload Is Nothing Then Exit Do
            If (status And &H18) <> 0 AndAlso mSession IsNot Nothing Then mSession.ResetConnection((status And &H8) <> 0)
            Select Case type
                Case PktPrelogin : SendPrelogin()
                Case PktLogin7 : Login(payload)
                Case PktSqlBatch : SqlBatch(payload)
                Case PktRpc : Rpc(payload)
                Case PktTransMgr : TransMgr(payload)
                Case PktAttention
                    Dim r As New TdsResponse()
                    r.WriteDone(TdsResponse.TokDone, TdsResponse.DoneAttn, 0)
                    Send(r)
                Case Else
                    Dim r As New TdsResponse()
                    r.WriteError(4002, 1, 16, "The incoming tabular data stream (TDS) protocol stream is incorrect.")
                    r.WriteDone(TdsResponse.TokDone, TdsResponse.DoneError, 0)
                    Send(r)
            End Select
        Loop
        If mSession IsNot Nothing Then mSession.Close()
    End Sub

    ' ---- packets ----

    Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = mStream.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadExact(header, 8) Then Return Nothing
            type = header(0)
            Dim st As Byte = header(1)
            If ms.Length = 0 Then status = st
            Dim length As Integer = (CInt(header(2)) << 8) Or header(3)
            Dim body(length - 9) As Byte
            If length > 8 AndAlso Not ReadExact(body, length - 8) Then Return Nothing
            If length > 8 Then ms.Write(body, 0, length - 8)
            If (st And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(r As TdsResponse)
        Dim data As Byte() = r.ToArray()
        Dim max As Integer = mPacketSize - 8
        Dim offset As Integer = 0
        Dim packetId As Integer = 1
        Do
            Dim n As Integer = Math.Min(max, data.Length - offset)
            Dim last As Boolean = offset + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = PktReply
            pkt(1) = If(last, CByte(1), CByte(0))
            pkt(2) = CByte(((n + 8) >> 8) And &HFF)
            pkt(3) = CByte((n + 8) And &HFF)
            ' The SPID bytes are always 0 here; SQL Server writes the session's process id into
            ' them.
            pkt(4) = 0 : pkt(5) = 0
            pkt(6) = CByte(packetId And &HFF)
            pkt(7) = 0
            Buffer.BlockCopy(data, offset, pkt, 8, n)
            mStream.Write(pkt, 0, pkt.Length)
            offset += n
            packetId += 1
            If last Then Exit Do
        Loop
        mStream.Flush()
    End Sub

    ' ---- PRELOGIN and LOGIN7 ----

    Private Sub SendPrelogin()
        ' Options: VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS; then 0xFF.
        Dim opts As New List(Of Byte())
        opts.Add(New Byte() {16, 0, 7, 208, 0, 0})       ' 16.0.2000
        opts.Add(New Byte() {2})
        opts.Add(New Byte() {0})
        opts.Add(New Byte() {0, 0, 0, 0})
        opts.Add(New Byte() {0})
        Dim ms As New MemoryStream()
        Dim headerLen As Integer = opts.Count * 5 + 1
        Dim offset As Integer = headerLen
        For i As Integer = 0 To opts.Count - 1
            ms.WriteByte(CByte(i))
            ms.WriteByte(CByte(offset >> 8)) : ms.WriteByte(CByte(offset And &HFF))
            ms.WriteByte(CByte(opts(i).Length >> 8)) : ms.WriteByte(CByte(opts(i).Length And &HFF))
            offset += opts(i).Length
        Next
        ms.WriteByte(&HFF)
        For Each o In opts
            ms.Write(o, 0, o.Length)
        Next
        Dim r As New TdsResponse()
        r.WriteRaw(ms.ToArray())
        Send(r)
    End Sub

    Private Shared Function LoginString(p As Byte(), at As Integer) As String
        Dim off As Integer = BitConverter.ToUInt16(p, at)
        Dim len As Integer = BitConverter.ToUInt16(p, at + 2)
        If len = 0 OrElse off + len * 2 > p.Length Then Return ""
        Return Encoding.Unicode.GetString(p, off, len * 2)
    End Function

    ''' <summary>
    ''' The user name and password in LOGIN7 are never read, so every login whose database opens
    ''' succeeds here; SQL Server checks them and answers error 18456 when they fail.
    ''' </summary>
    Private Sub Login(p As Byte())
        Dim requested As Integer = BitConverter.ToInt32(p, 8)
        If requested >= 512 AndAlso requested <= 32767 Then mPacketSize = requested
        Dim database As String = LoginString(p, 68)
        If database = "" Then database = "master"
        Dim r As New TdsResponse()
        Try
            mSession = New Session(database)
        Catch ex As Exception
            r.WriteError(4060, 1, 11, "Cannot open database """ & database & """ requested by the login. " & ex.Message)
            r.WriteDone(TdsResponse.TokDone, TdsResponse.DoneError, 0)
            Send(r)
            Return
        End Try
        r.WriteEnvString(1, database, "master")
        r.WriteEnvCollation()
        r.WriteEnvString(2, "us_english", "")
        r.WriteEnvString(4, mPacketSize.ToString(), mPacketSize.ToString())
        r.WriteLoginAck()
        r.WriteDone(TdsResponse.TokDone, 0, 0)
        Send(r)
    End Sub

    ' ---- requests ----

    ''' <summary>Skips ALL_HEADERS at the start of a batch, RPC or transaction manager request.</summary>
    Private Shared Function SkipHeaders(p As Byte()) As Integer
        If p.Length < 4 Then Return 0
        Dim total As Integer = BitConverter.ToInt32(p, 0)
        If total < 4 OrElse total > p.Length Then Return 0
        Return total
    End Function

    Private Sub SqlBatch(p As Byte())
        Dim at As Integer = SkipHeaders(p)
        Dim sql As String = Encoding.Unicode.GetString(p, at, p.Length - at)
        Dim r As New TdsResponse()
        If mSession Is Nothing Then
            r.WriteError(18456, 1, 14, "Login failed.")
            r.WriteDone(TdsResponse.TokDone, TdsResponse.DoneError, 0)
        Else
            Dim ok As Boolean = mSession.ExecuteBatch(sql, Nothing, r, TdsResponse.TokDone)
            r.WriteDone(TdsResponse.TokDone, If(ok, 0, TdsResponse.DoneError), 0)
        End If
        Send(r)
    End Sub

    Private Sub TransMgr(p As Byte())
        Dim at As Integer = SkipHeaders(p)
        Dim request As Integer = BitConverter.ToUInt16(p, at)
        Dim r As New TdsResponse()
        Try
            Select Case request
                Case 5 : mSession.BeginTransaction(r)
                Case 7 : mSession.CommitTransaction(r)
                ' A rollback request ignores any savepoint name and rolls back the whole
                ' transaction here, whereas SQL Server rolls back only to the named savepoint.
                Case 8 : mSession.RollbackTransaction(r)
                Case 9 ' savepoint: kept as part of the open transaction
                Case Else
                    Throw New TSqlException(0, "Distributed transactions are not supported by this server.")
            End Select
            r.WriteDone(TdsResponse.TokDone, 0, 0)
        Catch ex As Exception
            r.WriteError(3902, 1, 16, ex.Message)
            r.WriteDone(TdsResponse.TokDone, TdsResponse.DoneError, 0)
        End Try
        Send(r)
    End Sub

    Private Sub Rpc(p As Byte())
        Dim rd As New TdsReader(p, SkipHeaders(p))
        Dim r As New TdsResponse()
        Dim allOk As Boolean = True
        Do While rd.Position < p.Length
            Dim procName As String
            Dim nameLen As Integer = rd.U16()
            If nameLen = &HFFFF Then
                Dim procId As Integer = rd.U16()
                ' Only procedure id 10 gets a name; other ids, such as 12 for sp_execute or 13 for
                ' sp_prepexec, are passed on as '#12' or '#13', where SQL Server runs the named
                ' system procedure.
                procName = If(procId = 10, "sp_executesql", "#" & procId)
            Else
                procName = rd.Unicode(nameLen)
            End If
            rd.U16() ' option flags
            Dim params As New List(Of RpcParam)
            Do While rd.Position < p.Length
                Dim b As Byte = p(rd.Position)
                If b = &H80 OrElse b = &HFF OrElse b = &HFE Then
                    rd.Position += 1
                    Exit Do
                End If
                params.Add(rd.ReadParam())
            Loop
            Dim ok As Boolean = mSession.ExecuteRpc(procName, params, r)
            If Not ok Then allOk = False
            r.WriteReturnStatus(If(ok, 0, -6))
            r.WriteDone(TdsResponse.TokDoneProc, If(ok, 0, TdsResponse.DoneError) Or If(rd.Position < p.Length, TdsResponse.DoneMore, 0), 0)
        Loop
        Send(r)
    End Sub

End Class

''' <summary>One parameter of an RPC request.</summary>
Public Class RpcParam
    Public Name As String
    Public Value As Object
    Public IsOutput As Boolean
    Public TypeName As String
End Class

''' <summary>Reads the values of an RPC request.</summary>
Public Class TdsReader
    Private ReadOnly p As Byte()
    Public Position As Integer

    Public Sub New(data As Byte(), start As Integer)
        p = data
        Position = start
    End Sub

    Public Function Byte1() As Byte
        Position += 1
        Return p(Position - 1)
    End Function
    Public Function U16() As Integer
        Position += 2
        Return BitConverter.ToUInt16(p, Position - 2)
    End Function
    Public Function Int32() As Integer
        Position += 4
        Return BitConverter.ToInt32(p, Position - 4)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Buffer.BlockCopy(p, Position, b, 0, n)
        Position += n
        Return b
    End Function
    Public Function Unicode(chars As Integer) As String
        Dim s As String = Encoding.Unicode.GetString(p, Position, chars * 2)
        Position += chars * 2
        Return s
    End Function

    ''' <summary>Reads a partially length-prefixed value (the MAX types).</summary>
    Private Function Plp() As Byte()
        Dim total As ULong = BitConverter.ToUInt64(p, Position)
        Position += 8
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim chunk As Integer = Int32()
            If chunk = 0 Then Exit Do
            ms.Write(p, Position, chunk)
            Position += chunk
        Loop
        Return ms.ToArray()
    End Function

    Public Function ReadParam() As RpcParam
        Dim prm As New RpcParam()
        prm.Name = Unicode(Byte1())
        prm.IsOutput = (Byte1() And 1) <> 0
        Dim type As Byte = Byte1()
        Dim v As Object = DBNull.Value
        Select Case type
            Case &H26 ' INTN
                Byte1()
                Dim n As Integer = Byte1()
                Select Case n
                    Case 1 : v = CLng(Byte1())
                    Case 2 : v = CLng(BitConverter.ToInt16(Bytes(2), 0))
                    Case 4 : v = CLng(Int32())
                    Case 8 : v = BitConverter.ToInt64(Bytes(8), 0)
                End Select
                prm.TypeName = Choose(Math.Max(1, Math.Min(4, CInt(Math.Log(Math.Max(n, 1), 2)) + 1)), "tinyint", "smallint", "int", "bigint").ToString()
            Case &H30 : v = CLng(Byte1()) : prm.TypeName = "tinyint"
            Case &H34 : v = CLng(BitConverter.ToInt16(Bytes(2), 0)) : prm.TypeName = "smallint"
            Case &H38 : v = CLng(Int32()) : prm.TypeName = "int"
            Case &H7F : v = BitConverter.ToInt64(Bytes(8), 0) : prm.TypeName = "bigint"
            Case &H32 : v = Byte1() <> 0 : prm.TypeName = "bit"
            Case &H68 ' BITN
                Byte1()
                If Byte1() = 1 Then v = Byte1() <> 0
                prm.TypeName = "bit"
            Case &H6D ' FLTN
                Byte1()
                Dim n As Integer = Byte1()
                If n = 4 Then v = CDbl(BitConverter.ToSingle(Bytes(4), 0))
                If n = 8 Then v = BitConverter.ToDouble(Bytes(8), 0)
                prm.TypeName = "float"
            Case &H3E : v = BitConverter.ToDouble(Bytes(8), 0) : prm.TypeName = "float"
            Case &H3B : v = CDbl(BitConverter.ToSingle(Bytes(4), 0)) : prm.TypeName = "real"
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                Byte1()
                Dim precision As Integer = Byte1()
                Dim scale As Integer = Byte1()
                Dim n As Integer = Byte1()
                If n > 0 Then
                    Dim sign As Byte = Byte1()
                    Dim mag As Byte() = Bytes(n - 1)
                    Dim bi As New System.Numerics.BigInteger(mag.Concat(New Byte() {0}).ToArray())
                    Dim d As Decimal = CDec(bi.ToString()) / CDec(Math.Pow(10, scale))
                    v = If(sign = 0, -d, d)
                End If
                prm.TypeName = "decimal(" & precision & "," & scale & ")"
            Case &H6E ' MONEYN
                Byte1()
                Dim n As Integer = Byte1()
                If n = 4 Then v = CDec(Int32()) / 10000D
                If n = 8 Then
                    Dim hiPart As Long = Int32()
                    Dim lo As Long = CLng(CUInt(Int32() And &HFFFFFFFFL))
                    v = CDec((hiPart << 32) Or lo) / 10000D
                End If
                prm.TypeName = "money"
            Case &H6F ' DATETIMN
                Byte1()
                Dim n As Integer = Byte1()
                If n = 8 Then
                    Dim days As Integer = Int32()
                    Dim ticks As UInteger = CUInt(Int32() And &HFFFFFFFFL)
                    v = New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks * 10.0 / 3.0))
                ElseIf n = 4 Then
                    Dim days As Integer = U16()
                    Dim mins As Integer = U16()
                    v = New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins)
                End If
                prm.TypeName = "datetime"
            Case &H3D ' DATETIME
                Dim days As Integer = Int32()
                Dim ticks As UInteger = CUInt(Int32() And &HFFFFFFFFL)
                v = New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks * 10.0 / 3.0))
                prm.TypeName = "datetime"
            Case &H28 ' DATEN
                Dim n As Integer = Byte1()
                If n = 3 Then
                    Dim b = Bytes(3)
                    v = New DateTime(1, 1, 1).AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
                End If
                prm.TypeName = "date"
            Case &H2A, &H29, &H2B ' DATETIME2N, TIMEN, DATETIMEOFFSETN
                Dim scale As Integer = Byte1()
                Dim n As Integer = Byte1()
                If n > 0 Then
                    Dim b = Bytes(n)
                    Dim timeLen As Integer = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                    Dim t As Long = 0
                    For k As Integer = timeLen - 1 To 0 Step -1
                        t = (t << 8) Or b(k)
                    Next
                    Dim tt As Long = CLng(t * Math.Pow(10, 7 - scale))
                    If type = &H29 Then
                        v = New DateTime(1900, 1, 1).AddTicks(tt)
                    Else
                        Dim days As Integer = b(timeLen) Or (CInt(b(timeLen + 1)) << 8) Or (CInt(b(timeLen + 2)) << 16)
                        v = New DateTime(1, 1, 1).AddDays(days).AddTicks(tt)
                    End If
                End If
                ' DATETIME2N and DATETIMEOFFSETN are both typed datetime here and the offset bytes
                ' after the date are not read, so a datetimeoffset gives its stored UTC time; SQL
                ' Server keeps datetime2, time and the offset as their own types.
                prm.TypeName = "datetime"
            Case &H24 ' GUID
                Byte1()
                Dim n As Integer = Byte1()
                If n = 16 Then v = New Guid(Bytes(16)).ToString()
                prm.TypeName = "uniqueidentifier"
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, VARCHAR, CHAR
                Dim maxLen As Integer = U16()
                Bytes(5) ' collation
                Dim raw As Byte()
                If maxLen = &HFFFF Then
                    raw = Plp()
                Else
                    Dim n As Integer = U16()
                    raw = If(n = &HFFFF, Nothing, Bytes(n))
                End If
                If raw IsNot Nothing Then
                    ' VARCHAR and CHAR are decoded as code page 1252 whatever the five collation
                    ' bytes say; SQL Server uses the code page of the collation that was sent.
                    v = If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(raw), Encoding.GetEncoding(1252).GetString(raw))
                End If
                prm.TypeName = "nvarchar"
            Case &HA5, &HAD ' VARBINARY, BINARY
                Dim maxLen As Integer = U16()
                If maxLen = &HFFFF Then
                    Dim raw = Plp()
                    If raw IsNot Nothing Then v = raw
                Else
                    Dim n As Integer = U16()
                    If n <> &HFFFF Then v = Bytes(n)
                End If
                prm.TypeName = "varbinary"
            Case &H63, &H23, &H22 ' NTEXT, TEXT, IMAGE
                Int32()
                If type <> &H22 Then Bytes(5)
                Dim n As Integer = Int32()
                If n <> -1 Then
                    Dim raw = Bytes(n)
                    Select Case type
                        Case &H63 : v = Encoding.Unicode.GetString(raw)
                        Case &H23 : v = Encoding.GetEncoding(1252).GetString(raw)
                        Case Else : v = raw
                    End Select
                End If
                prm.TypeName = If(type = &H22, "varbinary", "nvarchar")
            Case &HF1 ' XML
                Dim hasSchema As Byte = Byte1()
                If hasSchema <> 0 Then Throw New TSqlException(0, "Typed XML parameters are not supported.")
                Dim raw = Plp()
                If raw IsNot Nothing Then v = Encoding.Unicode.GetString(raw)
                prm.TypeName = "nvarchar"
            Case Else
                ' Types outside this list, such as sql_variant, user-defined types or table-valued
                ' parameters, are refused here, though SQL Server accepts them.
                Throw New TSqlException(0, "Parameter type 0x" & Hex(type) & " is not supported by this server.")
        End Select
        prm.Value = v
        Return prm
    End Function
End Class
