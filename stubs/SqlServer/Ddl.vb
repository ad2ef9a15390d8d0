' Stand-in for SQL Server: CREATE/ALTER/DROP of tables, indexes and views, written for SQLite,
' and BACKUP/RESTORE DATABASE of a catalog's file.
' IDENTITY columns become INTEGER PRIMARY KEY AUTOINCREMENT (their T-SQL type kept in
' __identity), text columns compare case-insensitively (collation TSQL_CI), and the ALTER TABLE
' forms SQLite lacks (ALTER COLUMN, DROP COLUMN, ADD DEFAULT) rebuild the table.
Imports System.Text
Imports Microsoft.SqlServer.TransactSql.ScriptDom
Imports Mono.Data.Sqlite

Module Ddl

    Private Class ColInfo
        Public Name As String
        Public Type As String
        Public NotNull As Boolean
        Public DefaultSql As String
        Public Pk As Integer
    End Class

    ''' <summary>A T-SQL type as SQLite takes it in a column definition: (max) becomes (-1).</summary>
    Private Function DeclType(dt As DataTypeReference) As String
        Return Translator.TypeText(dt).Replace("(max)", "(-1)")
    End Function

    Private Function IsText(type As String) As Boolean
        Dim t As String = type.ToLowerInvariant()
        Return t.Contains("char") OrElse t.Contains("text") OrElse t = "sysname" OrElse t = "xml" OrElse t = "uniqueidentifier"
    End Function

    Private Function ColumnNames(cols As IEnumerable(Of ColumnWithSortOrder)) As String
        Return String.Join(", ", cols.Select(Function(c) Translator.Quote(c.Column.MultiPartIdentifier.Identifiers.Last().Value) & If(c.SortOrder = SortOrder.Descending, " DESC", "")))
    End Function

    Private Function Plain(cols As IEnumerable(Of ColumnWithSortOrder)) As List(Of String)
        Return cols.Select(Function(c) c.Column.MultiPartIdentifier.Identifiers.Last().Value).ToList()
    End Function

    Public Sub Execute(s As Session, st As TSqlStatement)
        If TypeOf st Is CreateTableStatement Then
            CreateTable(s, DirectCast(st, CreateTableStatement))
        ElseIf TypeOf st Is AlterTableAddTableElementStatement Then
            AddElements(s, DirectCast(st, AlterTableAddTableElementStatement))
        ElseIf TypeOf st Is AlterTableAlterColumnStatement Then
            Dim a = DirectCast(st, AlterTableAlterColumnStatement)
            ' Only the new type is applied here. A NULL or NOT NULL given in ALTER COLUMN is not
            ' read, so the column keeps its old nullability, unlike SQL Server, which applies it.
            If a.DataType IsNot Nothing Then
                Dim col As String = a.ColumnIdentifier.Value
                Dim newType As String = DeclType(a.DataType)
                Rebuild(s, a.SchemaObjectName.BaseIdentifier.Value, Sub(cols)
                                                                         Dim c = cols.FirstOrDefault(Function(x) String.Equals(x.Name, col, StringComparison.OrdinalIgnoreCase))
                                                                         If c Is Nothing Then Throw New TSqlException(4924, "ALTER TABLE ALTER COLUMN failed because column '" & col & "' does not exist.")
                                                                         c.Type = newType
                                                                     End Sub)
            End If
        ElseIf TypeOf st Is AlterTableDropTableElementStatement Then
            Dim a = DirectCast(st, AlterTableDropTableElementStatement)
            Dim table As String = a.SchemaObjectName.BaseIdentifier.Value
            For Each el In a.AlterTableDropTableElements
                If el.TableElementType = TableElementType.Column Then
                    Dim col As String = el.Name.Value
                    Rebuild(s, table, Sub(cols)
                                          Dim n As Integer = cols.RemoveAll(Function(x) String.Equals(x.Name, col, StringComparison.OrdinalIgnoreCase))
                                          If n = 0 Then Throw New TSqlException(4924, "ALTER TABLE DROP COLUMN failed because column '" & col & "' does not exist in table '" & table & "'.")
                                      End Sub)
                End If
                ' Dropped constraints: SQLite keeps no named defaults or keys to drop.
            Next
        ElseIf TypeOf st Is AlterTableConstraintModificationStatement OrElse TypeOf st Is AlterTableSetStatement OrElse TypeOf st Is AlterTableTriggerModificationStatement Then
            ' NOCHECK/CHECK CONSTRAINT, SET (...), ENABLE TRIGGER: nothing to do over SQLite.
        ElseIf TypeOf st Is DropTableStatement Then
            Dim d = DirectCast(st, DropTableStatement)
            For Each o In d.Objects
                s.RunSql("DROP TABLE " & If(d.IsIfExists, "IF EXISTS ", "") & Translator.Quote(o.BaseIdentifier.Value), Nothing)
                If Not o.BaseIdentifier.Value.StartsWith("#") Then Run(s, "DELETE FROM [__identity] WHERE tbl = @t", "@t", o.BaseIdentifier.Value)
            Next
        ElseIf TypeOf st Is CreateIndexStatement Then
            Dim ci = DirectCast(st, CreateIndexStatement)
            ' Only uniqueness, the index name, the table and the key columns are carried over.
            ' CLUSTERED, INCLUDE columns and a filter WHERE clause are dropped, unlike SQL Server,
            ' which keeps them.
            s.RunSql("CREATE " & If(ci.Unique, "UNIQUE ", "") & "INDEX " & Translator.Quote(ci.Name.Value) & " ON " &
                     Translator.Quote(ci.OnName.BaseIdentifier.Value) & " (" & ColumnNames(ci.Columns) & ")", Nothing)
        ElseIf TypeOf st Is DropIndexStatement Then
            For Each c In DirectCast(st, DropIndexStatement).DropIndexClauses
                Dim dc = TryCast(c, DropIndexClause)
                If dc IsNot Nothing Then s.RunSql("DROP INDEX " & If(DirectCast(st, DropIndexStatement).IsIfExists, "IF EXISTS ", "") & Translator.Quote(dc.Index.Value), Nothing)
            Next
        ElseIf TypeOf st Is ViewStatementBody Then
            Dim v = DirectCast(st, ViewStatementBody)
            Dim name As String = Translator.Quote(v.SchemaObjectName.BaseIdentifier.Value)
            If Not TypeOf st Is CreateViewStatement OrElse TypeOf st Is CreateOrAlterViewStatement Then s.RunSql("DROP VIEW IF EXISTS " & name, Nothing)
            Dim tr As New Translator(v.SelectStatement, s)
            Dim into As String = Nothing
            Dim body As String = tr.SelectText(v.SelectStatement, into)
            Dim cols As String = ""
            If v.Columns IsNot Nothing AndAlso v.Columns.Count > 0 Then cols = " (" & String.Join(", ", v.Columns.Select(Function(c) Translator.Quote(c.Value))) & ")"
            s.RunSql("CREATE VIEW " & name & cols & " AS " & body, Nothing)
        ElseIf TypeOf st Is DropViewStatement Then
            Dim d = DirectCast(st, DropViewStatement)
            For Each o In d.Objects
                s.RunSql("DROP VIEW " & If(d.IsIfExists, "IF EXISTS ", "") & Translator.Quote(o.BaseIdentifier.Value), Nothing)
            Next
        ElseIf TypeOf st Is CreateStatisticsStatement OrElse TypeOf st Is UpdateStatisticsStatement OrElse TypeOf st Is DbccStatement OrElse
               TypeOf st Is CheckpointStatement OrElse TypeOf st Is SetVariableStatement Then
            ' Maintenance statements: nothing to do over SQLite.
        ElseIf TypeOf st Is BackupDatabaseStatement Then
            Dim b = DirectCast(st, BackupDatabaseStatement)
            BackupOrRestore(s, b.DatabaseName, b.Devices, False)
        ElseIf TypeOf st Is RestoreStatement AndAlso DirectCast(st, RestoreStatement).Kind = RestoreStatementKind.Database Then
            Dim r = DirectCast(st, RestoreStatement)
            BackupOrRestore(s, r.DatabaseName, r.Devices, True)
        Else
            Throw New TSqlException(50000, "This statement is not supported by the SQL Server stand-in: " & st.GetType().Name.Replace("Statement", ""))
        End If
    End Sub

    ''' <summary>
    ''' BACKUP DATABASE .. TO DISK writes the catalog's file there (a full backup, the file made
    ''' anew); RESTORE DATABASE .. FROM DISK brings back every table, index and view of the
    ''' catalog as the backup holds them. A path without a folder is in the data folder.
    ''' </summary>
    Private Sub BackupOrRestore(s As Session, db As IdentifierOrValueExpression, devices As IList(Of DeviceInfo), restore As Boolean)
        If s.InTransaction Then Throw New TSqlException(3021, "Cannot perform a backup or restore operation within a transaction.")
        Dim name As String = If(db.ValueExpression IsNot Nothing, TextOf(s.EvalFor(db.ValueExpression)), db.Value)
        ' Only the first DISK device is used, while SQL Server stripes a backup across every
        ' device that is listed.
        Dim device = devices.FirstOrDefault(Function(d) d.PhysicalDevice IsNot Nothing)
        If device Is Nothing Then Throw New TSqlException(50000, "This statement is not supported by the SQL Server stand-in: a backup device other than DISK")
        Dim path As String = IO.Path.Combine(Program.DataFolder, TextOf(s.EvalFor(device.PhysicalDevice)))
        If Not restore AndAlso Not IO.File.Exists(Catalogs.CatalogPath(name)) Then Throw New TSqlException(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        If restore AndAlso Not IO.File.Exists(path) Then Throw New TSqlException(3201, "Cannot open backup device '" & path & "'. Operating system error 2(The system cannot find the file specified.).")
        Dim own As Boolean = String.Equals(name, s.Catalog, StringComparison.OrdinalIgnoreCase)
        Dim cn As SqliteConnection = If(own, s.Connection, Catalogs.Open(name))
        Try
            If Not restore Then
                ' The backup file is always replaced, as WITH INIT would do. SQL Server without
                ' INIT appends a new backup set to the file instead. No WITH option of BACKUP is
                ' read.
                If IO.File.Exists(path) Then IO.File.Delete(path)
                Run(cn, "VACUUM main INTO @p", "@p", path)
                Return
            End If
            ' RESTORE rewrites the contents of the catalog's open file in place. WITH options such
            ' as MOVE, REPLACE or NORECOVERY are not read, unlike SQL Server, which acts on them.
            Run(cn, "ATTACH DATABASE @p AS bak", "@p", path)
            Try
                Run(cn, "BEGIN IMMEDIATE")
                Try
                    For Each o In Rows(cn, "SELECT type, name FROM main.sqlite_schema WHERE type IN ('view', 'table') AND name NOT LIKE 'sqlite%' ORDER BY type DESC")
                        Run(cn, "DROP " & CStr(o(0)).ToUpperInvariant() & " main." & Translator.Quote(CStr(o(1))))
                    Next
                    Dim tables = Rows(cn, "SELECT name, sql FROM bak.sqlite_schema WHERE type = 'table' AND name NOT LIKE 'sqlite%'")
                    For Each t In tables
                        Run(cn, CStr(t(1)))
                        Run(cn, "INSERT INTO main." & Translator.Quote(CStr(t(0))) & " SELECT * FROM bak." & Translator.Quote(CStr(t(0))))
                    Next
                    If Rows(cn, "SELECT name FROM main.sqlite_schema WHERE name = 'sqlite_sequence'").Count > 0 Then
                        Run(cn, "DELETE FROM main.sqlite_sequence")
                        If Rows(cn, "SELECT name FROM bak.sqlite_schema WHERE name = 'sqlite_sequence'").Count > 0 Then Run(cn, "INSERT INTO main.sqlite_sequence SELECT * FROM bak.sqlite_sequence")
                    End If
                    For Each o In Rows(cn, "SELECT sql FROM bak.sqlite_schema WHERE type IN ('index', 'view') AND sql IS NOT NULL ORDER BY type")
                        Run(cn, CStr(o(0)))
                    Next
                    Run(cn, "COMMIT")
                Catch
                    Run(cn, "ROLLBACK")
                    Throw
                End Try
            Finally
                Run(cn, "DETACH DATABASE bak")
            End Try
        Finally
            If Not own Then cn.Close()
        End Try
    End Sub

    Private Function Rows(cn As SqliteConnection, sql As String) As List(Of Object())
        Dim l As New List(Of Object())
        Using cmd As New SqliteCommand(sql, cn)
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim r(rd.FieldCount - 1) As Object
                    rd.GetValues(r)
                    l.Add(r)
                End While
            End Using
        End Using
        Return l
    End Function

    Private Sub Run(s As Session, sql As String, ParamArray nameValues As Object())
        Run(s.Connection, sql, nameValues)
    End Sub

    Private Sub Run(cn As SqliteConnection, sql As String, ParamArray nameValues As Object())
        Using cmd As New SqliteCommand(sql, cn)
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                cmd.Parameters.Add(New SqliteParameter(CStr(nameValues(i)), nameValues(i + 1)))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A column definition for SQLite; defaults that are not constant are worked out now when constantOnly.</summary>
    Private Function ColumnSql(s As Session, cd As ColumnDefinition, constantOnly As Boolean, hasRows As Boolean) As String
        ' A computed column has no data type, and its expression is never read. It therefore
        ' becomes a plain nvarchar column that SQLite does not compute, unlike SQL Server.
        Dim type As String = If(cd.DataType Is Nothing, "nvarchar", DeclType(cd.DataType))
        Dim sb As New StringBuilder(Translator.Quote(cd.ColumnIdentifier.Value) & " " & type)
        Dim notNull As Boolean = cd.Constraints.OfType(Of NullableConstraintDefinition)().Any(Function(n) Not n.Nullable)
        Dim def As String = Nothing
        If cd.DefaultConstraint IsNot Nothing Then
            Dim tr As New Translator(cd.DefaultConstraint.Expression, s)
            If constantOnly Then
                def = Translator.Literal(s.EvalFor(cd.DefaultConstraint.Expression))
            Else
                def = "(" & tr.Emit(cd.DefaultConstraint.Expression) & ")"
            End If
        End If
        def = DateDefault(type, def)
        ' NOT NULL is left out whenever a column is added without a default, so such a column is
        ' added as nullable, even to an empty table. SQL Server keeps the NOT NULL and refuses the
        ' ALTER only when the table has rows.
        If notNull AndAlso (def IsNot Nothing OrElse Not constantOnly OrElse Not hasRows) AndAlso Not (constantOnly AndAlso def Is Nothing) Then sb.Append(" NOT NULL")
        If def IsNot Nothing Then sb.Append(" DEFAULT ").Append(def)
        If IsText(type) Then sb.Append(" COLLATE TSQL_CI")
        Return sb.ToString()
    End Function

    ''' <summary>A number as the default of a date column is that many days after 1900-01-01, as SQL Server converts it.</summary>
    Private Function DateDefault(type As String, def As String) As String
        Dim n As Double
        If def IsNot Nothing AndAlso type.ToLowerInvariant().Contains("date") AndAlso
           Double.TryParse(def.Trim("("c, ")"c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, n) Then
            Return Translator.Literal(New DateTime(1900, 1, 1).AddDays(n))
        End If
        Return def
    End Function

    Private Function Unwrap(e As ScalarExpression) As ScalarExpression
        While TypeOf e Is ParenthesisExpression
            e = DirectCast(e, ParenthesisExpression).Expression
        End While
        Return e
    End Function

    Private Sub CreateTable(s As Session, ct As CreateTableStatement)
        Dim name As String = ct.SchemaObjectName.BaseIdentifier.Value
        Dim isTemp As Boolean = name.StartsWith("#")
        Dim defs As New List(Of String)
        Dim identityCol As String = Nothing
        Dim identityType As String = Nothing
        Dim seed As Long = 1
        Dim pkCols As List(Of String) = Nothing
        ' Only primary key and unique constraints are read in this method. FOREIGN KEY and CHECK
        ' constraints are dropped, so they are never enforced as SQL Server would enforce them.
        For Each tc In ct.Definition.TableConstraints.OfType(Of UniqueConstraintDefinition)()
            If tc.IsPrimaryKey Then pkCols = Plain(tc.Columns)
        Next
        For Each cd In ct.Definition.ColumnDefinitions
            If cd.IdentityOptions IsNot Nothing Then
                identityCol = cd.ColumnIdentifier.Value
                identityType = If(cd.DataType Is Nothing, "int", Translator.TypeText(cd.DataType))
                ' Only the seed is read. An IDENTITY increment other than 1 is not kept, because
                ' AUTOINCREMENT always steps by one.
                If cd.IdentityOptions.IdentitySeed IsNot Nothing Then
                    Dim n As Double
                    If ToNumber(s.EvalFor(cd.IdentityOptions.IdentitySeed), n) Then seed = CLng(n)
                End If
                ' The identity column becomes the table's rowid key, so its values stay unique
                ' even where SQL Server would allow duplicates, for example through
                ' IDENTITY_INSERT or reseeding. A primary key on other columns is then kept only
                ' as UNIQUE, further down.
                defs.Add(Translator.Quote(identityCol) & " INTEGER PRIMARY KEY AUTOINCREMENT")
                Continue For
            End If
            Dim sql As String = ColumnSql(s, cd, False, False)
            If cd.Constraints.OfType(Of UniqueConstraintDefinition)().Any(Function(u) u.IsPrimaryKey) Then
                If pkCols Is Nothing Then pkCols = New List(Of String)
                pkCols.Add(cd.ColumnIdentifier.Value)
            ElseIf cd.Constraints.OfType(Of UniqueConstraintDefinition)().Any() Then
                sql &= " UNIQUE"
            End If
            defs.Add(sql)
        Next
        If pkCols IsNot Nothing AndAlso pkCols.Count > 0 Then
            If identityCol Is Nothing Then
                defs.Add("PRIMARY KEY (" & String.Join(", ", pkCols.Select(Function(c) Translator.Quote(c))) & ")")
            ElseIf Not (pkCols.Count = 1 AndAlso String.Equals(pkCols(0), identityCol, StringComparison.OrdinalIgnoreCase)) Then
                defs.Add("UNIQUE (" & String.Join(", ", pkCols.Select(Function(c) Translator.Quote(c))) & ")")
            End If
        End If
        For Each tc In ct.Definition.TableConstraints.OfType(Of UniqueConstraintDefinition)()
            If Not tc.IsPrimaryKey Then defs.Add("UNIQUE (" & ColumnNames(tc.Columns) & ")")
        Next
        s.RunSql("CREATE " & If(isTemp, "TEMP ", "") & "TABLE " & Translator.Quote(name) & " (" & String.Join(", ", defs) & ")", Nothing)
        If identityCol IsNot Nothing AndAlso Not isTemp Then
            Run(s, "INSERT OR REPLACE INTO [__identity] (tbl, col, type) VALUES (@t, @c, @y)", "@t", name, "@c", identityCol, "@y", identityType)
            If seed <> 1 Then Run(s, "INSERT INTO sqlite_sequence (name, seq) VALUES (@t, @s)", "@t", name, "@s", seed - 1)
        End If
    End Sub

    Private Sub AddElements(s As Session, a As AlterTableAddTableElementStatement)
        Dim table As String = a.SchemaObjectName.BaseIdentifier.Value
        Dim hasRows As Boolean
        Using cmd As New SqliteCommand("SELECT EXISTS (SELECT 1 FROM " & Translator.Quote(table) & ")", s.Connection)
            hasRows = CLng(cmd.ExecuteScalar()) = 1
        End Using
        For Each cd In a.Definition.ColumnDefinitions
            s.RunSql("ALTER TABLE " & Translator.Quote(table) & " ADD COLUMN " & ColumnSql(s, cd, True, hasRows), Nothing)
            If cd.DefaultConstraint IsNot Nothing AndAlso Not TypeOf Unwrap(cd.DefaultConstraint.Expression) Is Literal AndAlso
               Not TypeOf Unwrap(cd.DefaultConstraint.Expression) Is UnaryExpression Then
                ' SQLite adds columns with constant defaults only: existing rows got today's value,
                ' new rows get the expression (e.g. GETDATE()) once the table is made anew.
                Dim tr As New Translator(cd.DefaultConstraint.Expression, s)
                Dim def As String = "(" & tr.Emit(cd.DefaultConstraint.Expression) & ")"
                Dim col As String = cd.ColumnIdentifier.Value
                Rebuild(s, table, Sub(cols)
                                      Dim c = cols.FirstOrDefault(Function(x) String.Equals(x.Name, col, StringComparison.OrdinalIgnoreCase))
                                      If c IsNot Nothing Then c.DefaultSql = def
                                  End Sub)
            End If
        Next
        For Each tc In a.Definition.TableConstraints
            If TypeOf tc Is UniqueConstraintDefinition AndAlso Not DirectCast(tc, UniqueConstraintDefinition).IsPrimaryKey Then
                Dim u = DirectCast(tc, UniqueConstraintDefinition)
                Dim idx As String = If(u.ConstraintIdentifier IsNot Nothing, u.ConstraintIdentifier.Value, "UX_" & table & "_" & String.Join("_", Plain(u.Columns)))
                s.RunSql("CREATE UNIQUE INDEX IF NOT EXISTS " & Translator.Quote(idx) & " ON " & Translator.Quote(table) & " (" & ColumnNames(u.Columns) & ")", Nothing)
            ElseIf TypeOf tc Is DefaultConstraintDefinition Then
                Dim d = DirectCast(tc, DefaultConstraintDefinition)
                Dim col As String = d.Column.Value
                Dim tr As New Translator(d.Expression, s)
                Dim def As String = "(" & tr.Emit(d.Expression) & ")"
                Rebuild(s, table, Sub(cols)
                                      Dim c = cols.FirstOrDefault(Function(x) String.Equals(x.Name, col, StringComparison.OrdinalIgnoreCase))
                                      If c IsNot Nothing Then c.DefaultSql = DateDefault(c.Type, def)
                                  End Sub)
            End If
            ' Primary keys, foreign keys and checks added later are not kept by SQLite.
        Next
    End Sub

    ''' <summary>Makes a table anew with changed columns, keeping its rows and indexes.</summary>
    Private Sub Rebuild(s As Session, table As String, change As Action(Of List(Of ColInfo)))
        Dim cn = s.Connection
        Dim cols As New List(Of ColInfo)
        Using cmd As New SqliteCommand("SELECT name, type, [notnull], dflt_value, pk FROM pragma_table_info(@t)", cn)
            cmd.Parameters.Add(New SqliteParameter("@t", table))
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    cols.Add(New ColInfo With {.Name = CStr(rd.GetValue(0)), .Type = CStr(rd.GetValue(1)), .NotNull = CLng(rd.GetValue(2)) = 1,
                                               .DefaultSql = If(rd.IsDBNull(3), Nothing, CStr(rd.GetValue(3))), .Pk = CInt(rd.GetValue(4))})
                End While
            End Using
        End Using
        If cols.Count = 0 Then Throw New TSqlException(4902, "Cannot find the object """ & table & """ because it does not exist or you do not have permissions.")
        Dim realName As String = CStr(Scalar(cn, "SELECT name FROM sqlite_schema WHERE type = 'table' AND name = @t COLLATE NOCASE", table))
        Dim identityCol As Object = Scalar(cn, "SELECT col FROM [__identity] WHERE tbl = @t", table)
        Dim oldNames = cols.Select(Function(c) c.Name).ToList()
        change(cols)
        Dim defs As New List(Of String)
        For Each c In cols
            If Not IsNull(identityCol) AndAlso String.Equals(c.Name, CStr(identityCol), StringComparison.OrdinalIgnoreCase) Then
                defs.Add(Translator.Quote(c.Name) & " INTEGER PRIMARY KEY AUTOINCREMENT")
                Continue For
            End If
            Dim d As String = Translator.Quote(c.Name) & " " & c.Type
            If c.NotNull Then d &= " NOT NULL"
            If c.DefaultSql IsNot Nothing Then d &= " DEFAULT " & c.DefaultSql
            If IsText(c.Type) Then d &= " COLLATE TSQL_CI"
            defs.Add(d)
        Next
        Dim pk = cols.Where(Function(c) c.Pk > 0 AndAlso (IsNull(identityCol) OrElse Not String.Equals(c.Name, CStr(identityCol), StringComparison.OrdinalIgnoreCase))).OrderBy(Function(c) c.Pk).ToList()
        If pk.Count > 0 Then defs.Add("PRIMARY KEY (" & String.Join(", ", pk.Select(Function(c) Translator.Quote(c.Name))) & ")")
        Dim indexes = New List(Of String)
        Using cmd As New SqliteCommand("SELECT sql FROM sqlite_schema WHERE type = 'index' AND tbl_name = @t AND sql IS NOT NULL", cn)
            cmd.Parameters.Add(New SqliteParameter("@t", realName))
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    indexes.Add(CStr(rd.GetValue(0)))
                End While
            End Using
        End Using
        Dim common = cols.Where(Function(c) oldNames.Contains(c.Name)).Select(Function(c) Translator.Quote(c.Name)).ToList()
        Dim tmp As String = Translator.Quote("__rebuild_" & realName)
        Dim own As Boolean = Not s.InTransaction
        Catalogs.Exec(cn, "PRAGMA legacy_alter_table = ON")
        If own Then Catalogs.Exec(cn, "BEGIN IMMEDIATE")
        Try
            Catalogs.Exec(cn, "CREATE TABLE " & tmp & " (" & String.Join(", ", defs) & ")")
            Catalogs.Exec(cn, "INSERT INTO " & tmp & " (" & String.Join(", ", common) & ") SELECT " & String.Join(", ", common) & " FROM " & Translator.Quote(realName))
            Catalogs.Exec(cn, "DROP TABLE " & Translator.Quote(realName))
            Catalogs.Exec(cn, "ALTER TABLE " & tmp & " RENAME TO " & Translator.Quote(realName))
            For Each ix In indexes
                Try
                    ' Here the index is lost without any error, whereas SQL Server refuses DROP
                    ' COLUMN while an index still depends on that column.
                    Catalogs.Exec(cn, ix)
                Catch ex As SqliteException
                    ' An index on a dropped column goes with it.
                End Try
            Next
            If own Then Catalogs.Exec(cn, "COMMIT")
        Catch
            If own Then Catalogs.Exec(cn, "ROLLBACK")
            Throw
        Finally
            Catalogs.Exec(cn, "PRAGMA legacy_alter_table = OFF")
        End Try
    End Sub

    Private Function Scalar(cn As SqliteConnection, sql As String, table As String) As Object
        Using cmd As New SqliteCommand(sql, cn)
            cmd.Parameters.Add(New SqliteParameter("@t", table))
            Dim v = cmd.ExecuteScalar()
            Return If(v Is Nothing, DBNull.Value, v)
        End Using
    End Function

End Module
