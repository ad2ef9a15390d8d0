' Stand-in for SQL Server Compact (System.Data.SqlServerCe) as mod_sqlCompact uses it: a local
' database file, commands with named parameters and a scrollable result set. SQL Server Compact
' can't be had here, so the file named by DataSource is a SQLite database through
' Mono.Data.Sqlite. Written from the program's calls; only the members it uses are here.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Enum ResultSetOptions
        None = 0
        Scrollable = 2
    End Enum

    ''' <summary>What SQLite reports about a failed statement, under the type the program catches.</summary>
    Public Class SqlCeException
        Inherits DbException

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Private _db As SqliteConnection
        Private ReadOnly _file As String

        Public Sub New(ByVal connectionString As String)
            _file = FileOf(connectionString)
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(_db Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The version of the SQLite engine that keeps the file.</summary>
        Public ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Sub Open()
            If _db IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            If Not File.Exists(_file) Then Throw New SqlCeException("The database file cannot be found. [ Data Source = " & _file & " ]", Nothing)
            Dim db As New SqliteConnection(SqliteConnectionString(_file))
            db.Open()
            _db = db
        End Sub

        Public Sub Close()
            If _db Is Nothing Then Return
            _db.Close()
            _db.Dispose()
            _db = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Friend ReadOnly Property Db As SqliteConnection
            Get
                If _db Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return _db
            End Get
        End Property

        ''' <summary>The file named by DataSource (or Data Source), with backslashes as this system's separator.</summary>
        Friend Shared Function FileOf(ByVal connectionString As String) As String
            Dim parts As New DbConnectionStringBuilder()
            parts.ConnectionString = connectionString
            Dim value As Object = Nothing
            If Not parts.TryGetValue("DataSource", value) AndAlso Not parts.TryGetValue("Data Source", value) Then
                Throw New ArgumentException("The connection string names no DataSource.")
            End If
            Dim path As String = CStr(value)
            If IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
            Return path
        End Function

        Friend Shared Function SqliteConnectionString(ByVal file As String) As String
            Dim csb As New SqliteConnectionStringBuilder()
            csb.DataSource = file
            Return csb.ConnectionString
        End Function

    End Class

    Public Class SqlCeEngine

        Private ReadOnly _file As String

        Public Sub New(ByVal connectionString As String)
            _file = SqlCeConnection.FileOf(connectionString)
        End Sub

        ''' <summary>Makes a new, empty database file; an existing file is an error.</summary>
        Public Sub CreateDatabase()
            If File.Exists(_file) Then Throw New SqlCeException("File already exists. Try using a different database name. [ File name = " & _file & " ]", Nothing)
            SqliteConnection.CreateFile(_file)
        End Sub

    End Class

    Public Class SqlCeParameterCollection

        Friend ReadOnly Items As New List(Of KeyValuePair(Of String, Object))

        ''' <summary>
        ''' In this stub AddWithValue is a Sub and returns nothing, unlike SQL Server Compact, whose
        ''' AddWithValue returns the SqlCeParameter it adds.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Items.Add(New KeyValuePair(Of String, Object)(parameterName, If(value, DBNull.Value)))
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As SqlCeConnection
        Public Property CommandType As CommandType = CommandType.Text
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(cmd) cmd.ExecuteNonQuery())
        End Function

        ''' <summary>Runs the query and keeps all its rows, so the result set can go back to the first.</summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            Return Run(Function(cmd)
                           Using rd As SqliteDataReader = cmd.ExecuteReader()
                               Return New SqlCeResultSet(rd, (options And ResultSetOptions.Scrollable) <> 0)
                           End Using
                       End Function)
        End Function

        Private Function Run(Of T)(ByVal work As Func(Of SqliteCommand, T)) As T
            ' Any CommandType other than Text throws here, whereas SQL Server Compact also runs
            ' TableDirect commands, which open a table by name.
            If CommandType <> CommandType.Text Then Throw New NotSupportedException("Only text commands are supported.")
            Using cmd As SqliteCommand = Connection.Db.CreateCommand()
                cmd.CommandText = CommandText
                For Each p As KeyValuePair(Of String, Object) In Parameters.Items
                    cmd.Parameters.AddWithValue(p.Key, p.Value)
                Next
                Try
                    Return work(cmd)
                Catch ex As SqliteException
                    Throw New SqlCeException(ex.Message, ex)
                End Try
            End Using
        End Function

        ''' <summary>
        ''' Dispose does nothing in this stub, unlike SQL Server Compact; the SQLite command is
        ''' created and disposed within each call to Run.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    ''' <summary>The rows of a query, read forward with Read; a scrollable one also goes back with ReadFirst.</summary>
    Public Class SqlCeResultSet

        Private ReadOnly _names As New List(Of String)
        Private ReadOnly _rows As New List(Of Object())
        Private ReadOnly _scrollable As Boolean
        Private _pos As Integer = -1

        Friend Sub New(ByVal rd As SqliteDataReader, ByVal scrollable As Boolean)
            _scrollable = scrollable
            For i As Integer = 0 To rd.FieldCount - 1
                _names.Add(rd.GetName(i))
            Next
            While rd.Read()
                Dim row(rd.FieldCount - 1) As Object
                rd.GetValues(row)
                _rows.Add(row)
            End While
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _rows.Count > 0
            End Get
        End Property

        Public Function GetOrdinal(ByVal name As String) As Integer
            Dim i As Integer = _names.FindIndex(Function(n) String.Compare(n, name, True) = 0)
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public Function Read() As Boolean
            If _pos < _rows.Count Then _pos += 1
            Return _pos < _rows.Count
        End Function

        Public Function ReadFirst() As Boolean
            If Not _scrollable Then Throw New InvalidOperationException("The result set is not scrollable.")
            _pos = 0
            Return _rows.Count > 0
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            If _pos < 0 OrElse _pos >= _rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return CStr(_rows(_pos)(ordinal))
        End Function

    End Class

End Namespace
