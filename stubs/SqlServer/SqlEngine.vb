' Stand-in for the company database server: one session's state (current database, transaction, variables) and the
' small T-SQL interpreter around SQLite: statements are split, IF/ELSE, BEGIN/END, BEGIN TRY/CATCH, DECLARE/SET
' variables, USE, transactions, EXEC, CREATE PROCEDURE and CREATE TRIGGER run here; every other statement is rewritten
' (SqlRewriter) and run on SQLite. What SQLite cannot run comes back as the server's error.
Imports System.Data
Imports Mono.Data.Sqlite

Public Class SqlEngine
    Implements IRewriteContext, IDisposable

    Private Shared _lastSession As Integer = 50
    Private ReadOnly _store As DatabaseStore
    Private ReadOnly _login As String
    Private ReadOnly _program As String
    Private ReadOnly _sessionId As Integer
    Private _conn As SqliteConnection
    Private _database As String
    Private ReadOnly _attached As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private _tranCount As Integer
    Private _browseMode As Boolean
    Private _formatOnly As Boolean
    Private _vars As Dictionary(Of String, Object)
    Private _stringVars As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Private Shared ReadOnly StartWords As New HashSet(Of String)({"SELECT", "INSERT", "UPDATE", "DELETE", "IF", "ELSE", "BEGIN", "END", "DECLARE", "SET", "EXEC", "EXECUTE", "CREATE", "DROP", "ALTER", "TRUNCATE", "USE", "PRINT", "RETURN", "COMMIT", "ROLLBACK", "RAISERROR", "WHILE", "GRANT", "DENY", "REVOKE", "SAVE"}, StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly OtherStartWords As New HashSet(Of String)({"WITH", "MERGE", "DBCC", "BACKUP", "RESTORE", "KILL", "WAITFOR", "GOTO", "OPEN", "FETCH", "CLOSE", "DEALLOCATE", "CHECKPOINT", "BREAK", "CONTINUE", "THROW", "BULK", "RECONFIGURE", "SHUTDOWN", "PRAGMA", "REPLACE", "VACUUM", "ANALYZE", "EXPLAIN"}, StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly TextTypes As String() = {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}

    Public Sub New(store As DatabaseStore, login As String, program As String)
        _store = store
        _login = login
        _program = program
        _sessionId = Threading.Interlocked.Increment(_lastSession)
    End Sub

    ' ---- IRewriteContext ----

    Public ReadOnly Property CurrentDatabase As String Implements IRewriteContext.CurrentDatabase
        Get
            Return _database
        End Get
    End Property

    Public ReadOnly Property LoginName As String Implements IRewriteContext.LoginName
        Get
            Return _login
        End Get
    End Property

    Public ReadOnly Property ProgramName As String Implements IRewriteContext.ProgramName
        Get
            Return _program
        End Get
    End Property

    Public ReadOnly Property SessionId As Integer Implements IRewriteContext.SessionId
        Get
            Return _sessionId
        End Get
    End Property

    Public ReadOnly Property TransactionCount As Integer Implements IRewriteContext.TransactionCount
        Get
            Return _tranCount
        End Get
    End Property

    Public Function IsStringVariable(name As String) As Boolean Implements IRewriteContext.IsStringVariable
        If _stringVars.Contains(name) Then Return True
        Dim v As Object = Nothing
        Return _vars IsNot Nothing AndAlso _vars.TryGetValue(name, v) AndAlso TypeOf v Is String
    End Function

    Public Function SchemaOf(database As String) As String Implements IRewriteContext.SchemaOf
        If database.Equals(_database, StringComparison.OrdinalIgnoreCase) Then Return ""
        Dim schemaAlias As String = Nothing
        If _attached.TryGetValue(database, schemaAlias) Then Return schemaAlias
        Attach(database)
        Return _attached(database)
    End Function

    Public Function IsDatabase(name As String) As Boolean Implements IRewriteContext.IsDatabase
        Try
            SchemaOf(name)
            Return True
        Catch ex As SqlError
            Return False
        End Try
    End Function

    ' ---- databases ----

    Public Sub UseDatabase(name As String, Optional create As Boolean = False)
        If _tranCount > 0 AndAlso _conn IsNot Nothing Then
            Throw New SqlError(574, "USE cannot switch the database inside an open transaction in this server.")
        End If
        Dim file As String = _store.FileOf(name, create)
        Dim conn As New SqliteConnection(DatabaseStore.ConnectionString(file))
        conn.Open()
        If _conn IsNot Nothing Then _conn.Dispose()
        _conn = conn
        _database = name
        _attached.Clear()
        Exec("CREATE TABLE IF NOT EXISTS main.__procedures " & DatabaseStore.ProceduresColumns)
        Exec("CREATE TABLE IF NOT EXISTS main.__triggers " & DatabaseStore.TriggersColumns)
        Exec("CREATE TABLE IF NOT EXISTS main.__extended_properties " & DatabaseStore.ExtendedPropertiesColumns)
        CreateCatalogViews("main", "", name)
        CreateCatalogViews("temp", "tempdb$", "tempdb")
        ' The other databases are attached now, so that a statement inside a transaction can name them.
        For Each other In _store.DatabaseNames()
            If _attached.Count >= 8 Then Exit For
            If Not other.Equals(name, StringComparison.OrdinalIgnoreCase) Then Attach(other)
        Next
    End Sub

    Private Sub Attach(database As String)
        Dim file As String = _store.FileOf(database)
        Dim schemaAlias As String = database.ToUpperInvariant()
        Try
            Using cmd = _conn.CreateCommand()
                cmd.CommandText = "ATTACH DATABASE @file AS """ & schemaAlias & """"
                cmd.Parameters.Add(New SqliteParameter("@file", file))
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw New SqlError(SqlError.General, "Database '" & database & "' cannot be opened here: " & CleanMessage(ex))
        End Try
        _attached(database) = schemaAlias
        Exec("CREATE TABLE IF NOT EXISTS """ & schemaAlias & """.__procedures " & DatabaseStore.ProceduresColumns)
        Exec("CREATE TABLE IF NOT EXISTS """ & schemaAlias & """.__triggers " & DatabaseStore.TriggersColumns)
        Exec("CREATE TABLE IF NOT EXISTS """ & schemaAlias & """.__extended_properties " & DatabaseStore.ExtendedPropertiesColumns)
        CreateCatalogViews(schemaAlias, schemaAlias & "$", database)
    End Sub

    ''' <summary>The catalog views the add-in reads (sysobjects, syscolumns, systypes, sys.*, INFORMATION_SCHEMA.*), over SQLite's own.</summary>
    Private Sub CreateCatalogViews(schema As String, prefix As String, database As String)
        Dim procedures As String = If(schema = "temp", "SELECT NULL AS name, NULL AS rowid, NULL AS body, NULL AS params, NULL AS modified WHERE 0", "SELECT name, rowid, body, params, modified FROM """ & schema & """.__procedures")
        Dim s As String = """" & schema & """"
        Dim triggers As String = If(schema = "temp", "SELECT NULL AS name, NULL AS rowid WHERE 0", "SELECT name, rowid FROM " & s & ".__triggers")
        Dim db As String = "'" & database.Replace("'", "''") & "'"
        Dim objects As String = "SELECT m.name AS name, m.rowid AS id, CASE m.type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' WHEN 'trigger' THEN 'TR' ELSE 'K' END AS xtype FROM " & s & ".sqlite_master m WHERE m.name NOT LIKE 'sqlite%' AND m.name NOT IN ('__procedures', '__triggers', '__extended_properties') UNION ALL SELECT p.name, 1000000 + p.rowid, 'P' FROM (" & procedures & ") p UNION ALL SELECT g.name, 2000000 + g.rowid, 'TR' FROM (" & triggers & ") g"
        Dim columns As String = "SELECT m.rowid AS id, m.name AS table_name, c.name AS name, c.type AS type, c.cid + 1 AS colid, c.""notnull"" AS nn, c.dflt_value AS dflt FROM " & s & ".sqlite_master m JOIN pragma_table_info(m.name, '" & schema & "') c WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT IN ('__procedures', '__triggers', '__extended_properties')"
        ' A procedure's parameters are its columns in syscolumns (tsql_param reads them from its parameter list).
        Dim parameters As String = "SELECT 1000000 + p.rowid AS id, p.name AS table_name, tsql_param(p.params, n.n, 'name') AS name, tsql_param(p.params, n.n, 'type') AS type, n.n AS colid, 0 AS nn, NULL AS dflt, tsql_param(p.params, n.n, 'output') AS isout FROM (" & procedures & ") p JOIN (WITH RECURSIVE k(n) AS (SELECT 1 UNION ALL SELECT n + 1 FROM k WHERE n < 256) SELECT n FROM k) n ON tsql_param(p.params, n.n, 'name') IS NOT NULL"
        Dim typed As String = "SELECT c.*, t.xusertype, t.length AS typelength, CASE WHEN instr(c.type, '(') > 0 THEN CAST(substr(c.type, instr(c.type, '(') + 1) AS INTEGER) * CASE WHEN t.name IN ('nchar','nvarchar') THEN 2 ELSE 1 END END AS declared, t.name IN ('char','varchar','nchar','nvarchar','text','ntext','sysname') AS ischar FROM (SELECT *, 0 AS isout FROM (" & columns & ") UNION ALL " & parameters & ") c LEFT JOIN (" & SystemTypes & ") t ON t.name = lower(trim(CASE WHEN instr(c.type, '(') > 0 THEN substr(c.type, 1, instr(c.type, '(') - 1) ELSE c.type END))"
        Dim views As New Dictionary(Of String, String) From {
            {"sysobjects", "SELECT name, id, xtype, xtype AS type, 1 AS uid, 0 AS parent_obj FROM (" & objects & ")"},
            {"syscolumns", "SELECT id, name, xusertype AS xtype, xusertype, COALESCE(declared, typelength, 0) AS length, CASE WHEN ischar THEN 872468488 END AS collationid, isout AS isoutparam, colid, CASE nn WHEN 1 THEN 0 ELSE 1 END AS isnullable FROM (" & typed & ")"},
            {"systypes", SystemTypes},
            {"sys_objects", "SELECT name, id AS object_id, xtype AS type, CASE xtype WHEN 'U' THEN 'USER_TABLE' WHEN 'V' THEN 'VIEW' WHEN 'P' THEN 'SQL_STORED_PROCEDURE' WHEN 'TR' THEN 'SQL_TRIGGER' ELSE 'INDEX' END AS type_desc, 1 AS schema_id FROM (" & objects & ")"},
            {"sys_tables", "SELECT name, id AS object_id, 1 AS schema_id FROM (" & objects & ") WHERE xtype = 'U'"},
            {"sys_parameters", "SELECT id AS object_id, name, colid AS parameter_id, isout AS is_output, 0 AS precision, 0 AS has_default_value, NULL AS default_value FROM (" & parameters & ")"},
            {"sys_procedures", "SELECT name, 1000000 + rowid AS object_id, 1 AS schema_id, 'P' AS type, 'SQL_STORED_PROCEDURE' AS type_desc, modified AS create_date, modified AS modify_date, 0 AS is_ms_shipped FROM (" & procedures & ")"},
            {"sys_views", "SELECT name, id AS object_id, 1 AS schema_id, 'V' AS type, 'VIEW' AS type_desc, NULL AS create_date, NULL AS modify_date, 0 AS is_ms_shipped FROM (" & objects & ") WHERE xtype = 'V'"},
            {"sys_sql_modules", "SELECT 1000000 + rowid AS object_id, 'CREATE PROCEDURE ' || name || ' ' || IFNULL(params, '') || ' AS ' || body AS definition FROM (" & procedures & ") UNION ALL SELECT rowid, sql FROM " & s & ".sqlite_master WHERE type = 'view'"},
            {"sys_extended_properties", If(schema = "temp", "SELECT 1 AS class, NULL AS major_id, 0 AS minor_id, NULL AS name, NULL AS value WHERE 0", "SELECT class, major_id, minor_id, name, value FROM " & s & ".__extended_properties")},
            {"sys_dm_exec_cached_plans", "SELECT NULL AS plan_handle, NULL AS objid WHERE 0"},
            {"sys_columns", "SELECT id AS object_id, name, colid AS column_id, CASE nn WHEN 1 THEN 0 ELSE 1 END AS is_nullable FROM (" & columns & ")"},
            {"INFORMATION_SCHEMA_TABLES", "SELECT " & db & " AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE xtype WHEN 'V' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM (" & objects & ") WHERE xtype IN ('U','V')"},
            {"INFORMATION_SCHEMA_COLUMNS", "SELECT " & db & " AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, table_name AS TABLE_NAME, name AS COLUMN_NAME, colid AS ORDINAL_POSITION, dflt AS COLUMN_DEFAULT, CASE nn WHEN 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, lower(CASE WHEN instr(type, '(') > 0 THEN trim(substr(type, 1, instr(type, '(') - 1)) ELSE type END) AS DATA_TYPE, CASE WHEN instr(type, '(') > 0 THEN CAST(substr(type, instr(type, '(') + 1) AS INTEGER) END AS CHARACTER_MAXIMUM_LENGTH FROM (" & columns & ")"},
            {"INFORMATION_SCHEMA_ROUTINES", "SELECT " & db & " AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME, 'PROCEDURE' AS ROUTINE_TYPE, body AS ROUTINE_DEFINITION FROM (" & procedures & ")"}
        }
        For Each v In views
            Exec("CREATE TEMP VIEW IF NOT EXISTS """ & prefix & v.Key & """ AS " & v.Value)
        Next
    End Sub

    ' The server's data types as systypes lists them: name, type number, largest length in bytes.
    Private Const SystemTypes As String = "SELECT column1 AS name, column2 AS xusertype, column3 AS length FROM (VALUES ('bit', 104, 1), ('tinyint', 48, 1), ('smallint', 52, 2), ('int', 56, 4), ('bigint', 127, 8), ('decimal', 106, 17), ('numeric', 108, 17), ('money', 60, 8), ('smallmoney', 122, 4), ('float', 62, 8), ('real', 59, 4), ('datetime', 61, 8), ('smalldatetime', 58, 4), ('date', 40, 3), ('char', 175, 8000), ('varchar', 167, 8000), ('text', 35, 16), ('nchar', 239, 8000), ('nvarchar', 231, 8000), ('ntext', 99, 16), ('binary', 173, 8000), ('varbinary', 165, 8000), ('image', 34, 16), ('uniqueidentifier', 36, 16), ('sysname', 256, 256))"

    Private Sub Exec(sql As String)
        Using cmd = _conn.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A pooled connection handed out again: its transaction ends and it goes back to the login database.</summary>
    Public Sub Reset(loginDatabase As String)
        _browseMode = False
        _formatOnly = False
        If _tranCount > 0 Then RollbackTransaction()
        If Not String.Equals(_database, loginDatabase, StringComparison.OrdinalIgnoreCase) Then UseDatabase(loginDatabase)
    End Sub

    ' ---- transactions ----

    Public Sub BeginTransaction()
        If _tranCount = 0 Then Exec("BEGIN")
        _tranCount += 1
    End Sub

    Public Sub CommitTransaction()
        If _tranCount = 0 Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _tranCount -= 1
        If _tranCount = 0 Then Exec("COMMIT")
    End Sub

    Public Sub RollbackTransaction()
        If _tranCount = 0 Then Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _tranCount = 0
        Exec("ROLLBACK")
    End Sub

    ' ---- batches ----

    Private Class ReturnSignal
        Inherits Exception
        Public ReadOnly Value As Integer
        Public Sub New(value As Integer)
            Me.Value = value
        End Sub
    End Class

    Private Class Statement
        Public Tokens As List(Of Token)
        Public Children As List(Of Statement)
        Public Condition As List(Of Token)
        Public ThenPart As Statement
        Public ElsePart As Statement
        Public CatchPart As Statement
    End Class

    Public Sub ExecuteBatch(sql As String, vars As Dictionary(Of String, Object), sink As TokenSink)
        Dim saved = _vars, savedTypes = _stringVars
        _vars = vars
        _stringVars = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Try
            For Each part In SplitGo(sql)
                Dim tokens As List(Of Token) = Tokenize(part)
                If StartsWithProcedureName(tokens) Then tokens.Insert(0, New Token(TokenKind.Word, "EXEC"))
                Dim i As Integer = 0
                While i < tokens.Count
                    Dim st As Statement = ParseOne(tokens, i)
                    If st IsNot Nothing Then Run(st, sink)
                End While
            Next
        Catch ex As ReturnSignal
        Finally
            _vars = saved
            _stringVars = savedTypes
        End Try
    End Sub

    ''' <summary>A batch that starts with a procedure's name, alone or before its arguments, runs it as EXEC does.</summary>
    Private Shared Function StartsWithProcedureName(t As List(Of Token)) As Boolean
        If t.Count = 0 OrElse Not t(0).IsName OrElse StartWords.Contains(t(0).Text) OrElse OtherStartWords.Contains(t(0).Text) Then Return False
        Dim k As Integer = 1
        While k < t.Count AndAlso t(k).IsSym(".")
            k += If(k + 1 < t.Count AndAlso t(k + 1).IsName, 2, 1)
        End While
        Return k >= t.Count OrElse t(k).IsSym(";") OrElse t(k).IsSym("-") OrElse t(k).Kind = TokenKind.Str OrElse t(k).Kind = TokenKind.Num OrElse t(k).Kind = TokenKind.Var
    End Function

    Private Function ParseOne(t As List(Of Token), ByRef i As Integer) As Statement
        While i < t.Count AndAlso t(i).IsSym(";")
            i += 1
        End While
        If i >= t.Count Then Return Nothing
        Dim first = t(i)
        If first.IsWord("END", "ELSE") Then
            Throw New SqlError(156, "Incorrect syntax near the keyword '" & first.Text & "'.")
        End If
        If first.IsWord("IF") Then
            Dim st As New Statement
            Dim e As Integer = StatementEnd(t, i + 1, "IF")
            st.Condition = t.GetRange(i + 1, e - i - 1)
            i = e
            st.ThenPart = ParseOne(t, i)
            If i < t.Count AndAlso t(i).IsWord("ELSE") Then
                i += 1
                st.ElsePart = ParseOne(t, i)
            End If
            Return st
        End If
        If first.IsWord("BEGIN") AndAlso Not (i + 1 < t.Count AndAlso t(i + 1).IsWord("TRAN", "TRANSACTION", "DISTRIBUTED")) Then
            Dim isTry As Boolean = i + 1 < t.Count AndAlso t(i + 1).IsWord("TRY")
            Dim st As New Statement With {.Children = ParseBlock(t, i, If(isTry, "TRY", Nothing))}
            If isTry AndAlso i + 1 < t.Count AndAlso t(i).IsWord("BEGIN") AndAlso t(i + 1).IsWord("CATCH") Then
                st.CatchPart = New Statement With {.Children = ParseBlock(t, i, "CATCH")}
            End If
            Return st
        End If
        If first.IsWord("CREATE", "ALTER") AndAlso i + 1 < t.Count AndAlso t(i + 1).IsWord("PROCEDURE", "PROC", "FUNCTION", "TRIGGER", "VIEW") Then
            ' As SQL Server, such a statement runs only as the first of its batch (comments aside).
            If t.Take(i).Any(Function(x) Not x.IsSym(";")) Then
                Dim kind As String = If(t(i + 1).IsWord("PROC"), "PROCEDURE", t(i + 1).Text.ToUpperInvariant())
                Throw New SqlError(111, "'" & If(kind = "PROCEDURE", "CREATE/ALTER", first.Text.ToUpperInvariant()) & " " & kind & "' must be the first statement in a query batch.")
            End If
            Dim all As New Statement With {.Tokens = t.GetRange(i, t.Count - i)}
            i = t.Count
            Return all
        End If
        Dim stopAt As Integer = StatementEnd(t, i + 1, first.Text.ToUpperInvariant())
        ' As SQL Server, DROP TRIGGER and DROP PROCEDURE name no database (error 166), even in an IF that does not run.
        If first.IsWord("DROP") AndAlso i + 1 < stopAt AndAlso t(i + 1).IsWord("TRIGGER", "PROCEDURE", "PROC") AndAlso
           SplitCommas(t, i + 2, stopAt).Any(Function(n) n.Where(Function(x) x.IsSym(".")).Count() >= 2) Then
            Throw New SqlError(166, "'DROP " & If(t(i + 1).IsWord("TRIGGER"), "TRIGGER", "PROCEDURE") & "' does not allow specifying the database name as a prefix to the object name.", 15)
        End If
        Dim simple As New Statement With {.Tokens = t.GetRange(i, stopAt - i)}
        i = stopAt
        Return simple
    End Function

    Private Function ParseBlock(t As List(Of Token), ByRef i As Integer, kind As String) As List(Of Statement)
        i += If(kind Is Nothing, 1, 2)
        Dim list As New List(Of Statement)
        Do
            While i < t.Count AndAlso t(i).IsSym(";")
                i += 1
            End While
            If i >= t.Count Then Throw New SqlError(102, "Incorrect syntax: BEGIN without END.")
            If t(i).IsWord("END") Then
                i += If(kind IsNot Nothing AndAlso i + 1 < t.Count AndAlso t(i + 1).IsWord(kind), 2, 1)
                Return list
            End If
            list.Add(ParseOne(t, i))
        Loop
    End Function

    ''' <summary>Where a statement that starts with the given word ends: at ';' or at the next statement's first word.</summary>
    Private Function StatementEnd(t As List(Of Token), from As Integer, kind As String) As Integer
        Dim depth As Integer = 0, cases As Integer = 0
        Dim sawSelect As Boolean = kind = "SELECT", sawSet As Boolean = False, sawValues As Boolean = False, sawMain As Boolean = False
        Dim j As Integer = from
        While j < t.Count
            Dim x = t(j)
            If x.IsSym("(") Then
                depth += 1
            ElseIf x.IsSym(")") Then
                depth -= 1
            ElseIf depth = 0 Then
                If x.IsSym(";") Then Return j
                If x.IsWord("CASE") Then
                    cases += 1
                ElseIf x.IsWord("END") AndAlso cases > 0 Then
                    cases -= 1
                ElseIf x.IsWord("VALUES") Then
                    sawValues = True
                ElseIf x.Kind = TokenKind.Word AndAlso StartWords.Contains(x.Text) AndAlso Not (x.IsWord("ELSE") AndAlso cases > 0) Then
                    Dim prev As Token = If(j > from, t(j - 1), Nothing)
                    Dim goesOn As Boolean = False
                    If kind = "WITH" AndAlso Not sawMain AndAlso x.IsWord("SELECT", "INSERT", "UPDATE", "DELETE") Then
                        ' WITH name AS (...) SELECT ...: the common table expression's own statement.
                        goesOn = True
                        sawMain = True
                    ElseIf x.IsWord("SELECT") Then
                        goesOn = (prev IsNot Nothing AndAlso prev.IsWord("UNION", "ALL", "EXCEPT", "INTERSECT")) OrElse
                                 (kind = "INSERT" AndAlso Not sawSelect AndAlso Not sawValues) OrElse kind = "CREATE"
                        If goesOn Then sawSelect = True
                    ElseIf x.IsWord("SET") Then
                        goesOn = (kind = "UPDATE" AndAlso Not sawSet) OrElse kind = "ALTER"
                        sawSet = True
                    ElseIf x.IsWord("EXEC", "EXECUTE") Then
                        goesOn = kind = "INSERT" AndAlso Not sawValues
                    ElseIf x.IsWord("DROP") Then
                        goesOn = kind = "ALTER"
                    ElseIf x.IsWord("DELETE", "UPDATE") Then
                        goesOn = prev IsNot Nothing AndAlso prev.IsWord("ON")
                    ElseIf x.IsWord("IF") Then
                        goesOn = prev IsNot Nothing AndAlso prev.IsWord("TABLE", "VIEW", "INDEX", "TRIGGER")
                    End If
                    If Not goesOn Then Return j
                End If
            End If
            j += 1
        End While
        Return j
    End Function

    Private Sub Run(st As Statement, sink As TokenSink)
        If st.Condition IsNot Nothing Then
            Dim cond As New List(Of Token)
            cond.AddRange(Tokenize("SELECT CASE WHEN ("))
            cond.AddRange(st.Condition)
            cond.AddRange(Tokenize(") THEN 1 ELSE 0 END"))
            If Convert.ToInt64(Scalar(cond)) = 1 Then
                If st.ThenPart IsNot Nothing Then Run(st.ThenPart, sink)
            ElseIf st.ElsePart IsNot Nothing Then
                Run(st.ElsePart, sink)
            End If
        ElseIf st.Children IsNot Nothing Then
            Try
                For Each c In st.Children
                    Run(c, sink)
                Next
            Catch ex As SqlError When st.CatchPart IsNot Nothing
                Run(st.CatchPart, sink)
            End Try
        Else
            RunSimple(st.Tokens, sink)
        End If
    End Sub

    Private Sub RunSimple(t As List(Of Token), sink As TokenSink)
        Dim first = t(0)
        Dim second As Token = If(t.Count > 1, t(1), Nothing)
        If first.IsWord("USE") AndAlso second IsNot Nothing Then
            UseDatabase(second.Name)
        ElseIf first.IsWord("SET") Then
            ' SET @var = expr assigns; SET NOCOUNT, ANSI_*, DATEFORMAT, XACT_ABORT ... are session options SQLite lacks.
            If second IsNot Nothing AndAlso second.Kind = TokenKind.Var AndAlso t.Count > 3 Then
                Dim expr As New List(Of Token) From {New Token(TokenKind.Word, "SELECT")}
                If t(2).IsSym("+=") OrElse t(2).IsSym("-=") Then
                    ' SET @x += y is SET @x = @x + y.
                    expr.Add(second)
                    expr.Add(New Token(TokenKind.Sym, t(2).Text.Substring(0, 1)))
                End If
                expr.AddRange(t.Skip(3))
                _vars(second.Text) = Scalar(expr)
            ElseIf second IsNot Nothing AndAlso second.IsWord("NO_BROWSETABLE") Then
                _browseMode = t.Count > 2 AndAlso t(2).IsWord("ON")
            ElseIf second IsNot Nothing AndAlso second.IsWord("FMTONLY") Then
                _formatOnly = t.Count > 2 AndAlso t(2).IsWord("ON")
            End If
        ElseIf first.IsWord("DECLARE") Then
            DeclareVariables(t)
        ElseIf first.IsWord("BEGIN") Then
            BeginTransaction()
        ElseIf first.IsWord("COMMIT") Then
            CommitTransaction()
        ElseIf first.IsWord("ROLLBACK") Then
            RollbackTransaction()
        ElseIf first.IsWord("CREATE") AndAlso second IsNot Nothing AndAlso second.IsWord("DATABASE") AndAlso t.Count > 2 Then
            If _store.DatabaseNames().Contains(t(2).Name, StringComparer.OrdinalIgnoreCase) Then
                Throw New SqlError(1801, "Database '" & t(2).Name & "' already exists. Choose a different database name.")
            End If
            _store.FileOf(t(2).Name, True)
        ElseIf first.IsWord("SAVE", "GRANT", "DENY", "REVOKE") Then
            ' Savepoints and permissions: accepted; SQLite has no users to grant to.
        ElseIf first.IsWord("PRINT") Then
            Dim expr As New List(Of Token) From {New Token(TokenKind.Word, "SELECT")}
            expr.AddRange(t.Skip(1))
            sink.Info(Convert.ToString(Scalar(expr)))
        ElseIf first.IsWord("RAISERROR") Then
            Dim args = SplitCommas(t, 2, Closing(t, 1))
            Dim message As String = Convert.ToString(Scalar(New List(Of Token)({New Token(TokenKind.Word, "SELECT")}.Concat(args(0)))))
            Dim severity As Integer = If(args.Count > 1, CInt(Scalar(New List(Of Token)({New Token(TokenKind.Word, "SELECT")}.Concat(args(1))))), 16)
            If severity > 10 Then Throw New SqlError(50000, message, severity)
            sink.Info(message)
        ElseIf first.IsWord("RETURN") Then
            Dim value As Integer = 0
            If t.Count > 1 Then
                Dim expr As New List(Of Token) From {New Token(TokenKind.Word, "SELECT")}
                expr.AddRange(t.Skip(1))
                value = CInt(Scalar(expr))
            End If
            Throw New ReturnSignal(value)
        ElseIf first.IsWord("EXEC", "EXECUTE") Then
            ExecStatement(t, sink)
        ElseIf first.IsWord("CREATE", "ALTER") AndAlso second IsNot Nothing AndAlso second.IsWord("PROCEDURE", "PROC") Then
            CreateProcedure(t, first.IsWord("ALTER"))
        ElseIf first.IsWord("CREATE") AndAlso second IsNot Nothing AndAlso second.IsWord("TRIGGER") Then
            CreateTrigger(t)
        ElseIf first.IsWord("CREATE", "ALTER") AndAlso second IsNot Nothing AndAlso second.IsWord("FUNCTION", "TRIGGER") Then
            Throw New SqlError(SqlError.General, "CREATE " & second.Text.ToUpperInvariant() & " with a T-SQL body cannot run on this server (SQLite).")
        ElseIf first.IsWord("DROP") AndAlso second IsNot Nothing AndAlso second.IsWord("PROCEDURE", "PROC") Then
            Dim name As String = t(t.Count - 1).Name
            If Query(Tokenize("DELETE FROM __procedures WHERE name = " & Token.Literal(name).Text), False).RowsAffected = 0 AndAlso Not t.Any(Function(x) x.IsWord("EXISTS")) Then
                Throw New SqlError(3701, "Cannot drop the procedure '" & name & "', because it does not exist or you do not have permission.")
            End If
        ElseIf first.IsWord("TRUNCATE") AndAlso second IsNot Nothing AndAlso second.IsWord("TABLE") Then
            Dim del As New List(Of Token)(Tokenize("DELETE FROM"))
            del.AddRange(t.Skip(2))
            Query(del, False)
        ElseIf first.IsWord("SELECT") AndAlso AssignsVariables(t) Then
            SelectIntoVariables(t)
        ElseIf first.IsWord("ALTER") AndAlso second IsNot Nothing AndAlso second.IsWord("TABLE") AndAlso AddsSeveralColumns(t) Then
            ' ALTER TABLE t ADD a int, b int: SQLite adds one column a statement.
            Dim add As Integer = t.FindIndex(Function(x) x.IsWord("ADD"))
            For Each column In SplitCommas(t, add + 1, t.Count)
                Query(t.GetRange(0, add + 1).Concat(column).ToList(), False)
            Next
        ElseIf _formatOnly AndAlso Not first.IsWord("SELECT") Then
            ' SET FMTONLY ON: only the shape of results is asked for; nothing else runs.
        Else
            Dim r As QueryResult = Query(t, True)
            If r.Names IsNot Nothing Then
                If _formatOnly Then r.Rows.Clear()
                sink.Rows(r.Names, r.Types, r.Rows, r.Sources)
            ElseIf first.IsWord("INSERT", "UPDATE", "DELETE") Then
                sink.Count(r.RowsAffected)
            Else
                sink.Done()
            End If
        End If
    End Sub

    Private Shared Function AddsSeveralColumns(t As List(Of Token)) As Boolean
        Dim add As Integer = t.FindIndex(Function(x) x.IsWord("ADD"))
        If add < 0 OrElse add + 1 >= t.Count OrElse t(add + 1).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then Return False
        Return SplitCommas(t, add + 1, t.Count).Count > 1
    End Function

    Private Sub DeclareVariables(t As List(Of Token))
        For Each item In SplitCommas(t, 1, t.Count)
            If item.Count < 2 OrElse item(0).Kind <> TokenKind.Var Then Continue For
            Dim name As String = item(0).Text
            Dim typeAt As Integer = If(item(1).IsWord("AS"), 2, 1)
            If typeAt < item.Count AndAlso TextTypes.Contains(item(typeAt).Name.ToLowerInvariant()) Then _stringVars.Add(name) Else _stringVars.Remove(name)
            Dim eq As Integer = item.FindIndex(Function(x) x.IsSym("="))
            If eq > 0 Then
                Dim expr As New List(Of Token) From {New Token(TokenKind.Word, "SELECT")}
                expr.AddRange(item.Skip(eq + 1))
                _vars(name) = Scalar(expr)
            Else
                _vars(name) = DBNull.Value
            End If
        Next
    End Sub

    ''' <summary>The tokens of TOP n or TOP (n) after SELECT, or 0.</summary>
    Private Shared Function TopLength(t As List(Of Token)) As Integer
        If t.Count > 2 AndAlso t(1).IsWord("TOP") Then Return If(t(2).IsSym("("), Closing(t, 2), 2)
        Return 0
    End Function

    Private Shared Function AssignsVariables(t As List(Of Token)) As Boolean
        Dim k As Integer = 1 + TopLength(t)
        Return k + 1 < t.Count AndAlso t(k).Kind = TokenKind.Var AndAlso t(k + 1).IsSym("=")
    End Function

    ''' <summary>SELECT [TOP n] @a = x, @b = y FROM ...: the last row's values go into the variables; nothing is sent.</summary>
    Private Sub SelectIntoVariables(t As List(Of Token))
        Dim top As Integer = TopLength(t)

        Dim fromAt As Integer = t.Count
        Dim depth As Integer = 0
        For k As Integer = 1 To t.Count - 1
            If t(k).IsSym("(") Then depth += 1
            If t(k).IsSym(")") Then depth -= 1
            If depth = 0 AndAlso t(k).IsWord("FROM", "WHERE", "ORDER", "GROUP") Then fromAt = k : Exit For
        Next
        Dim targets As New List(Of String)
        Dim q As New List(Of Token)(t.GetRange(0, 1 + top))
        For Each item In SplitCommas(t, 1 + top, fromAt)
            If q.Count > 1 + top Then q.Add(New Token(TokenKind.Sym, ",", False))
            targets.Add(item(0).Text)
            q.AddRange(item.Skip(2))
        Next
        q.AddRange(t.Skip(fromAt))
        Dim r As QueryResult = Query(q, False)
        If r.Rows IsNot Nothing AndAlso r.Rows.Count > 0 Then
            Dim last As Object() = r.Rows(r.Rows.Count - 1)
            For k As Integer = 0 To targets.Count - 1
                _vars(targets(k)) = last(k)
            Next
        End If
    End Sub

    ' ---- procedures ----

    Private Class ProcedureParameter
        Public Name As String
        Public IsText As Boolean
        Public DefaultValue As List(Of Token)
    End Class

    ''' <summary>
    ''' CREATE TRIGGER name ON table FOR|AFTER events AS body keeps the trigger in the __triggers table of the current
    ''' database, where sysobjects lists it. As SQL Server, it refuses a name with a database (error 166) and a table of
    ''' another database (error 2108). It is not fired: no job here changes a table that has one.
    ''' </summary>
    Private Sub CreateTrigger(t As List(Of Token))
        Dim onAt As Integer = t.FindIndex(Function(x) x.IsWord("ON"))
        Dim forAt As Integer = t.FindIndex(Function(x) x.IsWord("FOR", "AFTER"))
        Dim asAt As Integer = t.FindIndex(Function(x) x.IsWord("AS"))
        If onAt < 3 OrElse forAt < onAt OrElse asAt < forAt Then Throw New SqlError(156, "Incorrect syntax near the keyword 'TRIGGER'.")
        If t.GetRange(2, onAt - 2).Where(Function(x) x.IsSym(".")).Count() >= 2 Then
            Throw New SqlError(166, "'CREATE/ALTER TRIGGER' does not allow specifying the database name as a prefix to the object name.", 15)
        End If
        Dim name As String = t(onAt - 1).Name
        Dim table As List(Of Token) = t.GetRange(onAt + 1, forAt - onAt - 1).Where(Function(x) Not x.IsSym(".")).ToList()
        If table.Count >= 3 AndAlso SchemaOf(table(0).Name) <> "" Then
            Throw New SqlError(2108, "Cannot create trigger on '" & Join(t.GetRange(onAt + 1, forAt - onAt - 1)) & "' as the target is not in the current database.", 15)
        End If
        Query(Tokenize("INSERT INTO __triggers (name, tbl, events, body) VALUES (" & Token.Literal(name).Text & ", " & Token.Literal(table.Last().Name).Text & ", " &
                       Token.Literal(Join(t.GetRange(forAt + 1, asAt - forAt - 1))).Text & ", " & Token.Literal(Join(t.Skip(asAt + 1))).Text & ")"), False)
    End Sub

    ''' <summary>CREATE PROCEDURE keeps the procedure's parameters and body in the database's __procedures table.</summary>
    Private Sub CreateProcedure(t As List(Of Token), replace As Boolean)
        Dim k As Integer = 2
        Dim nameParts As New List(Of Token) From {t(k)}
        While k + 2 < t.Count AndAlso t(k + 1).IsSym(".")
            k += 2
            nameParts.Add(t(k))
        End While
        Dim name As String = nameParts(nameParts.Count - 1).Name
        ' The AS that starts the body is the first one outside parentheses after the parameter list.
        Dim depth As Integer = 0
        Dim asAt As Integer = -1
        For j As Integer = k + 1 To t.Count - 1
            If t(j).IsSym("(") Then depth += 1
            If t(j).IsSym(")") Then depth -= 1
            If depth = 0 AndAlso t(j).IsWord("AS") AndAlso (j = k + 1 OrElse Not t(j - 1).Kind = TokenKind.Var) Then asAt = j : Exit For
        Next
        If asAt < 0 Then Throw New SqlError(156, "Incorrect syntax near the keyword 'PROCEDURE': AS expected.")
        Dim params As List(Of Token) = t.GetRange(k + 1, asAt - k - 1)
        If params.Count > 0 AndAlso params(0).IsSym("(") Then params = params.GetRange(1, Closing(params, 0) - 1)
        Dim withAt As Integer = params.FindIndex(Function(x) x.IsWord("WITH"))
        If withAt >= 0 Then params = params.GetRange(0, withAt)
        Dim body As String = Join(t.Skip(asAt + 1))
        Dim schema As String = ""
        If nameParts.Count >= 3 Then schema = SchemaOf(nameParts(0).Name)
        Dim table As String = If(schema = "", "__procedures", """" & schema & """.__procedures")
        Dim exists As Boolean = Query(Tokenize("SELECT 1 FROM " & table & " WHERE name = " & Token.Literal(name).Text), False).Rows.Count > 0
        If exists AndAlso Not replace Then Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
        If Not exists AndAlso replace Then Throw New SqlError(208, "Invalid object name '" & name & "'.")
        Query(Tokenize("INSERT OR REPLACE INTO " & table & " (name, params, body) VALUES (" & Token.Literal(name).Text & ", " & Token.Literal(Join(params)).Text & ", " & Token.Literal(body).Text & ")"), False)
    End Sub

    ''' <summary>An RPC call of a procedure by name; returns its RETURN value.</summary>
    Public Function ExecuteProcedure(name As String, params As List(Of RpcParameter), sink As TokenSink) As Integer
        Dim args As New List(Of KeyValuePair(Of String, Object))
        For Each p In params
            args.Add(New KeyValuePair(Of String, Object)(p.Name, p.Value))
        Next
        Dim outputs As Dictionary(Of String, Object) = Nothing
        Dim result As Integer = CallProcedure(Tokenize(name), args, sink, outputs)
        For Each p In params
            If p.IsOutput AndAlso outputs.ContainsKey(p.Name) Then p.Value = outputs(p.Name)
        Next
        Return result
    End Function

    Private Function CallProcedure(nameTokens As List(Of Token), args As List(Of KeyValuePair(Of String, Object)), sink As TokenSink, ByRef outputs As Dictionary(Of String, Object)) As Integer
        Dim parts = nameTokens.Where(Function(x) Not x.IsSym(".")).Select(Function(x) x.Name).ToList()
        Dim name As String = parts(parts.Count - 1)
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For k As Integer = 2 To args.Count - 1
                values(args(k).Key) = args(k).Value
            Next
            ' [db].[schema].sp_executesql runs its batch in that database, as SQL Server does, and the session is back in
            ' its own database after it (here by a USE each way, so outside a transaction).
            Dim home As String = _database
            If parts.Count >= 3 AndAlso parts(0) <> "" AndAlso Not parts(0).Equals(home, StringComparison.OrdinalIgnoreCase) Then UseDatabase(parts(0))
            Try
                ExecuteBatch(Convert.ToString(args(0).Value), values, sink)
            Finally
                If Not String.Equals(_database, home, StringComparison.OrdinalIgnoreCase) Then UseDatabase(home)
            End Try
            outputs = values
            Return 0
        End If
        Dim verb As String = {"add", "update", "drop"}.FirstOrDefault(Function(v) name.Equals("sp_" & v & "extendedproperty", StringComparison.OrdinalIgnoreCase))
        If verb IsNot Nothing Then
            ExtendedProperty(verb, args)
            outputs = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Return 0
        End If
        Dim table As String = "__procedures"
        If parts.Count >= 3 AndAlso parts(0) <> "" Then
            Dim schema As String = SchemaOf(parts(0))
            If schema <> "" Then table = """" & schema & """.__procedures"
        End If
        Dim found As QueryResult = Query(Tokenize("SELECT params, body FROM " & table & " WHERE name = " & Token.Literal(name).Text), False)
        If found.Rows.Count = 0 Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim declared As New List(Of ProcedureParameter)
        For Each item In SplitCommas(Tokenize(CStr(found.Rows(0)(0))), 0, Tokenize(CStr(found.Rows(0)(0))).Count)
            If item.Count = 0 OrElse item(0).Kind <> TokenKind.Var Then Continue For
            Dim p As New ProcedureParameter With {.Name = item(0).Text}
            Dim typeAt As Integer = If(item.Count > 1 AndAlso item(1).IsWord("AS"), 2, 1)
            p.IsText = typeAt < item.Count AndAlso TextTypes.Contains(item(typeAt).Name.ToLowerInvariant())
            Dim eq As Integer = item.FindIndex(Function(x) x.IsSym("="))
            If eq > 0 Then p.DefaultValue = item.Skip(eq + 1).Where(Function(x) Not x.IsWord("OUTPUT", "OUT", "READONLY")).ToList()
            declared.Add(p)
        Next
        Dim vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim stringVars As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For k As Integer = 0 To declared.Count - 1
            Dim p = declared(k)
            If p.IsText Then stringVars.Add(p.Name)
            Dim given = args.Where(Function(a) String.Equals(a.Key, p.Name, StringComparison.OrdinalIgnoreCase)).ToList()
            If given.Count > 0 Then
                vars(p.Name) = given(0).Value
            ElseIf k < args.Count AndAlso String.IsNullOrEmpty(args(k).Key) Then
                vars(p.Name) = args(k).Value
            ElseIf p.DefaultValue IsNot Nothing Then
                vars(p.Name) = Scalar(New List(Of Token)({New Token(TokenKind.Word, "SELECT")}.Concat(p.DefaultValue)))
            Else
                Throw New SqlError(201, "Procedure or function '" & name & "' expects parameter '" & p.Name & "', which was not supplied.")
            End If
        Next
        For Each a In args
            If Not String.IsNullOrEmpty(a.Key) AndAlso Not declared.Any(Function(p) p.Name.Equals(a.Key, StringComparison.OrdinalIgnoreCase)) Then
                Throw New SqlError(8145, a.Key & " is not a parameter for procedure " & name & ".")
            End If
        Next
        Dim saved = _vars, savedTypes = _stringVars
        _vars = vars
        _stringVars = stringVars
        Dim result As Integer = 0
        Try
            Dim tokens As List(Of Token) = Tokenize(CStr(found.Rows(0)(1)))
            Dim i As Integer = 0
            While i < tokens.Count
                Dim st As Statement = ParseOne(tokens, i)
                If st IsNot Nothing Then Run(st, sink)
            End While
        Catch ex As ReturnSignal
            result = ex.Value
        Finally
            _vars = saved
            _stringVars = savedTypes
        End Try
        For k As Integer = 0 To declared.Count - 1
            vars("#" & k) = vars(declared(k).Name)
        Next
        outputs = vars
        Return result
    End Function

    ''' <summary>
    ''' sp_addextendedproperty, sp_updateextendedproperty, sp_dropextendedproperty (arguments by name or by place): a
    ''' property of the current database's table, view or procedure (level 1), of its column or parameter (level 2), or
    ''' of the schema (level 0 only), as sys.extended_properties lists it.
    ''' </summary>
    Private Sub ExtendedProperty(verb As String, args As List(Of KeyValuePair(Of String, Object)))
        Dim places As New List(Of String) From {"@name", "@value", "@level0type", "@level0name", "@level1type", "@level1name", "@level2type", "@level2name"}
        If verb = "drop" Then places.Remove("@value")
        Dim given As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For k As Integer = 0 To args.Count - 1
            Dim key As String = If(args(k).Key <> "", args(k).Key, If(k < places.Count, places(k), ""))
            If args(k).Value IsNot Nothing AndAlso Not IsDBNull(args(k).Value) Then given(key) = Convert.ToString(args(k).Value)
        Next
        Dim arg = Function(key As String) If(given.ContainsKey(key), given(key), Nothing)
        Dim kinds As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"TABLE", "U"}, {"VIEW", "V"}, {"PROCEDURE", "P"}}
        Dim objectName As String = If(arg("@level1name"), arg("@level0name"))
        Dim cls As Integer = If(arg("@level1type") Is Nothing, 3, 1)
        Dim major As Object = 1 ' the schema dbo
        Dim minor As Object = 0
        If cls = 1 Then
            major = If(kinds.ContainsKey(arg("@level1type")), Scalar(Tokenize("SELECT id FROM ""sysobjects"" WHERE name = " & Token.Literal(If(objectName, "")).Text & " AND xtype = " & Token.Literal(kinds(arg("@level1type"))).Text)), DBNull.Value)
            If arg("@level2type") IsNot Nothing AndAlso Not IsDBNull(major) Then minor = Scalar(Tokenize("SELECT colid FROM ""syscolumns"" WHERE id = " & major.ToString() & " AND name = " & Token.Literal(If(arg("@level2name"), "")).Text))
        End If
        If IsDBNull(major) OrElse IsDBNull(minor) Then Throw New SqlError(15135, "Object is invalid. Extended properties are not permitted on '" & objectName & "', or the object does not exist.")
        Dim where As String = " WHERE class = " & cls & " AND major_id = " & major.ToString() & " AND minor_id = " & minor.ToString() & " AND name = " & Token.Literal(If(arg("@name"), "")).Text
        Dim exists As Boolean = Query(Tokenize("SELECT 1 FROM __extended_properties" & where), False).Rows.Count > 0
        If verb = "add" AndAlso exists Then Throw New SqlError(15233, "Property cannot be added. Property '" & arg("@name") & "' already exists for '" & objectName & "'.")
        If verb <> "add" AndAlso Not exists Then Throw New SqlError(15217, "Property cannot be updated or deleted. Property '" & arg("@name") & "' does not exist for '" & objectName & "'.")
        Dim value As String = If(arg("@value") Is Nothing, "NULL", Token.Literal(arg("@value")).Text)
        If verb = "add" Then
            Query(Tokenize("INSERT INTO __extended_properties (class, major_id, minor_id, name, value) VALUES (" & cls & ", " & major.ToString() & ", " & minor.ToString() & ", " & Token.Literal(If(arg("@name"), "")).Text & ", " & value & ")"), False)
        ElseIf verb = "update" Then
            Query(Tokenize("UPDATE __extended_properties SET value = " & value & where), False)
        Else
            Query(Tokenize("DELETE FROM __extended_properties" & where), False)
        End If
    End Sub

    ''' <summary>EXEC proc args, EXEC @r = proc args, EXEC (sql text).</summary>
    Private Sub ExecStatement(t As List(Of Token), sink As TokenSink)
        Dim k As Integer = 1
        If k < t.Count AndAlso t(k).IsSym("(") Then
            Dim expr As New List(Of Token) From {New Token(TokenKind.Word, "SELECT")}
            expr.AddRange(t.GetRange(k + 1, Closing(t, k) - k - 1))
            ExecuteBatch(Convert.ToString(Scalar(expr)), New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), sink)
            Return
        End If
        Dim returnVar As String = Nothing
        If k + 1 < t.Count AndAlso t(k).Kind = TokenKind.Var AndAlso t(k + 1).IsSym("=") Then
            returnVar = t(k).Text
            k += 2
        End If
        Dim nameEnd As Integer = k
        While nameEnd + 1 < t.Count AndAlso t(nameEnd + 1).IsSym(".")
            nameEnd += If(nameEnd + 2 < t.Count AndAlso t(nameEnd + 2).IsSym("."), 1, 2)
        End While
        Dim nameTokens As List(Of Token) = t.GetRange(k, nameEnd - k + 1)
        Dim args As New List(Of KeyValuePair(Of String, Object))
        Dim outputTargets As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each item In SplitCommas(t, nameEnd + 1, t.Count)
            If item.Count = 0 Then Continue For
            Dim key As String = ""
            Dim valueTokens As List(Of Token) = item
            If item.Count > 2 AndAlso item(0).Kind = TokenKind.Var AndAlso item(1).IsSym("=") Then
                key = item(0).Text
                valueTokens = item.Skip(2).ToList()
            End If
            If valueTokens.Count > 0 AndAlso valueTokens(valueTokens.Count - 1).IsWord("OUTPUT", "OUT") Then
                valueTokens = valueTokens.Take(valueTokens.Count - 1).ToList()
                ' a positional output is written back by its place in the procedure's parameter list
                If valueTokens.Count = 1 AndAlso valueTokens(0).Kind = TokenKind.Var Then outputTargets(If(key <> "", key, "#" & args.Count)) = valueTokens(0).Text
            End If
            Dim value As Object
            If valueTokens.Count = 1 AndAlso valueTokens(0).IsName AndAlso Not valueTokens(0).IsWord("NULL") Then
                value = valueTokens(0).Name ' a bare word is a string in EXEC arguments
            Else
                value = Scalar(New List(Of Token)({New Token(TokenKind.Word, "SELECT")}.Concat(valueTokens)))
            End If
            args.Add(New KeyValuePair(Of String, Object)(key, value))
        Next
        Dim outputs As Dictionary(Of String, Object) = Nothing
        Dim result As Integer = CallProcedure(nameTokens, args, sink, outputs)
        For Each o In outputTargets
            If outputs.ContainsKey(o.Key) Then _vars(o.Value) = outputs(o.Key)
        Next
        If returnVar IsNot Nothing Then _vars(returnVar) = result
    End Sub

    ' ---- SQLite ----

    ''' <summary>Where a result column comes from, sent in browse mode (SET NO_BROWSETABLE ON) for SqlCommandBuilder.</summary>
    Public Class ColumnSource
        Public Table As String
        Public Column As String
        Public IsKey As Boolean
        Public IsIdentity As Boolean
        Public IsHidden As Boolean
    End Class

    Public Class QueryResult
        Public Sources As List(Of ColumnSource)
        Public Names As List(Of String)
        Public Types As List(Of ColumnType)
        Public Rows As List(Of Object())
        Public RowsAffected As Integer
    End Class

    Private Function Scalar(t As List(Of Token)) As Object
        Dim r As QueryResult = Query(t, False)
        If r.Rows Is Nothing OrElse r.Rows.Count = 0 Then Return DBNull.Value
        Return r.Rows(0)(0)
    End Function

    ''' <summary>Rewrites one statement and runs it on SQLite.</summary>
    Private Function Query(t As List(Of Token), typed As Boolean) As QueryResult
        Dim rewritten As List(Of Token) = SqlRewriter.Rewrite(t, Me)
        Dim sql As String = Join(rewritten)
        Dim result As New QueryResult
        Try
            Using cmd = _conn.CreateCommand()
                cmd.CommandText = sql
                For Each name In rewritten.Where(Function(x) x.Kind = TokenKind.Var AndAlso Not x.Text.StartsWith("@@")).Select(Function(x) x.Text).Distinct(StringComparer.OrdinalIgnoreCase)
                    Dim value As Object = Nothing
                    If _vars Is Nothing OrElse Not _vars.TryGetValue(name, value) Then
                        Throw New SqlError(137, "Must declare the scalar variable """ & name & """.", 15)
                    End If
                    cmd.Parameters.Add(New SqliteParameter(name, ToSqlite(value)))
                Next
                Using reader = cmd.ExecuteReader(If(typed AndAlso _browseMode, CommandBehavior.KeyInfo, CommandBehavior.Default))
                    If reader.FieldCount > 0 Then
                        result.Names = New List(Of String)
                        Dim declared As New List(Of String)
                        Dim unnamed As List(Of Boolean) = UnnamedColumns(rewritten)
                        For c As Integer = 0 To reader.FieldCount - 1
                            result.Names.Add(If(unnamed IsNot Nothing AndAlso unnamed.Count = reader.FieldCount AndAlso unnamed(c), "", reader.GetName(c)))
                            Dim decl As String = ""
                            Try
                                decl = reader.GetDataTypeName(c)
                            Catch ex As Exception
                            End Try
                            declared.Add(If(decl, ""))
                        Next
                        result.Rows = New List(Of Object())
                        While reader.Read()
                            Dim row(reader.FieldCount - 1) As Object
                            For c As Integer = 0 To reader.FieldCount - 1
                                row(c) = ReadValue(reader, c)
                            Next
                            result.Rows.Add(row)
                        End While
                        If typed Then result.Types = ResultTypes.Infer(declared, result.Rows)
                        If typed AndAlso _browseMode Then result.Sources = Sources(reader)
                    End If
                    result.RowsAffected = Math.Max(0, reader.RecordsAffected)
                End Using
            End Using
        Catch ex As SqliteException
            Console.Error.WriteLine("[" & _database & "] " & CleanMessage(ex) & " in: " & sql)
            Throw Translate(ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Which items of a SELECT list are expressions without an alias: the server sends those without a name (SQLite
    ''' would name them after their text). Nothing when the list cannot be read (e.g. *).
    ''' </summary>
    Private Shared Function UnnamedColumns(t As List(Of Token)) As List(Of Boolean)
        If t.Count < 2 OrElse Not t(0).IsWord("SELECT") Then Return Nothing
        Dim start As Integer = 1
        If t(start).IsWord("DISTINCT", "ALL") Then start += 1
        Dim depth As Integer = 0, stopAt As Integer = t.Count
        For k As Integer = start To t.Count - 1
            If t(k).IsSym("(") Then depth += 1
            If t(k).IsSym(")") Then depth -= 1
            If depth = 0 AndAlso t(k).IsWord("FROM", "WHERE", "GROUP", "ORDER", "UNION", "LIMIT", "HAVING", "INTO") Then stopAt = k : Exit For
        Next
        Dim result As New List(Of Boolean)
        For Each item In SplitCommas(t, start, stopAt)
            If item.Any(Function(x) x.IsSym("*")) AndAlso item.Last().IsSym("*") Then Return Nothing
            Dim plainColumn As Boolean = item.All(Function(x) x.IsName OrElse x.IsSym(".")) AndAlso Not item.Any(Function(x) x.IsWord("AS"))
            Dim aliased As Boolean = item.Count >= 2 AndAlso (item(item.Count - 2).IsWord("AS") OrElse (item.Last().IsName AndAlso Not item(item.Count - 2).IsSym(".") AndAlso Not item.Last().IsWord("END")) OrElse item.Last().Kind = TokenKind.Str)
            result.Add(Not plainColumn AndAlso Not aliased)
        Next
        Return result
    End Function

    Private Shared Function Sources(reader As SqliteDataReader) As List(Of ColumnSource)
        Dim list As New List(Of ColumnSource)
        Dim schema As DataTable = reader.GetSchemaTable()
        For c As Integer = 0 To reader.FieldCount - 1
            Dim row As DataRow = schema.Rows(c)
            Dim src As New ColumnSource With {.Table = Convert.ToString(row("BaseTableName")), .Column = Convert.ToString(row("BaseColumnName"))}
            src.IsKey = src.Table <> "" AndAlso Equals(row("IsKey"), True)
            src.IsIdentity = Equals(row("IsAutoIncrement"), True)
            src.IsHidden = schema.Columns.Contains("IsHidden") AndAlso Equals(row("IsHidden"), True)
            list.Add(src)
        Next
        Return list
    End Function

    Private Shared Function ReadValue(reader As SqliteDataReader, c As Integer) As Object
        If reader.IsDBNull(c) Then Return DBNull.Value
        Try
            Return reader.GetValue(c)
        Catch ex As Exception
        End Try
        Try
            Return reader.GetString(c)
        Catch ex As Exception
        End Try
        Try
            Return reader.GetDouble(c)
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function

    Private Shared Function ToSqlite(value As Object) As Object
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
        If TypeOf value Is Boolean Then Return If(CBool(value), 1L, 0L)
        If TypeOf value Is Integer OrElse TypeOf value Is Short OrElse TypeOf value Is Byte Then Return Convert.ToInt64(value)
        If TypeOf value Is Decimal OrElse TypeOf value Is Single Then Return Convert.ToDouble(value)
        If TypeOf value Is DateTime Then Return CDate(value).ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture)
        If TypeOf value Is Guid Then Return value.ToString().ToUpperInvariant()
        Return value
    End Function

    Private Shared Function CleanMessage(ex As SqliteException) As String
        Dim lines = ex.Message.Replace(vbCr, "").Split(ChrW(10)).Where(Function(l) l.Trim() <> "" AndAlso Not l.StartsWith("SQLite error", StringComparison.OrdinalIgnoreCase)).ToArray()
        Return If(lines.Length = 0, ex.Message, String.Join(" ", lines))
    End Function

    ''' <summary>SQLite's error as the server's: the number the client code may test, SQLite's text.</summary>
    Private Shared Function Translate(ex As SqliteException) As SqlError
        Dim message As String = CleanMessage(ex)
        Dim number As Integer = SqlError.General
        If message.Contains("no such table") Then
            number = 208
        ElseIf message.Contains("no such column") Then
            number = 207
        ElseIf message.Contains("syntax error") OrElse message.Contains("incomplete input") Then
            number = 102
        ElseIf message.Contains("UNIQUE constraint") Then
            number = 2627
        ElseIf message.Contains("NOT NULL constraint") Then
            number = 515
        ElseIf message.Contains("already exists") Then
            number = 2714
        ElseIf message.Contains("no such function") Then
            number = 195
        ElseIf message.Contains("locked") OrElse message.Contains("busy") Then
            number = 1222
        End If
        Return New SqlError(number, message)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If _tranCount > 0 Then RollbackTransaction()
        Catch ex As Exception
        End Try
        If _conn IsNot Nothing Then _conn.Dispose()
    End Sub

End Class
