' Stand-in for ADODB (ActiveX Data Objects) as the program uses it for its local Access file
' SmartOffice.mdb: Connection, Recordset, Fields and OpenSchema. Access and its OLE DB providers
' can't be had here, so the file named by "Data Source=" in the connection string is kept as a
' SQLite database through Mono.Data.Sqlite. The Jet SQL the program writes is handed on to SQLite,
' with the few clauses SQLite reads differently rewritten (see JetSql). Written from the program's
' calls; only the members it uses are here.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockOptimistic = 3
    End Enum

    Public Enum SchemaEnum
        adSchemaColumns = 4
    End Enum

    Public Enum EditModeEnum
        adEditNone = 0
        adEditInProgress = 1
        adEditAdd = 2
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ''' <summary>
    ''' A connection to the file named by Data Source. Provider and password are read and left
    ''' aside: the SQLite store has neither.
    ''' </summary>
    Public Class Connection

        Private _db As SqliteConnection
        Private _connectionString As String = ""

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(_db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public ReadOnly Property ConnectionString As String
            Get
                Return _connectionString
            End Get
        End Property

        ''' <summary>
        ''' UserID, Password and Options are ignored, and no provider is loaded: the Data Source
        ''' file is opened as a SQLite database whatever Provider says, unlike ADO.
        ''' </summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            If _db IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If ConnectionString <> "" Then _connectionString = ConnectionString
            Dim parts As New DbConnectionStringBuilder()
            parts.ConnectionString = _connectionString
            Dim file As Object = Nothing
            If Not parts.TryGetValue("Data Source", file) OrElse CStr(file) = "" Then
                Throw New ArgumentException("The connection string names no Data Source.")
            End If
            Dim path As String = CStr(file)
            If IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
            Dim csb As New SqliteConnectionStringBuilder()
            csb.DataSource = path
            Dim db As New SqliteConnection(csb.ConnectionString)
            db.Open()
            _db = db
        End Sub

        Public Sub Close()
            If _db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            _db.Close()
            _db.Dispose()
            _db = Nothing
        End Sub

        ''' <summary>Runs a statement; a row-returning one comes back as an open Recordset.</summary>
        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim rs As New Recordset
            rs.Open(CommandText, Me)
            Return rs
        End Function

        ''' <summary>adSchemaColumns: one row per column, restricted by catalog, schema, table, column.</summary>
        Public Function OpenSchema(ByVal Schema As SchemaEnum, Optional ByVal Restrictions As Object = Nothing) As Recordset
            ' Only adSchemaColumns is handled here; every other schema that ADO offers throws
            ' NotSupportedException.
            If Schema <> SchemaEnum.adSchemaColumns Then Throw New NotSupportedException("Schema " & Schema.ToString() & " is not supported.")
            Dim r() As Object = If(TypeOf Restrictions Is Object(), DirectCast(Restrictions, Object()), New Object() {})
            ' Restrictions 0 and 1 (catalog and schema) are ignored, and table and column names
            ' match regardless of case.
            Dim tableWanted As String = If(r.Length > 2 AndAlso r(2) IsNot Nothing, CStr(r(2)), Nothing)
            Dim columnWanted As String = If(r.Length > 3 AndAlso r(3) IsNot Nothing, CStr(r(3)), Nothing)

            Dim tables As New List(Of String)
            Using cmd As SqliteCommand = Db.CreateCommand()
                cmd.CommandText = "SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite_%' ORDER BY name"
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        tables.Add(rd.GetString(0))
                    End While
                End Using
            End Using

            Dim rows As New List(Of Object())
            For Each t As String In tables
                If tableWanted IsNot Nothing AndAlso String.Compare(t, tableWanted, True) <> 0 Then Continue For
                Using cmd As SqliteCommand = Db.CreateCommand()
                    cmd.CommandText = "PRAGMA table_info([" & t & "])"
                    Using rd As SqliteDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            Dim name As String = rd.GetString(1)
                            If columnWanted IsNot Nothing AndAlso String.Compare(name, columnWanted, True) <> 0 Then Continue While
                            ' Unlike ADO's columns rowset, DATA_TYPE here is the declared type as
                            ' text rather than a numeric type code. ORDINAL_POSITION turns
                            ' SQLite's cid, which counts from 0, into a count from 1.
                            rows.Add(New Object() {DBNull.Value, DBNull.Value, t, name, CLng(rd.GetValue(0)) + 1, Convert.ToInt64(rd.GetValue(3)) = 0, rd.GetValue(2).ToString()})
                        End While
                    End Using
                End Using
            Next
            Dim rs As New Recordset
            rs.Load(New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME", "ORDINAL_POSITION", "IS_NULLABLE", "DATA_TYPE"}, rows)
            Return rs
        End Function

        Friend ReadOnly Property Db As SqliteConnection
            Get
                If _db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
                Return _db
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A static recordset held in memory. With an optimistic lock on "SELECT * FROM table ..." its
    ''' rows can be changed and added (AddNew, Fields(...).Value = ..., Update) and go back to the
    ''' table by SQLite's rowid.
    ''' </summary>
    Public Class Recordset

        Private _open As Boolean
        Private _cn As Connection
        Private _table As String
        Private _names As New List(Of String)
        Private _rows As New List(Of Object())
        Private _rowIds As New List(Of Long)
        Private _pos As Integer
        Private _adding As Boolean
        Private _changed As New HashSet(Of Integer)
        Private _before() As Object
        Private _posBeforeAdd As Integer
        Private _fields As Fields

        Public Sub New()
            _fields = New Fields(Me)
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(_open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                RequireOpen()
                Return _fields
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                RequireOpen()
                Return _pos >= _rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                RequireOpen()
                Return _pos < 0 OrElse _rows.Count = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                RequireOpen()
                ' This always gives the number of rows, where ADO gives -1 for a forward-only
                ' cursor.
                Return _rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Runs Source on ActiveConnection. A statement that returns no rows (DELETE, UPDATE, ...)
        ''' is carried out and leaves the recordset closed, as ADO does.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            If _open Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            Dim cn As Connection = TryCast(ActiveConnection, Connection)
            If cn Is Nothing Then Throw New ArgumentException("The recordset needs an open ADODB.Connection.")
            ' CursorType and Options are ignored: every open recordset is a full in-memory copy,
            ' whereas in ADO the cursor type decides how rows are fetched.
            Dim sql As String = JetSql.ToSqlite(CStr(Source))

            Dim table As String = Nothing
            If LockType <> LockTypeEnum.adLockReadOnly AndAlso LockType <> LockTypeEnum.adLockUnspecified Then
                ' Only a SELECT * FROM a single table can be updated here. ADO can also update a
                ' column list from one table, but in this stub such a recordset throws on the
                ' first change.
                Dim m As Match = Regex.Match(sql, "^\s*select\s+\*\s+from\s+(\[[^\]]+\]|[A-Za-z_][A-Za-z0-9_]*)(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If m.Success Then
                    table = m.Groups(1).Value
                    sql = "SELECT rowid AS [__rowid__], * FROM " & table & m.Groups(2).Value
                End If
            End If

            Dim names As New List(Of String)
            Dim rows As New List(Of Object())
            Dim ids As New List(Of Long)
            Using cmd As SqliteCommand = cn.Db.CreateCommand()
                cmd.CommandText = sql
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    If rd.FieldCount = 0 Then Return
                    Dim first As Integer = If(table Is Nothing, 0, 1)
                    For i As Integer = first To rd.FieldCount - 1
                        names.Add(rd.GetName(i))
                    Next
                    While rd.Read()
                        Dim row(rd.FieldCount - 1 - first) As Object
                        For i As Integer = first To rd.FieldCount - 1
                            row(i - first) = ReadValue(rd, i)
                        Next
                        rows.Add(row)
                        ids.Add(If(table Is Nothing, -1L, Convert.ToInt64(rd.GetValue(0))))
                    End While
                End Using
            End Using
            _cn = cn
            _table = table
            Load(names, rows)
            _rowIds = ids
        End Sub

        Friend Sub Load(ByVal names As IEnumerable(Of String), ByVal rows As List(Of Object()))
            _names = New List(Of String)(names)
            _rows = rows
            _rowIds = New List(Of Long)
            For i As Integer = 0 To rows.Count - 1
                _rowIds.Add(-1)
            Next
            _pos = 0
            _adding = False
            _changed.Clear()
            _open = True
        End Sub

        Public Sub Close()
            RequireOpen()
            _open = False
            _rows = New List(Of Object())
            _names = New List(Of String)
            _cn = Nothing
            _table = Nothing
        End Sub

        Public Sub MoveFirst()
            RequireOpen()
            _pos = 0
        End Sub

        Public Sub MoveLast()
            RequireOpen()
            _pos = Math.Max(_rows.Count - 1, 0)
        End Sub

        ''' <summary>
        ''' Moving off a record does not write its pending change, unlike ADO, which calls Update on
        ''' a move. Call Update before moving, or the change stays only in memory.
        ''' </summary>
        Public Sub MoveNext()
            RequireOpen()
            If _pos >= _rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            _pos += 1
        End Sub

        ''' <summary>Starts a new record at the end; its fields are Null until set.</summary>
        Public Sub AddNew()
            RequireUpdatable()
            Dim row(_names.Count - 1) As Object
            For i As Integer = 0 To row.Length - 1
                row(i) = DBNull.Value
            Next
            _rows.Add(row)
            _rowIds.Add(-1)
            _posBeforeAdd = _pos
            _pos = _rows.Count - 1
            _adding = True
            _changed.Clear()
        End Sub

        ''' <summary>Writes the new or changed record to its table.</summary>
        Public Sub Update()
            RequireUpdatable()
            If Not _adding AndAlso _changed.Count = 0 Then Return
            Dim row() As Object = _rows(_pos)
            Using cmd As SqliteCommand = _cn.Db.CreateCommand()
                Dim cols As New List(Of Integer)(_changed)
                cols.Sort()
                If _adding Then
                    If cols.Count = 0 Then
                        cmd.CommandText = "INSERT INTO " & _table & " DEFAULT VALUES"
                    Else
                        cmd.CommandText = "INSERT INTO " & _table & " (" & String.Join(", ", cols.Select(Function(c) "[" & _names(c) & "]")) & ") VALUES (" & String.Join(", ", cols.Select(Function(c) "@p" & c)) & ")"
                    End If
                Else
                    cmd.CommandText = "UPDATE " & _table & " SET " & String.Join(", ", cols.Select(Function(c) "[" & _names(c) & "] = @p" & c)) & " WHERE rowid = @rowid"
                    cmd.Parameters.AddWithValue("@rowid", _rowIds(_pos))
                End If
                For Each c As Integer In cols
                    cmd.Parameters.AddWithValue("@p" & c, row(c))
                Next
                cmd.ExecuteNonQuery()
                If _adding Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "SELECT last_insert_rowid()"
                    _rowIds(_pos) = Convert.ToInt64(cmd.ExecuteScalar())
                End If
            End Using
            _adding = False
            _changed.Clear()
            _before = Nothing
        End Sub

        ''' <summary>Whether the current record holds a new or changed record that Update hasn't written.</summary>
        Public ReadOnly Property EditMode As EditModeEnum
            Get
                RequireOpen()
                If _adding Then Return EditModeEnum.adEditAdd
                Return If(_changed.Count > 0, EditModeEnum.adEditInProgress, EditModeEnum.adEditNone)
            End Get
        End Property

        ''' <summary>Drops the record that AddNew started, or puts back the values changed since the last Update.</summary>
        Public Sub CancelUpdate()
            RequireOpen()
            If _adding Then
                _rows.RemoveAt(_pos)
                _rowIds.RemoveAt(_pos)
                _pos = _posBeforeAdd
            ElseIf _changed.Count > 0 Then
                _rows(_pos) = _before
            End If
            _adding = False
            _changed.Clear()
            _before = Nothing
        End Sub

        Friend ReadOnly Property Names As List(Of String)
            Get
                Return _names
            End Get
        End Property

        Friend Function GetValue(ByVal index As Integer) As Object
            RequireRow()
            Return _rows(_pos)(index)
        End Function

        Friend Sub SetValue(ByVal index As Integer, ByVal value As Object)
            RequireUpdatable()
            RequireRow()
            If Not _adding AndAlso _changed.Count = 0 Then _before = CType(_rows(_pos).Clone(), Object())
            _rows(_pos)(index) = If(value Is Nothing, DBNull.Value, value)
            _changed.Add(index)
        End Sub

        Private Sub RequireOpen()
            If Not _open Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        End Sub

        Private Sub RequireRow()
            RequireOpen()
            If _pos < 0 OrElse _pos >= _rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Sub

        Private Sub RequireUpdatable()
            RequireOpen()
            If _table Is Nothing OrElse _cn Is Nothing Then Throw New InvalidOperationException("Current Recordset does not support updating. This may be a limitation of the provider, or of the selected locktype.")
        End Sub

        ''' <summary>The value as the column's declared type gives it; stored text that doesn't fit that type comes back as text.</summary>
        Private Shared Function ReadValue(ByVal rd As SqliteDataReader, ByVal i As Integer) As Object
            If rd.IsDBNull(i) Then Return DBNull.Value
            Try
                Return rd.GetValue(i)
            Catch ex As FormatException
                Return rd.GetString(i)
            Catch ex As InvalidCastException
                Return rd.GetString(i)
            End Try
        End Function

    End Class

    Public Class Fields

        Private ReadOnly _rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            _rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _rs.Names.Count
            End Get
        End Property

        ''' <summary>A field by its name (in any case) or by its position from 0.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim i As Integer = -1
                If TypeOf Index Is String Then
                    i = _rs.Names.FindIndex(Function(n) String.Compare(n, CStr(Index), True) = 0)
                ElseIf Index IsNot Nothing AndAlso IsNumeric(Index) Then
                    i = CInt(Index)
                End If
                If i < 0 OrElse i >= _rs.Names.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(_rs, i)
            End Get
        End Property

    End Class

    Public Class Field

        Private ReadOnly _rs As Recordset
        Private ReadOnly _index As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer)
            _rs = rs
            _index = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _rs.Names(_index)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return _rs.GetValue(_index)
            End Get
            Set(ByVal v As Object)
                _rs.SetValue(_index, v)
            End Set
        End Property

    End Class

    ''' <summary>The Jet SQL of the program, said the way SQLite reads it.</summary>
    Friend Module JetSql

        ''' <summary>
        ''' Apart from this one rewrite, Jet-only syntax reaches SQLite exactly as written, and
        ''' SQLite may reject what Jet accepts. A column added this way also loses NOT NULL for
        ''' good.
        ''' </summary>
        Function ToSqlite(ByVal sql As String) As String
            ' Jet adds a NOT NULL column to a table that has rows (they hold Null until the
            ' program's UPDATE that follows); SQLite refuses NOT NULL without a default there.
            Dim m As Match = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+.+?\s+ADD\s+(COLUMN\s+)?", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success AndAlso Not Regex.IsMatch(sql, "\bDEFAULT\b", RegexOptions.IgnoreCase) Then
                sql = Regex.Replace(sql, "\s+NOT\s+NULL\b", "", RegexOptions.IgnoreCase)
            End If
            Return sql
        End Function

    End Module

End Namespace
