' Stand-in for SQL Server: turns one parsed T-SQL data statement into SQLite SQL. The text is
' copied token by token; the parts SQLite lacks (TOP, ISNULL, CONVERT, date functions, '+' of
' strings, dbo./sys./INFORMATION_SCHEMA names, #temp tables, N'' and 'dd.MM.yyyy' literals,
' UPDATE/DELETE with FROM) are written anew.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Class Translator

    Private ReadOnly mToks As IList(Of TSqlParserToken)
    Private ReadOnly mSession As Session
    Private ReadOnly mStarts As New Dictionary(Of Integer, List(Of TSqlFragment))
    Private ReadOnly mBusy As New HashSet(Of TSqlFragment)
    Private ReadOnly mSkip As New HashSet(Of Integer)
    Private ReadOnly mAfter As New Dictionary(Of Integer, String)
    Private ReadOnly mInUnion As New HashSet(Of TSqlFragment)
    ''' <summary>The variables (lower case, with @) that the SQL text binds.</summary>
    Public ReadOnly Variables As New HashSet(Of String)
    ''' <summary>Tables named in the statement: alias or name (lower case) to table name.</summary>
    Private ReadOnly mTables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>Derived tables and common table expressions: alias or name to their query.</summary>
    Private ReadOnly mDerived As New Dictionary(Of String, QueryExpression)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly mResolving As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Private Shared ReadOnly DateLiteral As New Regex("^(\d{1,2})\.(\d{1,2})\.(\d{4})\.?( +\d{1,2}:\d{2}(:\d{2}(\.\d{1,3})?)?)?$|^(\d{4})-(\d{2})-(\d{2})( +|T)?(\d{1,2}:\d{2}(:\d{2}(\.\d{1,7})?)?)?$|^\d{2}:\d{2}(:\d{2}(\.\d{1,3})?)?$", RegexOptions.Compiled)

    Private Class Collector
        Inherits TSqlFragmentVisitor
        Public Owner As Translator
        Public Overrides Sub Visit(node As TSqlFragment)
            If node.FirstTokenIndex < 0 Then Return
            If TypeOf node Is NamedTableReference Then
                Dim nt = DirectCast(node, NamedTableReference)
                Dim name As String = nt.SchemaObject.BaseIdentifier.Value
                If nt.Alias IsNot Nothing Then Owner.mTables(nt.Alias.Value) = name
                If Not Owner.mTables.ContainsKey(name) Then Owner.mTables(name) = name
            End If
            If TypeOf node Is QueryDerivedTable AndAlso DirectCast(node, QueryDerivedTable).Alias IsNot Nothing Then
                Owner.mDerived(DirectCast(node, QueryDerivedTable).Alias.Value) = DirectCast(node, QueryDerivedTable).QueryExpression
            End If
            If TypeOf node Is CommonTableExpression Then Owner.mDerived(DirectCast(node, CommonTableExpression).ExpressionName.Value) = DirectCast(node, CommonTableExpression).QueryExpression
            If TypeOf node Is QuerySpecification Then Owner.OrderByNames(DirectCast(node, QuerySpecification))
            If TypeOf node Is BinaryQueryExpression Then Owner.UnionOrderBy(DirectCast(node, BinaryQueryExpression))
            If TypeOf node Is BinaryQueryExpression Then
                Owner.mInUnion.Add(DirectCast(node, BinaryQueryExpression).FirstQueryExpression)
                Owner.mInUnion.Add(DirectCast(node, BinaryQueryExpression).SecondQueryExpression)
            End If
            If Owner.NeedsRewrite(node) Then
                Dim start As Integer = node.FirstTokenIndex
                If TypeOf node Is ExistsPredicate Then
                    ' The EXISTS keyword lies before the predicate's own tokens.
                    Dim k As Integer = start - 1
                    While k > 0 AndAlso Owner.mToks(k).TokenType = TSqlTokenType.WhiteSpace
                        k -= 1
                    End While
                    If k >= 0 AndAlso Owner.mToks(k).TokenType = TSqlTokenType.Exists Then start = k
                End If
                Owner.Register(start, node)
                ' A range that begins after the EXISTS keyword still finds the predicate.
                If start <> node.FirstTokenIndex Then Owner.Register(node.FirstTokenIndex, node)
            End If
        End Sub
    End Class

    Private ReadOnly mReplace As New Dictionary(Of TSqlFragment, String)
    ''' <summary>Values written into a number column: the column's type, which they take as SQL Server converts them.</summary>
    Private ReadOnly mTyped As New Dictionary(Of TSqlFragment, String)

    ''' <summary>
    ''' ORDER BY Naziv after SELECT t.Naziv: SQL Server takes the select list's column, SQLite
    ''' finds Naziv ambiguous when another table has one; the qualified name is written instead.
    ''' </summary>
    Private Sub OrderByNames(qs As QuerySpecification)
        If qs.OrderByClause Is Nothing Then Return
        For Each o In qs.OrderByClause.OrderByElements
            Dim c = TryCast(o.Expression, ColumnReferenceExpression)
            If c Is Nothing OrElse c.MultiPartIdentifier Is Nothing OrElse c.MultiPartIdentifier.Count <> 1 Then Continue For
            Dim name As String = c.MultiPartIdentifier.Identifiers(0).Value
            For Each e In qs.SelectElements
                Dim se = TryCast(e, SelectScalarExpression)
                If se Is Nothing Then Continue For
                If se.ColumnName IsNot Nothing AndAlso String.Equals(se.ColumnName.Value, name, StringComparison.OrdinalIgnoreCase) Then Exit For
                Dim sc = TryCast(se.Expression, ColumnReferenceExpression)
                If se.ColumnName Is Nothing AndAlso sc IsNot Nothing AndAlso sc.MultiPartIdentifier IsNot Nothing AndAlso sc.MultiPartIdentifier.Count >= 2 AndAlso
                   String.Equals(sc.MultiPartIdentifier.Identifiers.Last().Value, name, StringComparison.OrdinalIgnoreCase) Then
                    Dim ids = sc.MultiPartIdentifier.Identifiers
                    mReplace(c) = Quote(ids(ids.Count - 2).Value) & "." & Quote(ids(ids.Count - 1).Value)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>ORDER BY of a UNION: SQLite matches only the result's own names, so columns go by their position.</summary>
    Private Sub UnionOrderBy(b As BinaryQueryExpression)
        If b.OrderByClause Is Nothing Then Return
        Dim first As QueryExpression = b.FirstQueryExpression
        While TypeOf first Is BinaryQueryExpression
            first = DirectCast(first, BinaryQueryExpression).FirstQueryExpression
        End While
        Dim qs = TryCast(first, QuerySpecification)
        If qs Is Nothing OrElse qs.SelectElements.Any(Function(e) TypeOf e Is SelectStarExpression) Then Return
        For Each o In b.OrderByClause.OrderByElements
            Dim c = TryCast(o.Expression, ColumnReferenceExpression)
            If c Is Nothing OrElse c.MultiPartIdentifier Is Nothing Then Continue For
            Dim name As String = c.MultiPartIdentifier.Identifiers.Last().Value
            For i As Integer = 0 To qs.SelectElements.Count - 1
                Dim se = TryCast(qs.SelectElements(i), SelectScalarExpression)
                If se Is Nothing Then Continue For
                Dim sc = TryCast(se.Expression, ColumnReferenceExpression)
                Dim colName As String = If(se.ColumnName IsNot Nothing, se.ColumnName.Value,
                                           If(sc IsNot Nothing AndAlso sc.MultiPartIdentifier IsNot Nothing, sc.MultiPartIdentifier.Identifiers.Last().Value, Nothing))
                If String.Equals(colName, name, StringComparison.OrdinalIgnoreCase) Then
                    mReplace(c) = (i + 1).ToString()
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Sub Register(start As Integer, node As TSqlFragment)
        Dim l As List(Of TSqlFragment) = Nothing
        If Not mStarts.TryGetValue(start, l) Then
            l = New List(Of TSqlFragment)
            mStarts(start) = l
        End If
        l.Add(node)
    End Sub

    Public Sub New(root As TSqlFragment, session As Session)
        mToks = root.ScriptTokenStream
        mSession = session
        root.Accept(New Collector() With {.Owner = Me})
    End Sub

    Private Function NeedsRewrite(node As TSqlFragment) As Boolean
        If mReplace.ContainsKey(node) OrElse mTyped.ContainsKey(node) Then Return True
        If TypeOf node Is FunctionCall OrElse TypeOf node Is ConvertCall OrElse TypeOf node Is CastCall OrElse
           TypeOf node Is TryConvertCall OrElse TypeOf node Is TryCastCall OrElse
           TypeOf node Is LeftFunctionCall OrElse TypeOf node Is RightFunctionCall OrElse
           TypeOf node Is NamedTableReference OrElse TypeOf node Is GlobalVariableExpression OrElse
           TypeOf node Is ParameterlessCall Then Return True
        If TypeOf node Is QuerySpecification Then Return DirectCast(node, QuerySpecification).TopRowFilter IsNot Nothing
        If TypeOf node Is SelectScalarExpression Then Return DirectCast(node, SelectScalarExpression).ColumnName IsNot Nothing
        If TypeOf node Is SelectSetVariable OrElse TypeOf node Is ExistsPredicate Then Return True
        If TypeOf node Is BinaryExpression Then Return DirectCast(node, BinaryExpression).BinaryExpressionType = BinaryExpressionType.Add OrElse DirectCast(node, BinaryExpression).BinaryExpressionType = BinaryExpressionType.Divide
        If TypeOf node Is ColumnReferenceExpression Then
            Dim c = DirectCast(node, ColumnReferenceExpression)
            Return c.MultiPartIdentifier IsNot Nothing AndAlso c.MultiPartIdentifier.Count > 2
        End If
        Return False
    End Function

    ' ---- token copying ----

    Public Function Emit(f As TSqlFragment) As String
        If f Is Nothing Then Return ""
        If NeedsRewrite(f) AndAlso Not mBusy.Contains(f) Then Return Handle(f)
        Return EmitRange(f.FirstTokenIndex, f.LastTokenIndex, f)
    End Function

    Public Function EmitRange(a As Integer, b As Integer, Optional self As TSqlFragment = Nothing) As String
        Dim sb As New StringBuilder()
        If self IsNot Nothing Then mBusy.Add(self)
        Dim i As Integer = a
        While i <= b
            If mSkip.Contains(i) Then
                i += 1
                Continue While
            End If
            Dim cand As TSqlFragment = Nothing
            Dim l As List(Of TSqlFragment) = Nothing
            If mStarts.TryGetValue(i, l) Then
                For Each f In l
                    If f.LastTokenIndex <= b AndAlso Not mBusy.Contains(f) AndAlso
                       (cand Is Nothing OrElse f.LastTokenIndex > cand.LastTokenIndex) Then cand = f
                Next
            End If
            If cand IsNot Nothing Then
                sb.Append(" ").Append(Handle(cand)).Append(" ")
                i = cand.LastTokenIndex
            Else
                Dim t As String = TokenText(mToks(i))
                ' SQL Server reads "5and" as 5 and; SQLite needs the space.
                If sb.Length > 0 AndAlso t.Length > 0 AndAlso Char.IsDigit(sb(sb.Length - 1)) AndAlso Char.IsLetter(t(0)) Then sb.Append(" ")
                sb.Append(t)
            End If
            Dim ins As String = Nothing
            If mAfter.TryGetValue(i, ins) Then
                sb.Append(ins)
                mAfter.Remove(i)
            End If
            i += 1
        End While
        If self IsNot Nothing Then mBusy.Remove(self)
        Return sb.ToString()
    End Function

    Private Function TokenText(t As TSqlParserToken) As String
        Select Case t.TokenType
            Case TSqlTokenType.WhiteSpace, TSqlTokenType.SingleLineComment, TSqlTokenType.MultilineComment
                Return " "
            Case TSqlTokenType.UnicodeStringLiteral, TSqlTokenType.AsciiStringLiteral
                Dim s As String = t.Text
                If s.StartsWith("N", StringComparison.OrdinalIgnoreCase) Then s = s.Substring(1)
                Return StringLiteral(s.Substring(1, s.Length - 2).Replace("''", "'"))
            Case TSqlTokenType.Variable
                Dim n As String = t.Text.ToLowerInvariant()
                ' A table variable is a temp table named like it.
                Dim table As String = mSession.TableVariable(n)
                If table IsNot Nothing Then Return "[" & table & "]"
                Variables.Add(n)
                Return n
            Case TSqlTokenType.Identifier
                If t.Text.StartsWith("#") Then Return "[" & t.Text & "]"
                Return t.Text
            Case TSqlTokenType.Semicolon
                Return " "
            Case Else
                Return t.Text
        End Select
    End Function

    ''' <summary>A string literal; 'dd.MM.yyyy' and ISO dates become 'yyyy-MM-dd HH:mm:ss.fff', and a time alone ('09:00:00') that time of 1900-01-01.</summary>
    Public Shared Function StringLiteral(value As String) As String
        If value.Length >= 5 AndAlso value.Length <= 30 AndAlso DateLiteral.IsMatch(value) Then
            Dim d As DateTime
            If ToDate(value, d) Then value = DateText(d)
        End If
        Return "'" & value.Replace("'", "''") & "'"
    End Function

    Private Function TextOfTokens(f As TSqlFragment) As String
        Dim sb As New StringBuilder()
        For i As Integer = f.FirstTokenIndex To f.LastTokenIndex
            sb.Append(mToks(i).Text)
        Next
        Return sb.ToString()
    End Function

    ' ---- rewrites ----

    Private Function Handle(f As TSqlFragment) As String
        mBusy.Add(f)
        Try
            If mReplace.ContainsKey(f) Then Return mReplace(f)
            Dim typed As String = Nothing
            If mTyped.TryGetValue(f, typed) Then
                ' The value itself, emitted again inside the conversion to its column's type.
                mTyped.Remove(f)
                mBusy.Remove(f)
                Return "tsql_convert('" & typed & "', " & Emit(f) & ", 0)"
            End If
            If TypeOf f Is FunctionCall Then Return HandleFunction(DirectCast(f, FunctionCall))
            If TypeOf f Is ConvertCall Then
                Dim c = DirectCast(f, ConvertCall)
                Return "tsql_convert('" & TypeText(c.DataType) & "', " & Emit(c.Parameter) & ", " & If(c.Style Is Nothing, "0", Emit(c.Style)) & ")"
            End If
            ' TRY_CONVERT produces the same call as CONVERT, and TRY_CAST below produces the same
            ' call as CAST, with nothing to tell them apart. In SQL Server the TRY_ forms give
            ' NULL where the conversion fails instead of raising an error.
            If TypeOf f Is TryConvertCall Then
                Dim c = DirectCast(f, TryConvertCall)
                Return "tsql_convert('" & TypeText(c.DataType) & "', " & Emit(c.Parameter) & ", " & If(c.Style Is Nothing, "0", Emit(c.Style)) & ")"
            End If
            If TypeOf f Is CastCall Then
                Dim c = DirectCast(f, CastCall)
                Return "tsql_convert('" & TypeText(c.DataType) & "', " & Emit(c.Parameter) & ", 0)"
            End If
            If TypeOf f Is TryCastCall Then
                Dim c = DirectCast(f, TryCastCall)
                Return "tsql_convert('" & TypeText(c.DataType) & "', " & Emit(c.Parameter) & ", 0)"
            End If
            If TypeOf f Is LeftFunctionCall Then
                Dim c = DirectCast(f, LeftFunctionCall)
                Return "tsql_left(" & Emit(c.Parameters(0)) & ", " & Emit(c.Parameters(1)) & ")"
            End If
            If TypeOf f Is RightFunctionCall Then
                Dim c = DirectCast(f, RightFunctionCall)
                Return "tsql_right(" & Emit(c.Parameters(0)) & ", " & Emit(c.Parameters(1)) & ")"
            End If
            If TypeOf f Is ParameterlessCall Then
                Dim c = DirectCast(f, ParameterlessCall)
                If c.ParameterlessCallType = ParameterlessCallType.CurrentTimestamp Then Return "tsql_getdate()"
                ' USER, SESSION_USER, SYSTEM_USER and any other parameterless call except
                ' CURRENT_TIMESTAMP give the fixed text 'dbo'. SQL Server returns the actual user
                ' or login name.
                Return "'dbo'"
            End If
            If TypeOf f Is NamedTableReference Then
                Dim nt = DirectCast(f, NamedTableReference)
                Dim mapped As String = TableName(nt.SchemaObject)
                If nt.Alias IsNot Nothing Then Return mapped & " AS " & Quote(nt.Alias.Value)
                ' sys.tables is named tables in the rest of the statement.
                If mapped.StartsWith("[__") Then Return mapped & " AS " & Quote(nt.SchemaObject.BaseIdentifier.Value)
                Return mapped
            End If
            If TypeOf f Is GlobalVariableExpression Then
                Return Literal(mSession.GlobalVariable(DirectCast(f, GlobalVariableExpression).Name))
            End If
            If TypeOf f Is QuerySpecification Then
                Dim q = DirectCast(f, QuerySpecification)
                Dim top = q.TopRowFilter
                Dim limit As String = " LIMIT " & Emit(top.Expression) & " "
                For i As Integer = top.FirstTokenIndex To top.LastTokenIndex
                    mSkip.Add(i)
                Next
                ' With TOP ... PERCENT the TOP tokens are skipped and no LIMIT is added, so every
                ' row comes back. SQL Server returns only that percentage of the rows. WITH TIES
                ' is never consulted either, so tied rows beyond the limit are cut off, which SQL
                ' Server does not do.
                If Not top.Percent Then mAfter(q.LastTokenIndex) = limit
                ' In a UNION the TOP holds for its own SELECT only, which SQLite takes as a subquery.
                If mInUnion.Contains(q) Then Return "SELECT * FROM (" & EmitRange(q.FirstTokenIndex, q.LastTokenIndex, q) & ")"
                Return EmitRange(q.FirstTokenIndex, q.LastTokenIndex, q)
            End If
            If TypeOf f Is SelectScalarExpression Then
                Dim s = DirectCast(f, SelectScalarExpression)
                Return Emit(s.Expression) & " AS " & Quote(s.ColumnName.Value)
            End If
            If TypeOf f Is ExistsPredicate Then Return "EXISTS (" & Emit(DirectCast(f, ExistsPredicate).Subquery.QueryExpression) & ")"
            If TypeOf f Is SelectSetVariable Then Return Emit(DirectCast(f, SelectSetVariable).Expression)
            If TypeOf f Is BinaryExpression Then
                Dim b = DirectCast(f, BinaryExpression)
                If b.BinaryExpressionType = BinaryExpressionType.Divide Then
                    ' SQLite keeps a whole decimal value as an integer and would divide it as one.
                    Dim t As String = TypeOfExpression(b)
                    If t IsNot Nothing AndAlso (t.StartsWith("decimal") OrElse t = "float") Then Return "(CAST(" & Emit(b.FirstExpression) & " AS REAL) / " & Emit(b.SecondExpression) & ")"
                    Return EmitRange(f.FirstTokenIndex, f.LastTokenIndex, f)
                End If
                Dim ka As String = Kind(b.FirstExpression), kb As String = Kind(b.SecondExpression)
                Dim x As String = Emit(b.FirstExpression), y As String = Emit(b.SecondExpression)
                If ka = "n" AndAlso kb = "n" Then Return "(" & x & " + " & y & ")"
                If (ka = "s" AndAlso kb <> "n") OrElse (kb = "s" AndAlso ka <> "n") Then Return "(" & x & " || " & y & ")"
                Return "tsql_add(" & x & ", " & y & ")"
            End If
            If TypeOf f Is ColumnReferenceExpression Then
                Dim ids = DirectCast(f, ColumnReferenceExpression).MultiPartIdentifier.Identifiers
                Return Quote(ids(ids.Count - 2).Value) & "." & Quote(ids(ids.Count - 1).Value)
            End If
            Return EmitRange(f.FirstTokenIndex, f.LastTokenIndex, f)
        Finally
            mBusy.Remove(f)
        End Try
    End Function

    Public Shared Function Quote(name As String) As String
        Return "[" & name.Replace("]", "") & "]"
    End Function

    Public Shared Function Literal(v As Object) As String
        If IsNull(v) Then Return "NULL"
        If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is DateTime Then Return "'" & DateText(CDate(v)) & "'"
        If TypeOf v Is Byte() Then Return "X'" & BitConverter.ToString(CType(v, Byte())).Replace("-", "") & "'"
        Return Convert.ToString(v, Inv)
    End Function

    ''' <summary>The SQLite name for a T-SQL table name: dbo. and the database dropped, the system views mapped.</summary>
    Public Shared Function TableName(so As SchemaObjectName) As String
        Dim baseName As String = so.BaseIdentifier.Value
        Dim schema As String = If(so.SchemaIdentifier Is Nothing, "", so.SchemaIdentifier.Value.ToLowerInvariant())
        If schema = "information_schema" Then Return Quote("__is_" & baseName.ToLowerInvariant())
        If schema = "sys" Then Return Quote("__sys_" & baseName.ToLowerInvariant())
        Select Case baseName.ToLowerInvariant()
            Case "sysobjects", "syscolumns"
                Return Quote("__sys_" & baseName.ToLowerInvariant())
        End Select
        Return Quote(baseName)
    End Function

    ''' <summary>The T-SQL type as text, e.g. nvarchar(50), decimal(18,2), int.</summary>
    Public Shared Function TypeText(dt As DataTypeReference) As String
        Dim name As String
        Dim prms As New List(Of String)
        If TypeOf dt Is SqlDataTypeReference Then
            Dim s = DirectCast(dt, SqlDataTypeReference)
            name = s.SqlDataTypeOption.ToString().ToLowerInvariant()
            For Each p In s.Parameters
                prms.Add(p.Value.ToLowerInvariant())
            Next
        Else
            name = dt.Name.BaseIdentifier.Value.ToLowerInvariant()
            If name = "sysname" Then name = "nvarchar" : prms.Add("128")
        End If
        If prms.Count = 0 Then Return name
        Return name & "(" & String.Join(",", prms) & ")"
    End Function

    Private Function FunctionArg(fc As FunctionCall, i As Integer) As String
        If i >= fc.Parameters.Count Then Return "NULL"
        Return Emit(fc.Parameters(i))
    End Function

    ''' <summary>The date part named as the first argument of DATEADD/DATEDIFF/DATEPART.</summary>
    Private Function PartName(e As ScalarExpression) As String
        Dim s As String = TextOfTokens(e).Trim().Trim("'"c)
        Return "'" & s.ToLowerInvariant() & "'"
    End Function

    Private Function HandleFunction(fc As FunctionCall) As String
        Dim name As String = fc.FunctionName.Value.ToUpperInvariant()
        Dim a = Function(i As Integer) FunctionArg(fc, i)
        Select Case name
            Case "ISNULL" : Return "ifnull(" & a(0) & ", " & a(1) & ")"
            Case "GETDATE", "SYSDATETIME" : Return "tsql_getdate()"
            Case "GETUTCDATE", "SYSUTCDATETIME" : Return "tsql_getutcdate()"
            Case "LEN" : Return "tsql_len(" & a(0) & ")"
            ' SQLite's length() counts characters for text. SQL Server's DATALENGTH counts bytes,
            ' which is two per nvarchar character, so the result here is half of SQL Server's for
            ' nvarchar values.
            Case "DATALENGTH" : Return "length(" & a(0) & ")"
            Case "CHARINDEX" : Return "tsql_charindex(" & a(0) & ", " & a(1) & ", " & If(fc.Parameters.Count > 2, a(2), "1") & ")"
            Case "SUBSTRING" : Return "substr(" & a(0) & ", " & a(1) & ", " & a(2) & ")"
            Case "SPACE" : Return "tsql_replicate(' ', " & a(0) & ")"
            Case "REPLICATE" : Return "tsql_replicate(" & a(0) & ", " & a(1) & ")"
            Case "DATEADD" : Return "tsql_dateadd(" & PartName(fc.Parameters(0)) & ", " & a(1) & ", " & a(2) & ")"
            Case "DATEDIFF" : Return "tsql_datediff(" & PartName(fc.Parameters(0)) & ", " & a(1) & ", " & a(2) & ")"
            Case "DATEPART" : Return "tsql_datepart(" & PartName(fc.Parameters(0)) & ", " & a(1) & ")"
            Case "DATENAME" : Return "tsql_datename(" & PartName(fc.Parameters(0)) & ", " & a(1) & ")"
            Case "YEAR", "MONTH", "DAY" : Return "tsql_datepart('" & name.ToLowerInvariant() & "', " & a(0) & ")"
            Case "EOMONTH" : Return "tsql_eomonth(" & a(0) & ")"
            Case "STR" : Return "tsql_str(" & a(0) & ", " & If(fc.Parameters.Count > 1, a(1), "10") & ", " & If(fc.Parameters.Count > 2, a(2), "0") & ")"
            Case "ISNUMERIC" : Return "tsql_isnumeric(" & a(0) & ")"
            Case "ISDATE" : Return "tsql_isdate(" & a(0) & ")"
            Case "ROUND" : Return "tsql_round(" & a(0) & ", " & a(1) & ", " & If(fc.Parameters.Count > 2, a(2), "0") & ")"
            Case "FLOOR" : Return "tsql_floor(" & a(0) & ")"
            Case "CEILING" : Return "tsql_ceiling(" & a(0) & ")"
            Case "POWER" : Return "tsql_power(" & a(0) & ", " & a(1) & ")"
            Case "REVERSE" : Return "tsql_reverse(" & a(0) & ")"
            Case "CONCAT" : Return "tsql_concat(" & String.Join(", ", fc.Parameters.Select(Function(p) Emit(p))) & ")"
            Case "STUFF" : Return "tsql_stuff(" & a(0) & ", " & a(1) & ", " & a(2) & ", " & a(3) & ")"
            Case "NEWID" : Return "tsql_newid()"
            Case "FORMAT" : Return "tsql_format(" & String.Join(", ", fc.Parameters.Select(Function(p) Emit(p))) & ")"
            Case "ASCII", "UNICODE" : Return "unicode(" & a(0) & ")"
            Case "NCHAR" : Return "char(" & a(0) & ")"
            ' Only the first argument is used. An object type given as the second argument is
            ' ignored, whereas SQL Server filters the lookup by that type.
            Case "OBJECT_ID" : Return "(SELECT id FROM [__sys_objects_all] WHERE name = tsql_objname(" & a(0) & "))"
            ' Any database id argument is ignored and the session's catalog is returned. SQL
            ' Server's DB_NAME(id) names the database with that id.
            Case "DB_NAME" : Return Literal(mSession.Catalog)
            ' SCOPE_IDENTITY returns the same value as @@IDENTITY here. SQL Server limits
            ' SCOPE_IDENTITY to the current scope, so an identity generated by a trigger does not
            ' change it.
            Case "SCOPE_IDENTITY" : Return Literal(mSession.GlobalVariable("@@IDENTITY"))
            Case "IDENT_CURRENT" : Return "(SELECT ifnull((SELECT q.seq FROM main.sqlite_sequence q WHERE i.tbl = q.name), 1) FROM main.[__identity] i WHERE i.tbl = tsql_objname(" & a(0) & "))"
            Case "ERROR_MESSAGE" : Return Literal(mSession.GlobalVariable("ERROR_MESSAGE"))
            Case "ERROR_NUMBER" : Return Literal(mSession.GlobalVariable("@@ERROR"))
            ' The severity is always 16. SQL Server's ERROR_SEVERITY returns the severity of the
            ' error that was caught.
            Case "ERROR_SEVERITY" : Return "16"
            ' Both are always 1. SQL Server returns the caught error's actual state and the line
            ' on which it occurred.
            Case "ERROR_STATE", "ERROR_LINE" : Return "1"
            ' These always give 'dbo'. SQL Server returns the current database user or login name.
            Case "USER_NAME", "SUSER_SNAME", "SUSER_NAME", "CURRENT_USER" : Return "'dbo'"
            ' The machine name comes from the process running this code. SQL Server's HOST_NAME
            ' gives the workstation name sent by the client.
            Case "HOST_NAME" : Return Literal(Environment.MachineName)
            ' This is always empty. SQL Server returns the application name the client sent at
            ' login.
            Case "APP_NAME" : Return "''"
            Case "OBJECT_NAME" : Return "(SELECT name FROM [__sys_objects_all] WHERE id = " & a(0) & ")"
            Case "COL_NAME" : Return "(SELECT name FROM [__sys_columns] WHERE object_id = " & a(0) & " AND column_id = " & a(1) & ")"
            Case "COL_LENGTH" : Return "(SELECT max_length FROM [__sys_columns] WHERE object_id = (SELECT id FROM [__sys_objects_all] WHERE name = tsql_objname(" & a(0) & ")) AND name = " & a(1) & ")"
        End Select
        Return EmitRange(fc.FirstTokenIndex, fc.LastTokenIndex, fc)
    End Function

    ' ---- types of expressions ----

    ''' <summary>s = text, n = number, d = date, ? = not known.</summary>
    Private Function Kind(e As ScalarExpression) As String
        Dim t As String = TypeOfExpression(e)
        If t Is Nothing Then Return "?"
        Dim c = Session.MapDeclType(t)
        If c Is Nothing Then Return "?"
        Select Case c.SqlType
            Case "nvarchar" : Return "s"
            Case "datetime" : Return "d"
            Case "varbinary" : Return "?"
            Case Else : Return "n"
        End Select
    End Function

    ''' <summary>The T-SQL type of an expression where it can be told from the text and the schema.</summary>
    Public Function TypeOfExpression(e As ScalarExpression) As String
        If e Is Nothing Then Return Nothing
        If TypeOf e Is ParenthesisExpression Then Return TypeOfExpression(DirectCast(e, ParenthesisExpression).Expression)
        If TypeOf e Is StringLiteral Then Return "nvarchar"
        If TypeOf e Is IntegerLiteral Then Return "int"
        If TypeOf e Is NumericLiteral Then
            Dim s As String = DirectCast(e, NumericLiteral).Value
            Dim p As Integer = s.IndexOf("."c)
            Return "decimal(38," & If(p < 0, 0, s.Length - p - 1) & ")"
        End If
        If TypeOf e Is RealLiteral Then Return "float"
        If TypeOf e Is ConvertCall Then Return TypeText(DirectCast(e, ConvertCall).DataType)
        If TypeOf e Is CastCall Then Return TypeText(DirectCast(e, CastCall).DataType)
        If TypeOf e Is TryConvertCall Then Return TypeText(DirectCast(e, TryConvertCall).DataType)
        If TypeOf e Is TryCastCall Then Return TypeText(DirectCast(e, TryCastCall).DataType)
        If TypeOf e Is LeftFunctionCall OrElse TypeOf e Is RightFunctionCall Then Return "nvarchar"
        If TypeOf e Is ParameterlessCall Then Return If(DirectCast(e, ParameterlessCall).ParameterlessCallType = ParameterlessCallType.CurrentTimestamp, "datetime", "nvarchar")
        If TypeOf e Is VariableReference Then Return mSession.VariableType(DirectCast(e, VariableReference).Name)
        If TypeOf e Is ColumnReferenceExpression Then Return ColumnType(DirectCast(e, ColumnReferenceExpression))
        If TypeOf e Is SearchedCaseExpression Then
            Dim c = DirectCast(e, SearchedCaseExpression)
            Return Wider(c.WhenClauses.Select(Function(w) TypeOfExpression(w.ThenExpression)).Concat({TypeOfExpression(c.ElseExpression)}).ToList())
        End If
        If TypeOf e Is SimpleCaseExpression Then
            Dim c = DirectCast(e, SimpleCaseExpression)
            Return Wider(c.WhenClauses.Select(Function(w) TypeOfExpression(w.ThenExpression)).Concat({TypeOfExpression(c.ElseExpression)}).ToList())
        End If
        If TypeOf e Is IIfCall Then
            Dim c = DirectCast(e, IIfCall)
            Return Wider({TypeOfExpression(c.ThenExpression), TypeOfExpression(c.ElseExpression)})
        End If
        If TypeOf e Is CoalesceExpression Then
            For Each x In DirectCast(e, CoalesceExpression).Expressions
                Dim t = TypeOfExpression(x)
                If t IsNot Nothing Then Return t
            Next
            Return Nothing
        End If
        If TypeOf e Is UnaryExpression Then Return TypeOfExpression(DirectCast(e, UnaryExpression).Expression)
        If TypeOf e Is BinaryExpression Then
            Dim b = DirectCast(e, BinaryExpression)
            Dim ta = TypeOfExpression(b.FirstExpression), tb = TypeOfExpression(b.SecondExpression)
            Dim ca = If(ta Is Nothing, Nothing, Session.MapDeclType(ta)), cb = If(tb Is Nothing, Nothing, Session.MapDeclType(tb))
            If b.BinaryExpressionType = BinaryExpressionType.Add Then
                If ca IsNot Nothing AndAlso ca.SqlType = "nvarchar" AndAlso (cb Is Nothing OrElse cb.SqlType = "nvarchar") Then Return "nvarchar"
                If cb IsNot Nothing AndAlso cb.SqlType = "nvarchar" AndAlso ca Is Nothing Then Return "nvarchar"
                If ca IsNot Nothing AndAlso ca.SqlType = "datetime" Then Return "datetime"
            End If
            If ca Is Nothing OrElse cb Is Nothing Then Return Nothing
            If ca.SqlType = "float" OrElse cb.SqlType = "float" Then Return "float"
            If ca.SqlType = "decimal" OrElse cb.SqlType = "decimal" Then
                Dim scale As Integer = Math.Max(If(ca.SqlType = "decimal", ca.Scale, 0), If(cb.SqlType = "decimal", cb.Scale, 0))
                If b.BinaryExpressionType = BinaryExpressionType.Multiply Then scale = Math.Min(18, If(ca.SqlType = "decimal", ca.Scale, 0) + If(cb.SqlType = "decimal", cb.Scale, 0))
                If b.BinaryExpressionType = BinaryExpressionType.Divide Then scale = Math.Max(6, scale)
                Return "decimal(38," & scale & ")"
            End If
            If ca.SqlType = "bigint" OrElse cb.SqlType = "bigint" Then Return "bigint"
            If ca.SqlType = "nvarchar" OrElse cb.SqlType = "nvarchar" Then Return Nothing
            If ca.SqlType = "datetime" OrElse cb.SqlType = "datetime" Then Return Nothing
            Return "int"
        End If
        If TypeOf e Is FunctionCall Then
            Dim fc = DirectCast(e, FunctionCall)
            Dim first As String = If(fc.Parameters.Count > 0, TypeOfExpression(fc.Parameters(0)), Nothing)
            Select Case fc.FunctionName.Value.ToUpperInvariant()
                Case "COUNT", "LEN", "CHARINDEX", "DATEDIFF", "DATEPART", "YEAR", "MONTH", "DAY", "ISNUMERIC", "ISDATE", "DATALENGTH", "ASCII", "UNICODE", "ROW_NUMBER", "RANK", "DENSE_RANK"
                    Return "int"
                Case "COUNT_BIG" : Return "bigint"
                Case "GETDATE", "SYSDATETIME", "GETUTCDATE", "DATEADD", "EOMONTH" : Return "datetime"
                Case "DATENAME", "SUBSTRING", "REPLACE", "UPPER", "LOWER", "LTRIM", "RTRIM", "SPACE", "REPLICATE", "STR", "CONCAT", "FORMAT", "STUFF", "REVERSE", "CHAR", "NCHAR", "NEWID"
                    Return "nvarchar"
                Case "DATEADD" : Return "datetime"
                Case "ISNULL"
                    Return If(first, TypeOfExpression(fc.Parameters(1)))
                Case "SUM"
                    If first IsNot Nothing Then
                        Dim c = Session.MapDeclType(first)
                        If c IsNot Nothing AndAlso c.SqlType = "decimal" Then Return "decimal(38," & c.Scale & ")"
                        If c IsNot Nothing AndAlso (c.SqlType = "int" OrElse c.SqlType = "smallint" OrElse c.SqlType = "tinyint" OrElse c.SqlType = "bit") Then Return "int"
                    End If
                    Return first
                Case "AVG"
                    If first IsNot Nothing Then
                        Dim c = Session.MapDeclType(first)
                        If c IsNot Nothing AndAlso c.SqlType = "decimal" Then Return "decimal(38,6)"
                    End If
                    Return first
                Case "MAX", "MIN", "ABS", "ROUND", "FLOOR", "CEILING"
                    Return first
                Case "POWER", "SQRT" : Return "float"
            End Select
        End If
        Return Nothing
    End Function

    Private Function ColumnType(c As ColumnReferenceExpression) As String
        If c.MultiPartIdentifier Is Nothing Then Return Nothing
        Dim ids = c.MultiPartIdentifier.Identifiers
        Dim col As String = ids(ids.Count - 1).Value
        If ids.Count >= 2 Then
            Dim table As String = Nothing
            If Not mTables.TryGetValue(ids(ids.Count - 2).Value, table) Then table = ids(ids.Count - 2).Value
            If mDerived.ContainsKey(ids(ids.Count - 2).Value) Then table = ids(ids.Count - 2).Value
            If mDerived.ContainsKey(table) Then Return DerivedColumnType(table, col)
            Return mSession.ColumnDeclType(table, col)
        End If
        For Each t In mTables.Values.Distinct(StringComparer.OrdinalIgnoreCase)
            Dim d = mSession.ColumnDeclType(t, col)
            If d IsNot Nothing Then Return d
        Next
        For Each t In mDerived.Keys.ToList()
            Dim d = DerivedColumnType(t, col)
            If d IsNot Nothing Then Return d
        Next
        Return Nothing
    End Function

    ''' <summary>The type of a column of a derived table or CTE: its expression's, over all the branches of a UNION.</summary>
    Private Function DerivedColumnType(name As String, col As String) As String
        Dim specs As List(Of QuerySpecification) = Session.Specs(mDerived(name)).ToList()
        If specs.Count = 0 OrElse Not mResolving.Add(name) Then Return Nothing
        Try
            Dim first = specs(0).SelectElements
            For i As Integer = 0 To first.Count - 1
                Dim se = TryCast(first(i), SelectScalarExpression)
                If se Is Nothing Then Continue For
                Dim sc = TryCast(se.Expression, ColumnReferenceExpression)
                Dim n As String = If(se.ColumnName IsNot Nothing, se.ColumnName.Value,
                                     If(sc IsNot Nothing AndAlso sc.MultiPartIdentifier IsNot Nothing, sc.MultiPartIdentifier.Identifiers.Last().Value, Nothing))
                If Not String.Equals(n, col, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim k As Integer = i
                Return Wider(specs.Where(Function(q) k < q.SelectElements.Count AndAlso TypeOf q.SelectElements(k) Is SelectScalarExpression).
                                   Select(Function(q) TypeOfExpression(DirectCast(q.SelectElements(k), SelectScalarExpression).Expression)))
            Next
            Return Nothing
        Finally
            mResolving.Remove(name)
        End Try
    End Function

    ''' <summary>The number types as result columns carry them, from the lowest precedence to the highest.</summary>
    Private Shared ReadOnly NumberTypes As String() = {"bit", "tinyint", "smallint", "int", "bigint", "decimal", "float"}

    ''' <summary>The type of values of several types together (CASE results, UNION columns): the number type of highest precedence.</summary>
    Private Shared Function Wider(types As IEnumerable(Of String)) As String
        Dim rank = Function(c As ResultColumn) If(c Is Nothing, 0, Array.IndexOf(NumberTypes, c.SqlType) + 1)
        Dim result As String = Nothing
        For Each t In types
            If t Is Nothing Then Continue For
            If result Is Nothing Then result = t : Continue For
            Dim a = Session.MapDeclType(result), b = Session.MapDeclType(t)
            If rank(a) = 0 OrElse rank(b) = 0 Then Continue For
            If a.SqlType = "decimal" AndAlso b.SqlType = "decimal" Then
                result = "decimal(38," & Math.Max(a.Scale, b.Scale) & ")"
            ElseIf rank(b) > rank(a) Then
                result = t
            End If
        Next
        Return result
    End Function

    ' ---- statements ----

    ''' <summary>The table behind a name or alias used in the statement.</summary>
    Public Function ResolveTable(nameOrAlias As String) As String
        Dim t As String = Nothing
        If mTables.TryGetValue(nameOrAlias, t) Then Return t
        Return nameOrAlias
    End Function

    Private Class JoinPart
        Public Table As TableReference
        Public JoinText As String
        Public Condition As BooleanExpression
    End Class

    Private Sub Flatten(t As TableReference, parts As List(Of JoinPart))
        If TypeOf t Is QualifiedJoin Then
            Dim q = DirectCast(t, QualifiedJoin)
            Flatten(q.FirstTableReference, parts)
            Dim cnt As Integer = parts.Count
            Flatten(q.SecondTableReference, parts)
            parts(cnt).Condition = q.SearchCondition
            parts(cnt).JoinText = Select_(q.QualifiedJoinType)
        ElseIf TypeOf t Is UnqualifiedJoin Then
            Dim q = DirectCast(t, UnqualifiedJoin)
            Flatten(q.FirstTableReference, parts)
            Dim cnt As Integer = parts.Count
            Flatten(q.SecondTableReference, parts)
            parts(cnt).JoinText = If(q.UnqualifiedJoinType = UnqualifiedJoinType.CrossJoin, " CROSS JOIN ", " , ")
        Else
            parts.Add(New JoinPart With {.Table = t, .JoinText = " , "})
        End If
    End Sub

    Private Shared Function Select_(t As QualifiedJoinType) As String
        Select Case t
            Case QualifiedJoinType.LeftOuter : Return " LEFT JOIN "
            Case QualifiedJoinType.RightOuter : Return " RIGHT JOIN "
            Case QualifiedJoinType.FullOuter : Return " FULL JOIN "
            Case Else : Return " JOIN "
        End Select
    End Function

    Private Shared Function IsTarget(t As TableReference, target As String) As Boolean
        If Not TypeOf t Is NamedTableReference Then Return False
        Dim nt = DirectCast(t, NamedTableReference)
        If nt.Alias IsNot Nothing Then Return String.Equals(nt.Alias.Value, target, StringComparison.OrdinalIgnoreCase)
        Return String.Equals(nt.SchemaObject.BaseIdentifier.Value, target, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>FROM ... of an UPDATE or DELETE without the target table; its join conditions go to extra.</summary>
    Private Function FromWithoutTarget(from As FromClause, target As String, extra As List(Of String), ByRef targetAlias As String) As String
        Dim parts As New List(Of JoinPart)
        For Each t In from.TableReferences
            Flatten(t, parts)
        Next
        Dim idx As Integer = parts.FindIndex(Function(p) IsTarget(p.Table, target))
        If idx >= 0 Then
            Dim nt = DirectCast(parts(idx).Table, NamedTableReference)
            If nt.Alias IsNot Nothing Then targetAlias = nt.Alias.Value
            If parts(idx).Condition IsNot Nothing Then extra.Add(Emit(parts(idx).Condition))
            parts.RemoveAt(idx)
            If idx = 0 AndAlso parts.Count > 0 AndAlso parts(0).Condition IsNot Nothing Then
                extra.Add(Emit(parts(0).Condition))
                parts(0).Condition = Nothing
            End If
        End If
        Dim sb As New StringBuilder()
        For i As Integer = 0 To parts.Count - 1
            If i > 0 Then sb.Append(parts(i).JoinText)
            sb.Append(Emit(parts(i).Table))
            If i > 0 AndAlso parts(i).Condition IsNot Nothing Then sb.Append(" ON ").Append(Emit(parts(i).Condition))
            If i > 0 AndAlso parts(i).Condition Is Nothing AndAlso parts(i).JoinText <> " , " AndAlso parts(i).JoinText <> " CROSS JOIN " Then sb.Append(" ON 1=1")
        Next
        Return sb.ToString()
    End Function

    ''' <summary>A value written into a column of table: into a number column it takes the column's type as SQL Server converts it ('' into an int column is 0).</summary>
    Private Sub Typed(table As String, column As String, e As ScalarExpression)
        Dim t As String = If(table Is Nothing, Nothing, mSession.ColumnDeclType(table, column))
        Dim c = Session.MapDeclType(t)
        If c Is Nothing OrElse TypeOf e Is DefaultLiteral OrElse Not NumberTypes.Contains(c.SqlType) Then Return
        mTyped(e) = t
        Register(e.FirstTokenIndex, e)
    End Sub

    Public Function Update(u As UpdateSpecification) As String
        Dim target As String = DirectCast(u.Target, NamedTableReference).SchemaObject.BaseIdentifier.Value
        Dim table As String = target
        Dim extra As New List(Of String)
        Dim fromText As String = ""
        Dim targetAlias As String = Nothing
        If u.FromClause IsNot Nothing Then
            table = ResolveTable(target)
            fromText = FromWithoutTarget(u.FromClause, target, extra, targetAlias)
        End If
        Dim sets As New List(Of String)
        For Each sc In u.SetClauses
            If TypeOf sc Is AssignmentSetClause Then
                Dim a = DirectCast(sc, AssignmentSetClause)
                ' Assigning to a variable in an UPDATE's SET list is refused here. SQL Server
                ' allows both SET @v = expr and SET @v = column = expr.
                If a.Column Is Nothing Then Throw New TSqlException(0, "SET @variable in UPDATE is not supported by this server.")
                Dim ids = a.Column.MultiPartIdentifier.Identifiers
                Dim col As String = Quote(ids(ids.Count - 1).Value)
                Typed(table, ids(ids.Count - 1).Value, a.NewValue)
                Dim v As String = Emit(a.NewValue)
                Select Case a.AssignmentKind
                    Case AssignmentKind.AddEquals : v = "tsql_add(" & col & ", " & v & ")"
                    Case AssignmentKind.SubtractEquals : v = col & " - (" & v & ")"
                    Case AssignmentKind.MultiplyEquals : v = col & " * (" & v & ")"
                    Case AssignmentKind.DivideEquals : v = col & " / (" & v & ")"
                End Select
                sets.Add(col & " = " & v)
            End If
        Next
        Dim sb As New StringBuilder("UPDATE ")
        sb.Append(Quote(If(mTables.ContainsKey(table), ResolveTable(table), table)))
        If u.FromClause IsNot Nothing Then
            sb.Append(" AS ").Append(Quote(If(targetAlias, target)))
        End If
        sb.Append(" SET ").Append(String.Join(", ", sets))
        If fromText.Trim() <> "" Then sb.Append(" FROM ").Append(fromText)
        If u.WhereClause IsNot Nothing AndAlso u.WhereClause.SearchCondition IsNot Nothing Then extra.Insert(0, Emit(u.WhereClause.SearchCondition))
        If extra.Count > 0 Then sb.Append(" WHERE (").Append(String.Join(") AND (", extra)).Append(")")
        Return sb.ToString()
    End Function

    Public Function Delete(d As DeleteSpecification) As String
        Dim nt = DirectCast(d.Target, NamedTableReference)
        Dim target As String = nt.SchemaObject.BaseIdentifier.Value
        Dim where As String = ""
        If d.WhereClause IsNot Nothing AndAlso d.WhereClause.SearchCondition IsNot Nothing Then where = " WHERE " & Emit(d.WhereClause.SearchCondition)
        If d.FromClause Is Nothing Then Return "DELETE FROM " & TableName(nt.SchemaObject) & where
        Dim table As String = ResolveTable(target)
        Dim fromText As New StringBuilder()
        For Each t In d.FromClause.TableReferences
            If fromText.Length > 0 Then fromText.Append(", ")
            fromText.Append(Emit(t))
        Next
        Return "DELETE FROM " & Quote(table) & " WHERE rowid IN (SELECT " & Quote(target) & ".rowid FROM " & fromText.ToString() & where & ")"
    End Function

    Public Function Insert(ins As InsertSpecification) As String
        Dim sb As New StringBuilder("INSERT INTO ")
        sb.Append(Emit(ins.Target))
        If ins.Columns.Count > 0 Then
            sb.Append(" (")
            sb.Append(String.Join(", ", ins.Columns.Select(Function(c) Quote(c.MultiPartIdentifier.Identifiers.Last().Value))))
            sb.Append(")")
        End If
        sb.Append(" ")
        Dim rows As New List(Of QuerySpecification)
        Dim src = TryCast(ins.InsertSource, SelectInsertSource)
        Dim vt = TryCast(ins.Target, VariableTableReference), nt = TryCast(ins.Target, NamedTableReference)
        Dim table As String = If(vt IsNot Nothing, mSession.TableVariable(vt.Variable.Name.ToLowerInvariant()), If(nt Is Nothing, Nothing, nt.SchemaObject.BaseIdentifier.Value))
        Dim values = If(src IsNot Nothing, Session.Specs(src.Select).Where(Function(q) q.SelectElements.All(Function(e) TypeOf e Is SelectScalarExpression)).Select(Function(q) q.SelectElements.Select(Function(e) DirectCast(e, SelectScalarExpression).Expression)),
                        If(TypeOf ins.InsertSource Is ValuesInsertSource, DirectCast(ins.InsertSource, ValuesInsertSource).RowValues.Select(Function(r) r.ColumnValues.AsEnumerable()), {}))
        For Each r In values
            For i As Integer = 0 To Math.Min(ins.Columns.Count, r.Count) - 1
                Typed(table, ins.Columns(i).MultiPartIdentifier.Identifiers.Last().Value, r(i))
            Next
        Next
        If src IsNot Nothing AndAlso TypeOf src.Select Is BinaryQueryExpression AndAlso ConstantUnion(src.Select, rows) Then
            ' SELECT 1, 'a' UNION ALL SELECT 2, 'b' ...: as VALUES, which has no limit on its rows in SQLite.
            sb.Append("VALUES ")
            sb.Append(String.Join(", ", rows.Select(Function(q) "(" & String.Join(", ", q.SelectElements.Select(Function(e) Emit(DirectCast(e, SelectScalarExpression).Expression))) & ")")))
            Return sb.ToString()
        End If
        sb.Append(Emit(ins.InsertSource))
        Return sb.ToString()
    End Function

    Private Shared Function ConstantUnion(q As QueryExpression, rows As List(Of QuerySpecification)) As Boolean
        If TypeOf q Is BinaryQueryExpression Then
            Dim b = DirectCast(q, BinaryQueryExpression)
            If b.BinaryQueryExpressionType <> BinaryQueryExpressionType.Union OrElse Not b.All OrElse b.OrderByClause IsNot Nothing Then Return False
            Return ConstantUnion(b.FirstQueryExpression, rows) AndAlso ConstantUnion(b.SecondQueryExpression, rows)
        End If
        Dim qs = TryCast(q, QuerySpecification)
        If qs Is Nothing OrElse qs.FromClause IsNot Nothing OrElse qs.WhereClause IsNot Nothing OrElse qs.TopRowFilter IsNot Nothing Then Return False
        If Not qs.SelectElements.All(Function(e) TypeOf e Is SelectScalarExpression) Then Return False
        rows.Add(qs)
        Return True
    End Function

    ''' <summary>A SELECT; with INTO it becomes CREATE TABLE ... AS SELECT.</summary>
    Public Function SelectText(s As SelectStatement, ByRef intoTable As String) As String
        intoTable = Nothing
        If s.Into IsNot Nothing Then
            ' Skip the INTO keyword and the name that follows it.
            Dim k As Integer = s.Into.FirstTokenIndex - 1
            While k > 0 AndAlso mToks(k).TokenType <> TSqlTokenType.Into
                k -= 1
            End While
            For i As Integer = k To s.Into.LastTokenIndex
                mSkip.Add(i)
            Next
            intoTable = s.Into.BaseIdentifier.Value
        End If
        Dim body As String = EmitRange(s.FirstTokenIndex, s.LastTokenIndex, s)
        If TypeOf s.QueryExpression Is QueryParenthesisExpression AndAlso s.QueryExpression.FirstTokenIndex = s.FirstTokenIndex Then body = "SELECT * FROM " & body
        If intoTable IsNot Nothing Then
            Return "CREATE " & If(intoTable.StartsWith("#"), "TEMP ", "") & "TABLE " & Quote(intoTable) & " AS " & body
        End If
        Return body
    End Function

End Class
