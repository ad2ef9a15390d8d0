' Stand-in for SQL Server: catalogs as SQLite files (one NAME.db per catalog in the data folder),
' with the system views (INFORMATION_SCHEMA, sysobjects, sys.*) the program's SQL reads.
Imports Mono.Data.Sqlite

''' <summary>An error that goes back to the client as a SQL Server error.</summary>
Public Class TSqlException
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly Severity As Integer
    Public ReadOnly State As Integer
    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16, Optional state As Integer = 1)
        MyBase.New(message)
        Me.Number = If(number = 0, 50000, number)
        Me.Severity = severity
        Me.State = state
    End Sub
End Class

Module Catalogs

    ''' <summary>
    ''' These views copy the SQL Server catalog only in outline. create_date and modify_date are
    ''' always one fixed value, and system_type_id and user_type_id are always 0. max_length is 8
    ''' for every column that is not char-like, where SQL Server gives each type's own size, such as
    ''' 4 for int. sys.default_constraints, sys.foreign_keys and sys.key_constraints always come
    ''' back empty, because WHERE 0 selects no row.
    ''' </summary>
    Private ReadOnly SystemViews As String() = {
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_objects_all] AS " &
            "SELECT m.rowid AS id, m.name AS name, CASE m.type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' ELSE 'X' END AS type, " &
            "CASE m.type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' ELSE 'X' END AS xtype, 0 AS parent_obj " &
            "FROM main.sqlite_schema m WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE '\_\_%' ESCAPE '\' " &
            "UNION ALL SELECT 200000 + p.rowid, p.name, 'P', 'P', 0 FROM main.[__procs] p " &
            "UNION ALL SELECT 100000 + i.rowid, i.name, 'I', 'I', (SELECT t.rowid FROM main.sqlite_schema t WHERE t.type = 'table' AND t.name = i.tbl_name) " &
            "FROM main.sqlite_schema i WHERE i.type = 'index' AND i.name NOT LIKE 'sqlite%' " &
            "UNION ALL SELECT -t.rowid, t.name, 'U', 'U', 0 FROM temp.sqlite_temp_schema t WHERE t.type = 'table'",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_objects] AS SELECT id AS object_id, name COLLATE TSQL_CI AS name, type, " &
            "CASE type WHEN 'U' THEN 'USER_TABLE' WHEN 'V' THEN 'VIEW' ELSE 'INDEX' END AS type_desc, 1 AS schema_id, parent_obj AS parent_object_id, " &
            "'2000-01-01 00:00:00.000' AS create_date, '2000-01-01 00:00:00.000' AS modify_date FROM [__sys_objects_all] WHERE type <> 'I'",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_sysobjects] AS SELECT id, name COLLATE TSQL_CI AS name, type, xtype, parent_obj, 1 AS uid FROM [__sys_objects_all] WHERE type <> 'I'",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_tables] AS SELECT object_id, name, type, type_desc, schema_id FROM [__sys_objects] WHERE type = 'U'",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_views] AS SELECT object_id, name, type, type_desc, schema_id FROM [__sys_objects] WHERE type = 'V'",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_indexes] AS SELECT o.rowid AS object_id, i.name COLLATE TSQL_CI AS name, 0 AS is_primary_key, 2 AS type, 0 AS index_id " &
            "FROM main.sqlite_schema i JOIN main.sqlite_schema o ON o.type = 'table' AND o.name = i.tbl_name WHERE i.type = 'index'",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_columns_all] AS SELECT m.rowid AS object_id, m.name AS table_name, m.type AS table_type, p.cid + 1 AS column_id, p.name AS name, " &
            "lower(p.type) AS decl, p.[notnull] AS nn, p.dflt_value AS dflt, p.pk AS pk FROM main.sqlite_schema m JOIN pragma_table_info(m.name) p " &
            "WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE '\_\_%' ESCAPE '\'",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_columns] AS SELECT object_id, name COLLATE TSQL_CI AS name, column_id, " &
            "CASE WHEN decl = 'integer' AND pk = 1 THEN 1 ELSE 0 END AS is_identity, CASE WHEN nn = 1 THEN 0 ELSE 1 END AS is_nullable, " &
            "CASE WHEN decl LIKE 'n%char(%' THEN 2 * CAST(substr(decl, instr(decl, '(') + 1) AS INTEGER) WHEN decl LIKE '%char(%' THEN CAST(substr(decl, instr(decl, '(') + 1) AS INTEGER) ELSE 8 END AS max_length, " &
            "0 AS system_type_id, 0 AS user_type_id FROM [__sys_columns_all]",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_all_columns] AS SELECT object_id, name, column_id, is_identity, is_nullable, max_length, system_type_id, user_type_id, 0 AS default_object_id FROM [__sys_columns]",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_schemas] AS SELECT 1 AS schema_id, 'dbo' COLLATE TSQL_CI AS name, 1 AS principal_id",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_stats] AS SELECT object_id, name, 2 AS stats_id FROM [__sys_indexes]",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_syscolumns] AS SELECT object_id AS id, name, column_id AS colid FROM [__sys_columns]",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_default_constraints] AS SELECT NULL AS name, 0 AS object_id, 0 AS parent_object_id, 0 AS parent_column_id, NULL AS definition WHERE 0",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_foreign_keys] AS SELECT NULL AS name, 0 AS object_id, 0 AS parent_object_id, 0 AS referenced_object_id WHERE 0",
        "CREATE TEMP VIEW IF NOT EXISTS [__sys_key_constraints] AS SELECT NULL AS name, 0 AS object_id, 0 AS parent_object_id, NULL AS type WHERE 0",
        "CREATE TEMP VIEW IF NOT EXISTS [__is_tables] AS SELECT 'db' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE TSQL_CI AS TABLE_NAME, " &
            "CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM main.sqlite_schema " &
            "WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE '\_\_%' ESCAPE '\'",
        "CREATE TEMP VIEW IF NOT EXISTS [__is_views] AS SELECT TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME FROM [__is_tables] WHERE TABLE_TYPE = 'VIEW'",
        "CREATE TEMP VIEW IF NOT EXISTS [__is_columns] AS SELECT 'db' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, table_name COLLATE TSQL_CI AS TABLE_NAME, " &
            "name COLLATE TSQL_CI AS COLUMN_NAME, column_id AS ORDINAL_POSITION, dflt AS COLUMN_DEFAULT, CASE WHEN nn = 1 OR pk = 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, " &
            "CASE WHEN decl = 'integer' THEN 'int' WHEN instr(decl, '(') > 0 THEN trim(substr(decl, 1, instr(decl, '(') - 1)) ELSE decl END AS DATA_TYPE, " &
            "CASE WHEN decl LIKE '%char(max)' OR decl LIKE '%binary(max)' THEN -1 WHEN decl LIKE '%char(%' OR decl LIKE '%binary(%' THEN CAST(substr(decl, instr(decl, '(') + 1) AS INTEGER) END AS CHARACTER_MAXIMUM_LENGTH, " &
            "CASE WHEN decl LIKE 'decimal(%' OR decl LIKE 'numeric(%' THEN CAST(substr(decl, instr(decl, '(') + 1) AS INTEGER) WHEN decl IN ('int','integer') THEN 10 WHEN decl = 'bigint' THEN 19 END AS NUMERIC_PRECISION, " &
            "CASE WHEN decl LIKE 'decimal(%,%' OR decl LIKE 'numeric(%,%' THEN CAST(substr(decl, instr(decl, ',') + 1) AS INTEGER) WHEN decl IN ('int','integer','bigint') THEN 0 END AS NUMERIC_SCALE " &
            "FROM [__sys_columns_all]"
    }

    Public Function CatalogPath(name As String) As String
        ' Any character other than a letter, digit, underscore or hyphen becomes an underscore. So
        ' the catalogs "a b" and "a_b" share one file here, where SQL Server keeps them as two
        ' separate databases.
        Dim safe As String = String.Concat(name.Select(Function(c) If(Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "-"c, c, "_"c)))
        Return IO.Path.Combine(Program.DataFolder, safe & ".db")
    End Function

    ''' <summary>Opens (creating when new) the SQLite file of a catalog, with the T-SQL functions and system views.</summary>
    Public Function Open(name As String) As SqliteConnection
        SqlFunctions.Register()
        Dim cn As New SqliteConnection("Data Source=" & CatalogPath(name) & ";Version=3;Journal Mode=WAL;")
        cn.Open()
        Exec(cn, "PRAGMA busy_timeout = 30000")
        Exec(cn, "PRAGMA journal_mode = WAL")
        Exec(cn, "CREATE TABLE IF NOT EXISTS [__identity] (tbl TEXT COLLATE NOCASE PRIMARY KEY, col TEXT, type TEXT)")
        Exec(cn, "CREATE TABLE IF NOT EXISTS [__procs] (name TEXT COLLATE NOCASE PRIMARY KEY, sql TEXT)")
        For Each v In SystemViews
            Exec(cn, v.Replace("'db' AS TABLE_CATALOG", "'" & name.Replace("'", "''") & "' AS TABLE_CATALOG"))
        Next
        Return cn
    End Function

    Public Sub Exec(cn As SqliteConnection, sql As String)
        Using cmd As New SqliteCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Makes a new catalog from a T-SQL script; returns the errors ("" when none).</summary>
    Public Function CreateFromScript(name As String, script As String) As String
        Dim path As String = CatalogPath(name)
        For Each f In {path, path & "-wal", path & "-shm"}
            If IO.File.Exists(f) Then IO.File.Delete(f)
        Next
        Dim s As New Session(name)
        Try
            Dim errors As New Text.StringBuilder()
            For Each batch In Text.RegularExpressions.Regex.Split(script, "^\s*GO\s*;?\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
                If batch.Trim() = "" Then Continue For
                Dim r As New TdsResponse()
                If Not s.ExecuteBatch(batch, Nothing, r, TdsResponse.TokDone) Then
                    errors.AppendLine(s.LastErrorMessage & " in: " & Left(batch.Trim(), 200))
                End If
            Next
            Return errors.ToString()
        Finally
            s.Close()
        End Try
    End Function

End Module
