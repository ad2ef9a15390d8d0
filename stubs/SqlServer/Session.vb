' Stand-in for SQL Server: one client session over its catalog's SQLite file. Parses each batch
' with ScriptDom, runs the control flow (IF/ELSE, BEGIN/END, DECLARE/SET, WHILE, EXEC of a
' string, PRINT, RAISERROR, TRY/CATCH, transactions) itself and hands data statements, made into
' SQLite SQL by Translator, to SQLite. Results go back with SQL Server column types.
Imports System.Text
Imports Microsoft.SqlServer.TransactSql.ScriptDom
Imports Mono.Data.Sqlite

Public Class Session

    Private Class Variable
        Public TypeName As String
        Public Value As Object = DBNull.Value
    End Class

    Private Class BreakSignal : Inherits Exception : End Class
    Private Class ContinueSignal : Inherits Exception : End Class
    Private Class ReturnSignal : Inherits Exception : End Class

    Public ReadOnly Catalog As String
    Private ReadOnly mDb As SqliteConnection
    Private mVars As New Dictionary(Of String, Variable)
    Private mResponse As TdsResponse
    Private mDoneTok As Byte
    Private mTranDepth As Integer
    Private mTranId As Long
    Private mLastIdentity As Object = DBNull.Value
    Private mRowCount As Long
    Private mLastError As Integer
    Private mErrorMessage As String = ""
    Private mNoCount As Boolean
    Private mCapture As List(Of Object())
    ''' <summary>The table variables of the running batch or procedure: name to its temp table.</summary>
    Private mTableVars As New Dictionary(Of String, String)
    Private mDepth As Integer
    Public LastErrorMessage As String = ""
    Private ReadOnly mColumnTypes As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(catalog As String)
        Me.Catalog = catalog
        mDb = Catalogs.Open(catalog)
    End Sub

    Public Sub Close()
        Try
            If mTranDepth > 0 Then EndUndo(True)
        Catch
        End Try
        mDb.Close()
    End Sub

    Public Sub ResetConnection(rollback As Boolean)
        If rollback AndAlso mTranDepth > 0 Then
            Try
                EndUndo(True)
            Catch
            End Try
            mTranDepth = 0
        End If
        For Each t In QueryColumn("SELECT name FROM temp.sqlite_temp_schema WHERE type = 'table'")
            Catalogs.Exec(mDb, "DROP TABLE temp." & Translator.Quote(CStr(t)))
        Next
        mTableVars.Clear()
        mColumnTypes.Clear()
        mNoCount = False
    End Sub

    ' ---- entry points ----

    ''' <summary>Runs a batch; False when it ended with an error (already written to r).</summary>
    Public Function ExecuteBatch(sql As String, params As IList(Of RpcParam), r As TdsResponse, doneTok As Byte) As Boolean
        mResponse = r
        mDoneTok = doneTok
        Dim saved = mVars
        mVars = New Dictionary(Of String, Variable)
        Dim scope = EnterScope()
        Try
            If params IsNot Nothing Then
                For Each p In params
                    Dim n As String = p.Name.ToLowerInvariant()
                    If Not n.StartsWith("@") Then n = "@" & n
                    mVars(n) = New Variable With {.TypeName = p.TypeName, .Value = Normalize(p.Value)}
                Next
            End If
            Dim parser As New TSql160Parser(True)
            Dim errors As IList(Of ParseError) = Nothing
            Dim script = DirectCast(parser.Parse(New IO.StringReader(sql), errors), TSqlScript)
            If errors.Count > 0 Then
                ' Every parse error is reported as number 102 with severity 15, whatever the
                ' problem, while SQL Server gives different error numbers for different syntax
                ' errors.
                Throw New TSqlException(102, errors(0).Message & " (line " & errors(0).Line & ")", 15)
            End If
            ' GO splits the text into separate batches, and each batch runs here. SQL Server
            ' itself does not take GO, which only client tools split on, and would answer it with
            ' a syntax error.
            For Each b In script.Batches
                For Each s In b.Statements
                    Exec(s)
                Next
            Next
            Return True
        Catch ex As ReturnSignal
            Return True
        Catch ex As Exception
            Dim e As TSqlException = ToTSql(ex)
            mLastError = e.Number
            LastErrorMessage = e.Message
            If Debug Then Console.Error.WriteLine("ERROR " & e.Message & " in: " & sql)
            r.WriteError(e.Number, e.State, e.Severity, e.Message)
            Return False
        Finally
            mVars = saved
            ' sp_executesql runs its batch as a procedure does.
            LeaveScope(scope, doneTok = TdsResponse.TokDoneInProc)
        End Try
    End Function

    Public Function ExecuteRpc(name As String, params As List(Of RpcParam), r As TdsResponse) As Boolean
        Dim shortName As String = name.Split("."c).Last().Trim("["c, "]"c).ToLowerInvariant()
        If shortName = "sp_executesql" AndAlso params.Count > 0 Then
            Dim rest = If(params.Count > 2, params.Skip(2).ToList(), New List(Of RpcParam))
            Return ExecuteBatch(CStr(params(0).Value), rest, r, TdsResponse.TokDoneInProc)
        End If
        mResponse = r
        mDoneTok = TdsResponse.TokDoneInProc
        Try
            Dim outputs = CallProcedure(name, params)
            For Each kv In outputs.OrderBy(Function(x) x.Key)
                r.WriteReturnValue(kv.Key, kv.Value.Name, kv.Value.TypeName, kv.Value.Value)
            Next
            Return True
        Catch ex As Exception
            Dim e As TSqlException = ToTSql(ex)
            mLastError = e.Number
            LastErrorMessage = e.Message
            r.WriteError(e.Number, e.State, e.Severity, e.Message)
            Return False
        End Try
    End Function

    Private Shared Function ToTSql(ex As Exception) As TSqlException
        If TypeOf ex Is TSqlException Then Return DirectCast(ex, TSqlException)
        Dim m As String = ex.Message
        If TypeOf ex Is SqliteException Then
            m = m.Replace(vbCrLf, " ").Replace(vbLf, " ")
            Dim i As Integer = m.IndexOf("no such table:", StringComparison.OrdinalIgnoreCase)
            If i >= 0 Then Return New TSqlException(208, "Invalid object name '" & m.Substring(i + 14).Trim().Replace("main.", "") & "'.")
            i = m.IndexOf("no such column:", StringComparison.OrdinalIgnoreCase)
            If i >= 0 Then Return New TSqlException(207, "Invalid column name '" & m.Substring(i + 15).Trim() & "'.")
            ' Every UNIQUE failure is reported as 2627. SQL Server uses 2627 for a PRIMARY KEY or
            ' UNIQUE constraint but 2601 for a duplicate in a unique index.
            If m.Contains("UNIQUE constraint failed") Then Return New TSqlException(2627, "Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key (" & m & ").", 14)
            If m.Contains("NOT NULL constraint failed") Then Return New TSqlException(515, "Cannot insert the value NULL into column; column does not allow nulls (" & m & ").")
            Dim ae = Text.RegularExpressions.Regex.Match(m, "(table|index|view) \[?([^\]\s]+)\]? already exists")
            If ae.Success Then Return New TSqlException(2714, "There is already an object named '" & ae.Groups(2).Value & "' in the database.")
        End If
        If TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException Then
            Return New TSqlException(245, "Conversion failed: " & m)
        End If
        ' Any other failure becomes error 50000, the number SQL Server itself gives only to
        ' RAISERROR with a message text.
        Return New TSqlException(50000, m)
    End Function

    ''' <summary>A value as kept in SQLite: dates as ISO text, bits and integers as Long, decimals as Double.</summary>
    Private Shared Function Normalize(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is DateTime Then Return DateText(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        If TypeOf v Is Single Then Return CDbl(v)
        If TypeOf v Is Guid Then Return v.ToString()
        Return v
    End Function

    ' ---- values the translator asks for ----

    Public Function GlobalVariable(name As String) As Object
        Select Case name.ToUpperInvariant()
            Case "@@IDENTITY" : Return mLastIdentity
            Case "@@ROWCOUNT" : Return mRowCount
            Case "@@ERROR" : Return CLng(mLastError)
            Case "@@TRANCOUNT" : Return CLng(mTranDepth)
            ' Fixed text. SQL Server reports its own build and platform here.
            Case "@@VERSION" : Return "Microsoft SQL Server 2022 (stand-in over SQLite)"
            Case "@@SERVERNAME" : Return "SQLSTANDIN"
            ' Every session reports the same @@SPID, where SQL Server gives each session its own
            ' id.
            Case "@@SPID" : Return 52L
            ' Always -1, whatever was fetched. On SQL Server it reflects the outcome of the
            ' session's last FETCH.
            Case "@@FETCH_STATUS" : Return -1L
            ' Always 7 here, while on SQL Server SET DATEFIRST changes the value.
            Case "@@DATEFIRST" : Return 7L
            Case "@@LANGUAGE" : Return "us_english"
            Case "ERROR_MESSAGE" : Return mErrorMessage
            Case Else : Return DBNull.Value
        End Select
    End Function

    ''' <summary>The temp table that holds a table variable of the running scope; Nothing when there is none.</summary>
    Public Function TableVariable(name As String) As String
        Dim t As String = Nothing
        mTableVars.TryGetValue(name, t)
        Return t
    End Function

    ''' <summary>What a batch or procedure call puts back when it ends.</summary>
    Private Class Scope
        Public TableVars As Dictionary(Of String, String)
        Public NoCount As Boolean
    End Class

    ''' <summary>A batch, procedure call or EXEC of a string starts: it sees no table variable of its caller.</summary>
    Private Function EnterScope() As Scope
        Dim s As New Scope With {.TableVars = mTableVars, .NoCount = mNoCount}
        mTableVars = New Dictionary(Of String, String)
        mDepth += 1
        Return s
    End Function

    ''' <summary>
    ''' Ends a scope as SQL Server does: its table variables go, and a procedure or dynamic SQL
    ''' (not a batch of the client) puts back the SET options it changed.
    ''' </summary>
    Private Sub LeaveScope(s As Scope, restoreOptions As Boolean)
        For Each t In mTableVars.Values
            Try
                Catalogs.Exec(mDb, "DROP TABLE IF EXISTS temp." & Translator.Quote(t))
            Catch
            End Try
        Next
        mDepth -= 1
        mTableVars = s.TableVars
        If restoreOptions Then mNoCount = s.NoCount
    End Sub

    Public Function VariableType(name As String) As String
        Dim v As Variable = Nothing
        If mVars.TryGetValue(name.ToLowerInvariant(), v) Then Return v.TypeName
        Return Nothing
    End Function

    Public Function ColumnDeclType(table As String, column As String) As String
        Dim cols As Dictionary(Of String, String) = Nothing
        If Not mColumnTypes.TryGetValue(table, cols) Then
            cols = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim identity As String = IdentityColumn(table)
            Using cmd As New SqliteCommand("SELECT name, type FROM pragma_table_info(@t)", mDb)
                cmd.Parameters.Add(New SqliteParameter("@t", table))
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        Dim t As String = CStr(rd.GetValue(1))
                        If String.Equals(CStr(rd.GetValue(0)), identity, StringComparison.OrdinalIgnoreCase) Then t = IdentityType(table)
                        cols(CStr(rd.GetValue(0))) = t
                    End While
                End Using
            End Using
            mColumnTypes(table) = cols
        End If
        Dim d As String = Nothing
        If cols.TryGetValue(column, d) Then Return d
        Return Nothing
    End Function

    Private Function IdentityColumn(table As String) As String
        Dim v = Scalar("SELECT col FROM [__identity] WHERE tbl = @t", "@t", table)
        Return If(IsNull(v), Nothing, CStr(v))
    End Function

    Private Function IdentityType(table As String) As String
        Dim v = Scalar("SELECT type FROM [__identity] WHERE tbl = @t", "@t", table)
        Return If(IsNull(v), "int", CStr(v))
    End Function

    ' ---- SQLite helpers ----

    Private Function Scalar(sql As String, ParamArray nameValues As Object()) As Object
        Using cmd As New SqliteCommand(sql, mDb)
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                cmd.Parameters.Add(New SqliteParameter(CStr(nameValues(i)), nameValues(i + 1)))
            Next
            Dim v = cmd.ExecuteScalar()
            Return If(v Is Nothing, DBNull.Value, v)
        End Using
    End Function

    Private Function QueryColumn(sql As String) As List(Of Object)
        Dim l As New List(Of Object)
        Using cmd As New SqliteCommand(sql, mDb)
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    l.Add(rd.GetValue(0))
                End While
            End Using
        End Using
        Return l
    End Function

    Private Shared ReadOnly Debug As Boolean = Environment.GetEnvironmentVariable("SQLSTANDIN_DEBUG") IsNot Nothing

    Private Function Command(sql As String, tr As Translator) As SqliteCommand
        If Debug Then Console.Error.WriteLine("SQLite: " & sql)
        Dim cmd As New SqliteCommand(sql, mDb)
        If tr IsNot Nothing Then
            For Each n In tr.Variables
                Dim v As Variable = Nothing
                If Not mVars.TryGetValue(n, v) Then Throw New TSqlException(137, "Must declare the scalar variable """ & n & """.", 15)
                cmd.Parameters.Add(New SqliteParameter(n, v.Value))
            Next
        End If
        Return cmd
    End Function

    Private Function NonQuery(sql As String, tr As Translator) As Integer
        Using cmd = Command(sql, tr)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Reads a value as SQLite holds it (Long, Double, String, Byte() or DBNull).</summary>
    Private Shared Function RawValue(rd As SqliteDataReader, i As Integer) As Object
        Dim v As Object
        Try
            v = rd.GetValue(i)
        Catch
            Try
                v = rd.GetString(i)
            Catch
                v = DBNull.Value
            End Try
        End Try
        Return Normalize(v)
    End Function

    Private Function Eval(e As ScalarExpression) As Object
        Dim tr As New Translator(e, Me)
        Using cmd = Command("SELECT " & tr.Emit(e), tr)
            Using rd = cmd.ExecuteReader()
                If rd.Read() Then Return RawValue(rd, 0)
            End Using
        End Using
        Return DBNull.Value
    End Function

    Private Function EvalPredicate(p As BooleanExpression) As Boolean
        Dim tr As New Translator(p, Me)
        Using cmd = Command("SELECT CASE WHEN " & tr.Emit(p) & " THEN 1 ELSE 0 END", tr)
            Return CLng(cmd.ExecuteScalar()) = 1
        End Using
    End Function

    ' ---- statements ----

    Private Sub Done(count As Long, Optional hasCount As Boolean = True, Optional curCmd As Integer = 0)
        mRowCount = count
        mResponse.WriteDone(mDoneTok, TdsResponse.DoneMore Or If(hasCount AndAlso Not mNoCount, TdsResponse.DoneCount, 0), count, curCmd)
    End Sub

    Private Sub Exec(s As TSqlStatement)
        ' Only INSERT, UPDATE, DELETE and TRUNCATE have their rows kept for undo. CREATE, ALTER
        ' and DROP of tables and procedures run inside a transaction stay in place after ROLLBACK,
        ' unlike SQL Server, which rolls them back too.
        If TypeOf s Is InsertStatement OrElse TypeOf s Is UpdateStatement OrElse TypeOf s Is DeleteStatement OrElse TypeOf s Is TruncateTableStatement Then KeepUndo(s)
        If TypeOf s Is BeginEndBlockStatement Then
            For Each x In DirectCast(s, BeginEndBlockStatement).StatementList.Statements
                Exec(x)
            Next
        ElseIf TypeOf s Is IfStatement Then
            Dim i = DirectCast(s, IfStatement)
            If EvalPredicate(i.Predicate) Then
                Exec(i.ThenStatement)
            ElseIf i.ElseStatement IsNot Nothing Then
                Exec(i.ElseStatement)
            End If
        ElseIf TypeOf s Is WhileStatement Then
            Dim w = DirectCast(s, WhileStatement)
            Dim guard As Integer = 0
            While EvalPredicate(w.Predicate)
                guard += 1
                ' After ten million passes the loop fails with an error; SQL Server puts no such
                ' limit on WHILE.
                If guard > 10000000 Then Throw New TSqlException(0, "WHILE loop did not end.")
                Try
                    Exec(w.Statement)
                Catch ex As BreakSignal
                    Exit While
                Catch ex As ContinueSignal
                End Try
            End While
        ElseIf TypeOf s Is BreakStatement Then
            Throw New BreakSignal()
        ElseIf TypeOf s Is ContinueStatement Then
            Throw New ContinueSignal()
        ElseIf TypeOf s Is ReturnStatement Then
            ' The value of RETURN n is not evaluated, so the caller gets no return status, unlike
            ' SQL Server, where EXEC @rc = p receives it.
            Throw New ReturnSignal()
        ElseIf TypeOf s Is DeclareTableVariableStatement Then
            Dim body = DirectCast(s, DeclareTableVariableStatement).Body
            Dim n As String = body.VariableName.Value.ToLowerInvariant()
            ' A procedure called from a scope with a table variable of the same name gets a table of its own.
            Dim table As String = If(mDepth <= 1, n, n & "#" & mDepth)
            Catalogs.Exec(mDb, "DROP TABLE IF EXISTS temp.[" & table & "]")
            ' Only each column's name and type are used. Constraints, defaults and IDENTITY
            ' declared in DECLARE @t TABLE are not applied as SQL Server applies them.
            Dim cols = body.Definition.ColumnDefinitions.Select(Function(c) Translator.Quote(c.ColumnIdentifier.Value) & " " & Translator.TypeText(c.DataType).Replace("(max)", "(-1)"))
            Catalogs.Exec(mDb, "CREATE TEMP TABLE [" & table & "] (" & String.Join(", ", cols) & ")")
            mTableVars(n) = table
            mColumnTypes.Clear()
        ElseIf TypeOf s Is ProcedureStatementBody Then
            Dim pb = DirectCast(s, ProcedureStatementBody)
            Dim name As String = pb.ProcedureReference.Name.BaseIdentifier.Value
            Dim text As New StringBuilder()
            For i As Integer = s.FirstTokenIndex To s.LastTokenIndex
                text.Append(s.ScriptTokenStream(i).Text)
            Next
            ' ALTER PROCEDURE on a procedure that does not exist simply stores it here, where SQL
            ' Server raises an error.
            If TypeOf s Is CreateProcedureStatement AndAlso Not TypeOf s Is CreateOrAlterProcedureStatement AndAlso Not IsNull(Scalar("SELECT name FROM [__procs] WHERE name = @n", "@n", name)) Then
                Throw New TSqlException(2714, "There is already an object named '" & name & "' in the database.")
            End If
            Scalar("INSERT OR REPLACE INTO [__procs] (name, sql) VALUES (@n, @s)", "@n", name, "@s", text.ToString())
            Done(0, False)
        ElseIf TypeOf s Is DropProcedureStatement Then
            For Each o In DirectCast(s, DropProcedureStatement).Objects
                ' Dropping a procedure that does not exist passes silently here; SQL Server raises
                ' error 3701 unless IF EXISTS is given.
                Scalar("DELETE FROM [__procs] WHERE name = @n", "@n", o.BaseIdentifier.Value)
            Next
            Done(0, False)
        ElseIf TypeOf s Is DeclareVariableStatement Then
            For Each d In DirectCast(s, DeclareVariableStatement).Declarations
                Dim v As New Variable With {.TypeName = Translator.TypeText(d.DataType)}
                mVars(d.VariableName.Value.ToLowerInvariant()) = v
                If d.Value IsNot Nothing Then v.Value = Coerce(v.TypeName, Eval(d.Value))
            Next
        ElseIf TypeOf s Is SetVariableStatement Then
            Dim sv = DirectCast(s, SetVariableStatement)
            Dim v As Variable = Nothing
            Dim n As String = sv.Variable.Name.ToLowerInvariant()
            If Not mVars.TryGetValue(n, v) Then Throw New TSqlException(137, "Must declare the scalar variable """ & n & """.", 15)
            Dim value As Object = Eval(sv.Expression)
            If sv.AssignmentKind = AssignmentKind.AddEquals Then
                Dim add As New FnAdd()
                value = add.Invoke(New Object() {v.Value, value})
            End If
            v.Value = Coerce(v.TypeName, value)
        ElseIf TypeOf s Is PredicateSetStatement Then
            Dim ps = DirectCast(s, PredicateSetStatement)
            ' Of the ON/OFF options, only NOCOUNT takes effect. SET ROWCOUNT, IDENTITY_INSERT,
            ' isolation levels and USE, in the branch below, change nothing here, while SQL Server
            ' would cap rows, change locking or switch the database.
            If (ps.Options And SetOptions.NoCount) <> 0 Then mNoCount = ps.IsOn
        ElseIf TypeOf s Is SetOnOffStatement OrElse TypeOf s Is SetIdentityInsertStatement OrElse TypeOf s Is SetTransactionIsolationLevelStatement OrElse
               TypeOf s Is SetRowCountStatement OrElse TypeOf s Is UseStatement OrElse TypeOf s Is SetCommandStatement Then
            ' Session options: nothing to do over SQLite.
        ElseIf TypeOf s Is PrintStatement Then
            mResponse.WriteInfo(0, TextOf(Eval(DirectCast(s, PrintStatement).Expression)))
        ElseIf TypeOf s Is RaiseErrorStatement Then
            Dim re = DirectCast(s, RaiseErrorStatement)
            Dim msg As String = TextOf(Eval(re.FirstParameter))
            Dim args = re.OptionalParameters.Select(Function(p) Eval(p)).ToList()
            For Each a In args
                ' A width or flag such as %5d is matched but not applied, since the argument's
                ' text replaces the whole placeholder. SQL Server pads the value to the width.
                Dim m = Text.RegularExpressions.Regex.Match(msg, "%[-+ 0#]*\d*[disuxXo]")
                If Not m.Success Then Exit For
                msg = msg.Substring(0, m.Index) & TextOf(a) & msg.Substring(m.Index + m.Length)
            Next
            Dim sev As Double = 16
            ' The state argument is never evaluated. A severity above 18 is sent as 18, whereas
            ' SQL Server accepts 19 and above only WITH LOG and ends the connection from 20 on.
            ToNumber(Eval(re.SecondParameter), sev)
            If sev <= 10 Then
                mResponse.WriteInfo(50000, msg)
            Else
                Throw New TSqlException(50000, msg, CInt(Math.Min(sev, 18)))
            End If
        ElseIf TypeOf s Is ThrowStatement Then
            Dim t = DirectCast(s, ThrowStatement)
            If t.Message Is Nothing Then Throw New TSqlException(mLastError, mErrorMessage)
            Dim num As Double = 50000
            ToNumber(Eval(t.ErrorNumber), num)
            Throw New TSqlException(CInt(num), TextOf(Eval(t.Message)))
        ElseIf TypeOf s Is TryCatchStatement Then
            Dim tc = DirectCast(s, TryCatchStatement)
            Try
                For Each x In tc.TryStatements.Statements
                    Exec(x)
                Next
            Catch ex As Exception When Not (TypeOf ex Is BreakSignal OrElse TypeOf ex Is ContinueSignal OrElse TypeOf ex Is ReturnSignal)
                Dim e = ToTSql(ex)
                mLastError = e.Number
                mErrorMessage = e.Message
                For Each x In tc.CatchStatements.Statements
                    Exec(x)
                Next
            End Try
        ElseIf TypeOf s Is BeginTransactionStatement Then
            BeginTransaction(mResponse)
        ElseIf TypeOf s Is CommitTransactionStatement Then
            CommitTransaction(mResponse)
        ElseIf TypeOf s Is RollbackTransactionStatement Then
            ' A named ROLLBACK, even to a savepoint, rolls back the whole transaction here, and
            ' SAVE TRANSACTION below does nothing. On SQL Server a rollback to a savepoint undoes
            ' only the work after it and leaves the transaction open. A named ROLLBACK with no
            ' transaction open is skipped without error, where SQL Server raises 3903.
            If DirectCast(s, RollbackTransactionStatement).Name Is Nothing OrElse mTranDepth > 0 Then RollbackTransaction(mResponse)
        ElseIf TypeOf s Is SaveTransactionStatement Then
        ElseIf TypeOf s Is ExecuteStatement Then
            ExecExecute(DirectCast(s, ExecuteStatement))
        ElseIf TypeOf s Is SelectStatement Then
            ExecSelect(DirectCast(s, SelectStatement))
        ElseIf TypeOf s Is InsertStatement AndAlso TypeOf DirectCast(s, InsertStatement).InsertSpecification.InsertSource Is ExecuteInsertSource Then
            InsertExec(DirectCast(s, InsertStatement).InsertSpecification)
        ElseIf TypeOf s Is InsertStatement Then
            Dim ins = DirectCast(s, InsertStatement)
            Dim tr As New Translator(s, Me)
            Dim n As Integer = NonQuery(tr.Insert(ins.InsertSpecification), tr)
            If n > 0 Then
                Dim target = TryCast(ins.InsertSpecification.Target, NamedTableReference)
                If target IsNot Nothing AndAlso IdentityColumn(target.SchemaObject.BaseIdentifier.Value) IsNot Nothing Then mLastIdentity = Scalar("SELECT last_insert_rowid()")
            End If
            Done(n, True, &HC3)
        ElseIf TypeOf s Is UpdateStatement Then
            Dim tr As New Translator(s, Me)
            Done(NonQuery(tr.Update(DirectCast(s, UpdateStatement).UpdateSpecification), tr), True, &HC5)
        ElseIf TypeOf s Is DeleteStatement Then
            Dim tr As New Translator(s, Me)
            Done(NonQuery(tr.Delete(DirectCast(s, DeleteStatement).DeleteSpecification), tr), True, &HC4)
        ElseIf TypeOf s Is TruncateTableStatement Then
            NonQuery("DELETE FROM " & Translator.TableName(DirectCast(s, TruncateTableStatement).TableName), Nothing)
            Done(0, False)
        Else
            Ddl.Execute(Me, s)
            mColumnTypes.Clear()
            Done(0, False)
        End If
        mLastError = 0
    End Sub

    Private Shared Function Coerce(typeName As String, v As Object) As Object
        If IsNull(v) OrElse typeName Is Nothing Then Return v
        Dim c = MapDeclType(typeName)
        If c Is Nothing Then Return v
        Select Case c.SqlType
            Case "nvarchar"
                If TypeOf v Is Byte() Then Return v
                Return ConvertTo(typeName, v, 0)
            Case "datetime", "bit", "tinyint", "smallint", "int", "bigint", "float"
                Return ConvertTo(typeName, v, 0)
            Case "decimal"
                Dim n As Double
                If ToNumber(v, n) Then Return n
        End Select
        Return v
    End Function

    Private Sub ExecExecute(es As ExecuteStatement)
        Dim entity = es.ExecuteSpecification.ExecutableEntity
        If TypeOf entity Is ExecutableStringList Then
            Dim sb As New StringBuilder()
            For Each part In DirectCast(entity, ExecutableStringList).Strings
                Dim v = Eval(part)
                If IsNull(v) Then Return
                sb.Append(TextOf(v))
            Next
            Dim saved = mVars
            Dim r = mResponse
            Dim scope = EnterScope()
            Try
                mVars = New Dictionary(Of String, Variable)
                Dim parser As New TSql160Parser(True)
                Dim errors As IList(Of ParseError) = Nothing
                Dim script = DirectCast(parser.Parse(New IO.StringReader(sb.ToString()), errors), TSqlScript)
                If errors.Count > 0 Then Throw New TSqlException(102, errors(0).Message, 15)
                For Each b In script.Batches
                    For Each st In b.Statements
                        Exec(st)
                    Next
                Next
            Catch ex As ReturnSignal
            Finally
                mVars = saved
                LeaveScope(scope, True)
            End Try
            Return
        End If
        Dim pr = DirectCast(entity, ExecutableProcedureReference)
        Dim name As String = pr.ProcedureReference.ProcedureReference.Name.BaseIdentifier.Value
        Dim args As New List(Of RpcParam)
        For Each p In pr.Parameters
            args.Add(New RpcParam With {.Name = If(p.Variable Is Nothing, "", p.Variable.Name), .Value = Eval(p.ParameterValue), .IsOutput = p.IsOutput})
        Next
        Dim outputs = CallProcedure(name, args)
        ' EXEC p @x = @local OUTPUT: the local variable gets the value back.
        For i As Integer = 0 To pr.Parameters.Count - 1
            Dim p = pr.Parameters(i)
            Dim local = TryCast(p.ParameterValue, VariableReference)
            If p.IsOutput AndAlso local IsNot Nothing AndAlso outputs.ContainsKey(i) AndAlso mVars.ContainsKey(local.Name.ToLowerInvariant()) Then
                Dim v = mVars(local.Name.ToLowerInvariant())
                v.Value = Coerce(v.TypeName, outputs(i).Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs a stored procedure made by CREATE PROCEDURE; args by name or by position. Returns the
    ''' OUTPUT parameters' values by the position of the argument that asked for them.
    ''' </summary>
    Public Function CallProcedure(name As String, args As IList(Of RpcParam)) As Dictionary(Of Integer, RpcParam)
        ' Only the last part of the name is used, so a schema or database prefix is ignored where
        ' SQL Server would resolve it.
        Dim shortName As String = name.Split("."c).Last().Trim("["c, "]"c)
        Dim text = Scalar("SELECT sql FROM [__procs] WHERE name = @n", "@n", shortName)
        If IsNull(text) Then Throw New TSqlException(2812, "Could not find stored procedure '" & shortName & "'.")
        Dim parser As New TSql160Parser(True)
        Dim errors As IList(Of ParseError) = Nothing
        Dim script = DirectCast(parser.Parse(New IO.StringReader(CStr(text)), errors), TSqlScript)
        Dim body = DirectCast(script.Batches(0).Statements(0), ProcedureStatementBody)
        Dim saved = mVars
        Dim scope As New Dictionary(Of String, Variable)
        Dim outputs As New Dictionary(Of Integer, RpcParam)
        Dim outNames As New Dictionary(Of String, Integer)
        Dim outer = EnterScope()
        Try
            mVars = scope
            For i As Integer = 0 To body.Parameters.Count - 1
                Dim pp = body.Parameters(i)
                Dim n As String = pp.VariableName.Value.ToLowerInvariant()
                Dim v As New Variable With {.TypeName = Translator.TypeText(pp.DataType)}
                Dim argIndex As Integer = -1
                ' An argument whose name matches no parameter is ignored here; SQL Server rejects
                ' the call with an error.
                For k As Integer = 0 To args.Count - 1
                    If String.Equals(If(args(k).Name, "").TrimStart("@"c), n.TrimStart("@"c), StringComparison.OrdinalIgnoreCase) Then argIndex = k
                Next
                If argIndex < 0 AndAlso i < args.Count AndAlso String.IsNullOrEmpty(args(i).Name) Then argIndex = i
                If argIndex >= 0 Then
                    v.Value = Coerce(v.TypeName, Normalize(args(argIndex).Value))
                    If args(argIndex).IsOutput Then outNames(n) = argIndex
                ElseIf pp.Value IsNot Nothing Then
                    v.Value = Coerce(v.TypeName, Eval(pp.Value))
                Else
                    Throw New TSqlException(201, "Procedure or function '" & shortName & "' expects parameter '" & pp.VariableName.Value & "', which was not supplied.")
                End If
                scope(n) = v
            Next
            Try
                For Each st In body.StatementList.Statements
                    Exec(st)
                Next
            Catch ex As ReturnSignal
            End Try
            For Each kv In outNames
                outputs(kv.Value) = New RpcParam With {.Name = args(kv.Value).Name, .Value = scope(kv.Key).Value, .TypeName = scope(kv.Key).TypeName, .IsOutput = True}
            Next
        Finally
            mVars = saved
            LeaveScope(outer, True)
        End Try
        Return outputs
    End Function

    ''' <summary>INSERT INTO t EXEC ...: the result rows of the call go into the table.</summary>
    Private Sub InsertExec(spec As InsertSpecification)
        Dim es = DirectCast(spec.InsertSource, ExecuteInsertSource)
        Dim saved = mCapture
        Dim rows As New List(Of Object())
        mCapture = rows
        Try
            Dim entity = es.Execute.ExecutableEntity
            Dim st As New ExecuteStatement With {.ExecuteSpecification = es.Execute}
            ExecExecute(st)
        Finally
            mCapture = saved
        End Try
        Dim tr As New Translator(spec.Target, Me)
        Dim target As String = tr.Emit(spec.Target)
        Dim cols As String = ""
        If spec.Columns.Count > 0 Then cols = " (" & String.Join(", ", spec.Columns.Select(Function(c) Translator.Quote(c.MultiPartIdentifier.Identifiers.Last().Value))) & ")"
        For Each r In rows
            Using cmd As New SqliteCommand("INSERT INTO " & target & cols & " VALUES (" & String.Join(", ", Enumerable.Range(0, r.Length).Select(Function(k) "@v" & k)) & ")", mDb)
                For k As Integer = 0 To r.Length - 1
                    cmd.Parameters.Add(New SqliteParameter("@v" & k, Normalize(r(k))))
                Next
                cmd.ExecuteNonQuery()
            End Using
        Next
        Done(rows.Count, True, &HC3)
    End Sub

    Private Sub ExecSelect(s As SelectStatement)
        Dim qs As QuerySpecification = FirstSpec(s.QueryExpression)
        Dim tr As New Translator(s, Me)
        If qs IsNot Nothing AndAlso qs.SelectElements.Count > 0 AndAlso TypeOf qs.SelectElements(0) Is SelectSetVariable Then
            ' SELECT @a = x, @b = y FROM ...: the last row sets the variables.
            Dim targets = qs.SelectElements.Cast(Of SelectSetVariable)().ToList()
            Dim sql As String = tr.Emit(qs)
            Using cmd = Command(sql, tr)
                Using rd = cmd.ExecuteReader()
                    Dim n As Long = 0
                    While rd.Read()
                        n += 1
                        For i As Integer = 0 To targets.Count - 1
                            Dim v As Variable = Nothing
                            Dim name As String = targets(i).Variable.Name.ToLowerInvariant()
                            If Not mVars.TryGetValue(name, v) Then Throw New TSqlException(137, "Must declare the scalar variable """ & name & """.", 15)
                            v.Value = Coerce(v.TypeName, RawValue(rd, i))
                        Next
                    End While
                    mRowCount = n
                End Using
            End Using
            Return
        End If
        Dim into As String = Nothing
        Dim text As String = tr.SelectText(s, into)
        If into IsNot Nothing Then
            NonQuery(text, tr)
            Done(CLng(Scalar("SELECT count(*) FROM " & Translator.Quote(into))), True, &HC3)
            Return
        End If
        ' Types and names told by the select list, where it has no *.
        Dim hints As List(Of String) = Nothing
        Dim names As List(Of String) = Nothing
        If qs IsNot Nothing AndAlso Not qs.SelectElements.Any(Function(e) TypeOf e Is SelectStarExpression) Then
            hints = New List(Of String)
            names = New List(Of String)
            For Each e In qs.SelectElements
                Dim se = TryCast(e, SelectScalarExpression)
                hints.Add(If(se Is Nothing, Nothing, tr.TypeOfExpression(se.Expression)))
                names.Add(If(se IsNot Nothing AndAlso se.ColumnName Is Nothing AndAlso Not TypeOf se.Expression Is ColumnReferenceExpression, "", Nothing))
            Next
            ' A union's column is bigint where any of its parts is, as on SQL Server.
            For Each other In Specs(s.QueryExpression).Skip(1)
                For i As Integer = 0 To Math.Min(hints.Count, other.SelectElements.Count) - 1
                    Dim se = TryCast(other.SelectElements(i), SelectScalarExpression)
                    If se IsNot Nothing AndAlso hints(i) = "int" AndAlso tr.TypeOfExpression(se.Expression) = "bigint" Then hints(i) = "bigint"
                Next
            Next
        End If
        Dim rows As New List(Of Object())
        Dim cols As New List(Of ResultColumn)
        Using cmd = Command(text, tr)
            Using rd = cmd.ExecuteReader()
                Dim decls As New List(Of String)
                For i As Integer = 0 To rd.FieldCount - 1
                    Dim decl As String = Nothing
                    Try
                        decl = rd.GetDataTypeName(i)
                    Catch
                    End Try
                    decls.Add(decl)
                Next
                If decls.Any(Function(d) d = "INTEGER") Then
                    ' An IDENTITY column is INTEGER in SQLite; its T-SQL type is kept in __identity.
                    Try
                        Dim schema = rd.GetSchemaTable()
                        For i As Integer = 0 To decls.Count - 1
                            If decls(i) = "INTEGER" AndAlso Not IsNull(schema.Rows(i)("BaseTableName")) Then decls(i) = IdentityType(CStr(schema.Rows(i)("BaseTableName")))
                        Next
                    Catch
                    End Try
                End If
                While rd.Read()
                    Dim row(rd.FieldCount - 1) As Object
                    For i As Integer = 0 To rd.FieldCount - 1
                        row(i) = RawValue(rd, i)
                    Next
                    rows.Add(row)
                End While
                For i As Integer = 0 To rd.FieldCount - 1
                    Dim hint As String = If(hints IsNot Nothing AndAlso i < hints.Count, hints(i), Nothing)
                    Dim c As ResultColumn = If(hint IsNot Nothing, MapDeclType(hint), Nothing)
                    If c Is Nothing AndAlso decls(i) IsNot Nothing Then c = MapDeclType(decls(i))
                    If c Is Nothing Then c = InferType(rows, i)
                    c.Name = rd.GetName(i)
                    If names IsNot Nothing AndAlso i < names.Count AndAlso names(i) IsNot Nothing Then c.Name = names(i)
                    FitColumn(c, rows, i)
                    cols.Add(c)
                Next
            End Using
        End Using
        If mCapture IsNot Nothing Then
            mCapture.AddRange(rows)
            mRowCount = rows.Count
            Return
        End If
        mResponse.WriteColMetadata(cols)
        For Each row In rows
            mResponse.WriteRow(cols, row)
        Next
        Done(rows.Count, True, &HC1)
    End Sub

    ''' <summary>The query specifications of a query: its branches, through UNIONs and parentheses.</summary>
    Friend Shared Function Specs(q As QueryExpression) As IEnumerable(Of QuerySpecification)
        If TypeOf q Is BinaryQueryExpression Then Return Specs(DirectCast(q, BinaryQueryExpression).FirstQueryExpression).Concat(Specs(DirectCast(q, BinaryQueryExpression).SecondQueryExpression))
        If TypeOf q Is QueryParenthesisExpression Then Return Specs(DirectCast(q, QueryParenthesisExpression).QueryExpression)
        Return If(TypeOf q Is QuerySpecification, {DirectCast(q, QuerySpecification)}, {})
    End Function

    Private Shared Function FirstSpec(q As QueryExpression) As QuerySpecification
        If TypeOf q Is QuerySpecification Then Return DirectCast(q, QuerySpecification)
        If TypeOf q Is BinaryQueryExpression Then Return FirstSpec(DirectCast(q, BinaryQueryExpression).FirstQueryExpression)
        If TypeOf q Is QueryParenthesisExpression Then Return FirstSpec(DirectCast(q, QueryParenthesisExpression).QueryExpression)
        Return Nothing
    End Function

    ' ---- result column types ----

    ''' <summary>The SQL Server type a declared (T-SQL) column type comes back as; Nothing when unknown.</summary>
    Public Shared Function MapDeclType(decl As String) As ResultColumn
        If String.IsNullOrEmpty(decl) Then Return Nothing
        Dim t As String = decl.ToLowerInvariant().Trim()
        Dim baseType As String = t
        Dim args As String() = {}
        Dim p As Integer = t.IndexOf("("c)
        If p >= 0 Then
            baseType = t.Substring(0, p).Trim()
            args = t.Substring(p + 1).TrimEnd(")"c, " "c).Split(","c).Select(Function(a) a.Trim()).ToArray()
        End If
        Dim c As New ResultColumn()
        Select Case baseType
            Case "int", "integer", "int identity" : c.SqlType = "int"
            Case "bigint" : c.SqlType = "bigint"
            Case "smallint" : c.SqlType = "smallint"
            Case "tinyint" : c.SqlType = "tinyint"
            Case "bit", "boolean" : c.SqlType = "bit"
            Case "decimal", "numeric"
                c.SqlType = "decimal"
                ' Precision is always 38, whatever the declaration says; SQL Server sends the
                ' declared precision.
                c.Precision = 38
                c.Scale = If(args.Length > 1, CInt(Val(args(1))), 0)
            ' money and smallmoney are sent as decimal with scale 4, not as the money types SQL
            ' Server uses.
            Case "money" : c.SqlType = "decimal" : c.Scale = 4
            Case "smallmoney" : c.SqlType = "decimal" : c.Scale = 4
            Case "float", "real", "double" : c.SqlType = "float"
            ' date, smalldatetime, datetime2 and datetimeoffset are all sent as datetime rather
            ' than as their own SQL Server types.
            Case "datetime", "smalldatetime", "date", "datetime2", "datetimeoffset" : c.SqlType = "datetime"
            ' time, uniqueidentifier and xml are sent as nvarchar text rather than as their own
            ' SQL Server types.
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "xml", "uniqueidentifier", "sysname", "time"
                c.SqlType = "nvarchar"
            Case "binary", "varbinary", "image", "timestamp", "rowversion", "blob" : c.SqlType = "varbinary"
            Case Else : Return Nothing
        End Select
        Return c
    End Function

    ''' <summary>The type of an expression column from its values.</summary>
    Private Shared Function InferType(rows As List(Of Object()), i As Integer) As ResultColumn
        Dim hasInt, hasReal, hasText, hasBlob As Boolean
        For Each r In rows
            Dim v = r(i)
            If TypeOf v Is Long Then
                hasInt = True
            ElseIf TypeOf v Is Double Then
                hasReal = True
            ElseIf TypeOf v Is String Then
                hasText = True
            ElseIf TypeOf v Is Byte() Then
                hasBlob = True
            End If
        Next
        Dim c As New ResultColumn()
        If hasText Then
            c.SqlType = "nvarchar"
        ElseIf hasBlob Then
            c.SqlType = "varbinary"
        ElseIf hasReal Then
            c.SqlType = "float"
        ElseIf hasInt Then
            c.SqlType = "int"
        Else
            c.SqlType = "int"
        End If
        Return c
    End Function

    ''' <summary>Turns each value of column i into the column's .NET type; widens the type where a value does not fit.</summary>
    Private Shared Sub FitColumn(c As ResultColumn, rows As List(Of Object()), i As Integer)
        For pass As Integer = 1 To 3
            Dim ok As Boolean = True
            Dim converted As New List(Of Object)
            For Each r In rows
                Dim v = r(i)
                Dim o As Object = Nothing
                If Not ConvertOut(c, v, o) Then
                    ok = False
                    Exit For
                End If
                converted.Add(o)
            Next
            If ok Then
                For k As Integer = 0 To rows.Count - 1
                    rows(k)(i) = converted(k)
                Next
                Return
            End If
            ' Widen: int to bigint, numbers to float, else text.
            If c.SqlType = "int" Then
                c.SqlType = "bigint"
            ElseIf c.SqlType = "bigint" OrElse c.SqlType = "smallint" OrElse c.SqlType = "tinyint" OrElse c.SqlType = "bit" Then
                c.SqlType = "float"
            Else
                c.SqlType = "nvarchar"
            End If
        Next
        c.SqlType = "nvarchar"
        For Each r In rows
            If Not IsNull(r(i)) Then r(i) = TextOf(r(i))
        Next
        c.IsMax = rows.Any(Function(r) Not IsNull(r(i)) AndAlso CStr(r(i)).Length > 4000)
    End Sub

    Public Shared Function OutputValue(c As ResultColumn, v As Object) As Object
        Dim o As Object = Nothing
        If ConvertOut(c, v, o) Then Return o
        Return DBNull.Value
    End Function

    Private Shared Function ConvertOut(c As ResultColumn, v As Object, ByRef o As Object) As Boolean
        If IsNull(v) Then o = DBNull.Value : Return True
        Dim n As Double
        Select Case c.SqlType
            Case "int", "bigint", "smallint", "tinyint"
                If TypeOf v Is String AndAlso CStr(v).Trim() = "" Then Return False
                If Not ToNumber(v, n) OrElse n <> Math.Floor(n) Then Return False
                Dim lim As Double = If(c.SqlType = "bigint", 9.2E+18, If(c.SqlType = "int", 2147483647, If(c.SqlType = "smallint", 32767, 255)))
                If Math.Abs(n) > lim OrElse (c.SqlType = "tinyint" AndAlso n < 0) Then Return False
                o = If(TypeOf v Is Long, CLng(v), CLng(n))
                Return True
            Case "bit"
                If TypeOf v Is String AndAlso String.Equals(CStr(v), "true", StringComparison.OrdinalIgnoreCase) Then o = True : Return True
                If TypeOf v Is String AndAlso String.Equals(CStr(v), "false", StringComparison.OrdinalIgnoreCase) Then o = False : Return True
                If Not ToNumber(v, n) Then Return False
                o = n <> 0
                Return True
            Case "float"
                If Not ToNumber(v, n) Then Return False
                o = n
                Return True
            Case "decimal"
                If TypeOf v Is Long Then o = CDec(CLng(v)) : Return True
                If Not ToNumber(v, n) Then Return False
                ' A value larger in size than 7.9E+27 fails here and widens the column, though a
                ' SQL Server decimal of precision 38 holds values up to 10^38.
                If Math.Abs(n) > 7.9E+27 Then Return False
                o = CDec(n)
                Return True
            Case "datetime"
                Dim d As DateTime
                If TypeOf v Is DateTime Then o = v : Return True
                If TypeOf v Is String AndAlso ToDate(v, d) Then o = d : Return True
                Return False
            Case "varbinary"
                If TypeOf v Is Byte() Then
                    o = v
                    If CType(v, Byte()).Length > 8000 Then c.IsMax = True
                    Return True
                End If
                Return False
            Case Else
                If TypeOf v Is Byte() Then Return False
                Dim s As String = If(TypeOf v Is String, CStr(v), TextOf(v))
                If s.Length > 4000 Then c.IsMax = True
                o = s
                Return True
        End Select
    End Function

    ' ---- transactions ----
    ' A transaction holds no SQLite lock between its statements, so that another session's write to
    ' rows it does not touch goes through and commits at once, as on SQL Server. Each statement of
    ' the transaction commits in SQLite by itself; the rows it changes are kept first, by temp
    ' triggers, in undo tables of the session (its attached database __undo), and a ROLLBACK puts
    ' them back.

    Private ReadOnly mUndo As New List(Of String)

    Private Class TableNames : Inherits TSqlFragmentVisitor
        Public ReadOnly Names As New List(Of String)
        Public Overrides Sub Visit(node As SchemaObjectName)
            Names.Add(node.BaseIdentifier.Value)
        End Sub
    End Class

    ''' <summary>In a transaction, keeps the rows of the tables a statement names before it changes them.</summary>
    Private Sub KeepUndo(s As TSqlStatement)
        ' Each statement is visible to other sessions before COMMIT, so they read the
        ' transaction's uncommitted changes, which SQL Server under READ COMMITTED does not allow.
        If mTranDepth = 0 Then Return
        Dim v As New TableNames()
        s.Accept(v)
        For Each n In v.Names
            ' Tables whose names start with two underscores are skipped, so a user table named
            ' that way is not restored by ROLLBACK.
            Dim t = Scalar("SELECT name FROM main.sqlite_schema WHERE type = 'table' AND name = @t COLLATE NOCASE AND name NOT LIKE '\_\_%' ESCAPE '\'", "@t", n)
            If IsNull(t) OrElse mUndo.Contains(CStr(t)) Then Continue For
            If IsNull(Scalar("SELECT name FROM pragma_database_list WHERE name = '__undo'")) Then Catalogs.Exec(mDb, "ATTACH DATABASE ':memory:' AS [__undo]")
            Dim table As String = "main." & Translator.Quote(CStr(t)), undo As String = Translator.Quote("__undo_" & CStr(t))
            Dim old As String = " SELECT 1, old.rowid, " & String.Join(", ", Columns(CStr(t)).Select(Function(c) "old." & c)) & "; END"
            Catalogs.Exec(mDb, "CREATE TABLE [__undo]." & undo & " AS SELECT 0 AS [__old], rowid AS [__rid], * FROM " & table & " WHERE 0")
            Catalogs.Exec(mDb, "CREATE TEMP TRIGGER " & Translator.Quote("__undo_i_" & CStr(t)) & " AFTER INSERT ON " & table & " BEGIN INSERT INTO " & undo & " ([__old], [__rid]) VALUES (0, new.rowid); END")
            Catalogs.Exec(mDb, "CREATE TEMP TRIGGER " & Translator.Quote("__undo_u_" & CStr(t)) & " BEFORE UPDATE ON " & table & " BEGIN INSERT INTO " & undo & old)
            Catalogs.Exec(mDb, "CREATE TEMP TRIGGER " & Translator.Quote("__undo_d_" & CStr(t)) & " BEFORE DELETE ON " & table & " BEGIN INSERT INTO " & undo & old)
            mUndo.Add(CStr(t))
        Next
    End Sub

    Private Function Columns(table As String) As List(Of String)
        Dim cols = New List(Of String)
        Using cmd As New SqliteCommand("SELECT name FROM pragma_table_info(@t)", mDb)
            cmd.Parameters.Add(New SqliteParameter("@t", table))
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    cols.Add(Translator.Quote(CStr(rd.GetValue(0))))
                End While
            End Using
        End Using
        Return cols
    End Function

    ''' <summary>Ends the transaction's undo; on a rollback each row it changed goes back as it was before the transaction first changed it.</summary>
    Private Sub EndUndo(rollback As Boolean)
        For Each t In mUndo
            For Each k In {"i", "u", "d"}
                Catalogs.Exec(mDb, "DROP TRIGGER IF EXISTS temp." & Translator.Quote("__undo_" & k & "_" & t))
            Next
        Next
        Try
            If rollback AndAlso mUndo.Count > 0 Then
                Catalogs.Exec(mDb, "BEGIN IMMEDIATE")
                Try
                    For Each t In mUndo
                        Dim table As String = "main." & Translator.Quote(t), undo As String = "[__undo]." & Translator.Quote("__undo_" & t)
                        Dim cols As String = String.Join(", ", Columns(t))
                        ' A table dropped in the transaction stays dropped.
                        If cols = "" Then Continue For
                        Catalogs.Exec(mDb, "DELETE FROM " & table & " WHERE rowid IN (SELECT [__rid] FROM " & undo & ")")
                        Catalogs.Exec(mDb, "INSERT INTO " & table & " (rowid, " & cols & ") SELECT [__rid], " & cols & " FROM " & undo &
                                      " WHERE [__old] = 1 AND rowid IN (SELECT min(rowid) FROM " & undo & " GROUP BY [__rid])")
                    Next
                    Catalogs.Exec(mDb, "COMMIT")
                Catch
                    Catalogs.Exec(mDb, "ROLLBACK")
                    Throw
                End Try
            End If
        Finally
            For Each t In mUndo
                Catalogs.Exec(mDb, "DROP TABLE IF EXISTS [__undo]." & Translator.Quote("__undo_" & t))
            Next
            mUndo.Clear()
        End Try
    End Sub

    Public Sub BeginTransaction(r As TdsResponse)
        If mTranDepth = 0 Then
            mTranId += 1
            r.WriteEnvTransaction(8, mTranId)
        End If
        mTranDepth += 1
    End Sub

    Public Sub CommitTransaction(r As TdsResponse)
        If mTranDepth = 0 Then Throw New TSqlException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        mTranDepth -= 1
        If mTranDepth = 0 Then
            EndUndo(False)
            r.WriteEnvTransaction(9, mTranId)
        End If
    End Sub

    Public Sub RollbackTransaction(r As TdsResponse)
        If mTranDepth = 0 Then Throw New TSqlException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        mTranDepth = 0
        EndUndo(True)
        r.WriteEnvTransaction(10, mTranId)
    End Sub

    ' ---- for Ddl ----

    Friend ReadOnly Property Connection As SqliteConnection
        Get
            Return mDb
        End Get
    End Property

    Friend ReadOnly Property InTransaction As Boolean
        Get
            Return mTranDepth > 0
        End Get
    End Property

    Friend Function EvalFor(e As ScalarExpression) As Object
        Return Eval(e)
    End Function

    Friend Function RunSql(sql As String, tr As Translator) As Integer
        Return NonQuery(sql, tr)
    End Function

End Class
