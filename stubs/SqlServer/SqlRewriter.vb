' Stand-in for the company database server: the rewrites from T-SQL to SQLite, one function each, applied in order
' by Rewrite. Only what the add-in's SQL uses and SQLite lacks; everything else passes unchanged.

''' <summary>What the rewrites need to know about the session.</summary>
Public Interface IRewriteContext
    ReadOnly Property CurrentDatabase As String
    ReadOnly Property LoginName As String
    ReadOnly Property ProgramName As String
    ReadOnly Property SessionId As Integer
    ReadOnly Property TransactionCount As Integer
    ''' <summary>The SQLite schema that holds a database's tables: "" for the current one, else its attached alias.</summary>
    Function SchemaOf(database As String) As String
    Function IsDatabase(name As String) As Boolean
    Function IsStringVariable(name As String) As Boolean
End Interface

Public Module SqlRewriter

    ''' <summary>The system catalog views every connection gets (see SqlEngine.CreateCatalogViews).</summary>
    Public ReadOnly CatalogViews As String() = {"sysobjects", "syscolumns", "systypes", "sys_objects", "sys_tables", "sys_columns", "sys_parameters", "sys_procedures", "sys_views", "sys_sql_modules", "sys_extended_properties", "sys_dm_exec_cached_plans", "INFORMATION_SCHEMA_TABLES", "INFORMATION_SCHEMA_COLUMNS", "INFORMATION_SCHEMA_ROUTINES"}

    Private ReadOnly TableHints As New HashSet(Of String)({"NOLOCK", "READPAST", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "NOWAIT", "READUNCOMMITTED", "READCOMMITTED", "TABLOCK", "TABLOCKX", "PAGLOCK", "XLOCK", "SERIALIZABLE", "REPEATABLEREAD"}, StringComparer.OrdinalIgnoreCase)
    Private ReadOnly DateParts As New HashSet(Of String)({"year", "yy", "yyyy", "quarter", "qq", "q", "month", "mm", "m", "dayofyear", "dy", "y", "day", "dd", "d", "week", "wk", "ww", "weekday", "dw", "hour", "hh", "minute", "mi", "n", "second", "ss", "s", "millisecond", "ms"}, StringComparer.OrdinalIgnoreCase)
    Private ReadOnly StringFunctions As New HashSet(Of String)({"RTRIM", "LTRIM", "TRIM", "UPPER", "LOWER", "SUBSTRING", "SUBSTR", "tsql_left", "tsql_right", "REPLACE", "CHAR", "NCHAR", "SPACE", "REPLICATE", "CONCAT", "QUOTENAME", "STR", "tsql_format_date"}, StringComparer.OrdinalIgnoreCase)
    Private ReadOnly TextTypes As New HashSet(Of String)({"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}, StringComparer.OrdinalIgnoreCase)
    Private ReadOnly DateTypes As New HashSet(Of String)({"datetime", "date", "smalldatetime", "datetime2"}, StringComparer.OrdinalIgnoreCase)

    Public Function Rewrite(tokens As List(Of Token), ctx As IRewriteContext) As List(Of Token)
        Dim t As New List(Of Token)(tokens)
        RemoveTableHints(t)
        RemoveMaxLength(t)
        ResolveNames(t, ctx)
        ReplaceSystemValues(t, ctx)
        ReplaceObjectId(t, ctx)
        ReplaceCatalogFunctions(t)
        RenameFunctions(t)
        QuoteDateParts(t)
        ConvertToCast(t)
        CastToDate(t)
        TopToLimit(t)
        PlusToConcat(t, ctx)
        CreateTableForSqlite(t)
        IndexForSqlite(t)
        SelectIntoToCreateTable(t)
        OptionalIntoAndFrom(t)
        UpdateForSqlite(t)
        Return t
    End Function

    ''' <summary>WITH (NOLOCK) and (NOLOCK) after a table name: SQLite has no table hints.</summary>
    Private Sub RemoveTableHints(t As List(Of Token))
        Dim i As Integer = 0
        While i < t.Count - 2
            If t(i).IsSym("(") AndAlso t(i + 1).Kind = TokenKind.Word AndAlso TableHints.Contains(t(i + 1).Text) Then
                Dim close As Integer = Closing(t, i)
                Dim from As Integer = If(i > 0 AndAlso t(i - 1).IsWord("WITH"), i - 1, i)
                t.RemoveRange(from, close - from + 1)
                i = from
            Else
                i += 1
            End If
        End While
    End Sub

    ''' <summary>varchar(max), nvarchar(max), varbinary(max): SQLite's type names take numbers only; the length goes.</summary>
    Private Sub RemoveMaxLength(t As List(Of Token))
        For i As Integer = t.Count - 4 To 0 Step -1
            If t(i).IsName AndAlso t(i + 1).IsSym("(") AndAlso t(i + 2).IsWord("MAX") AndAlso t(i + 3).IsSym(")") Then
                If t(i).Name.EndsWith("char", StringComparison.OrdinalIgnoreCase) OrElse t(i).Name.EndsWith("binary", StringComparison.OrdinalIgnoreCase) Then
                    t(i) = New Token(TokenKind.Word, t(i).Name, t(i).SpaceBefore)
                    t.RemoveRange(i + 1, 3)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' [brackets] became "quotes" in the lexer. Here: db.dbo.table and db..table point at the attached database,
    ''' dbo.table drops its schema, #temp names are quoted, INFORMATION_SCHEMA.X and sys.X name the catalog views.
    ''' </summary>
    Private Sub ResolveNames(t As List(Of Token), ctx As IRewriteContext)
        Dim i As Integer = 0
        While i < t.Count
            If Not t(i).IsName OrElse (i > 0 AndAlso t(i - 1).IsSym(".")) Then i += 1 : Continue While
            Dim parts As New List(Of Token) From {t(i)}
            Dim pos As Integer = i + 1
            While pos < t.Count AndAlso t(pos).IsSym(".")
                If pos + 1 < t.Count AndAlso t(pos + 1).IsSym(".") Then
                    parts.Add(Nothing) : pos += 1
                ElseIf pos + 1 < t.Count AndAlso (t(pos + 1).IsName OrElse t(pos + 1).IsSym("*")) Then
                    parts.Add(t(pos + 1)) : pos += 2
                Else
                    Exit While
                End If
            End While
            Dim repl As List(Of Token) = Nothing
            Dim n As Integer = parts.Count
            Dim isSchema = Function(p As Token) p Is Nothing OrElse p.Name.Equals("dbo", StringComparison.OrdinalIgnoreCase)
            Dim isCatalog = Function(p As Token) p IsNot Nothing AndAlso (p.Name.Equals("sys", StringComparison.OrdinalIgnoreCase) OrElse p.Name.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase))
            ' A schema other than dbo goes as dbo does (one namespace a database here): in db.schema.table[.column],
            ' schema.table.column, and schema.table where a table is named.
            If n >= 2 AndAlso Not parts.Take(2).Any(Function(p) isSchema(p) OrElse isCatalog(p)) Then
                If n >= 4 OrElse (n = 3 AndAlso ctx.IsDatabase(parts(0).Name)) Then
                    parts(1) = Nothing
                ElseIf (n = 3 OrElse (i > 0 AndAlso t(i - 1).IsWord("FROM", "JOIN", "UPDATE", "INTO"))) AndAlso Not ctx.IsDatabase(parts(0).Name) Then
                    parts(0) = Nothing
                End If
            End If
            If n = 1 Then
                If t(i).Name.StartsWith("#") Then repl = New List(Of Token) From {Token.Quote(t(i).Name)}
            ElseIf parts(0) Is Nothing OrElse (n = 2 AndAlso isSchema(parts(0))) Then
                repl = New List(Of Token) From {Named(parts(1))}
                For k As Integer = 2 To n - 1
                    repl.Add(New Token(TokenKind.Sym, ".", False)) : repl.Add(parts(k))
                Next
            ElseIf n >= 2 AndAlso isCatalog(parts(0)) Then
                ' sys.view and sys.view.column
                repl = New List(Of Token) From {Token.Quote(parts(0).Name & "_" & parts(1).Name)}
                For k As Integer = 2 To n - 1
                    repl.Add(New Token(TokenKind.Sym, ".", False)) : repl.Add(parts(k))
                Next
            ElseIf n >= 3 AndAlso parts(0) IsNot Nothing AndAlso (isSchema(parts(1)) OrElse isCatalog(parts(1))) Then
                Dim db As String = parts(0).Name
                Dim table As String = If(isCatalog(parts(1)), parts(1).Name & "_" & parts(2).Name, parts(2).Name)
                Dim isTemp As Boolean = db.Equals("tempdb", StringComparison.OrdinalIgnoreCase)
                Dim schema As String = If(isTemp, "", ctx.SchemaOf(db))
                repl = New List(Of Token)
                If isTemp AndAlso CatalogViews.Contains(table, StringComparer.OrdinalIgnoreCase) Then
                    repl.Add(Token.Quote("tempdb$" & table))
                ElseIf schema = "" Then
                    repl.Add(If(isCatalog(parts(1)) OrElse table.StartsWith("#"), Token.Quote(table), Named(parts(2))))
                ElseIf CatalogViews.Contains(table, StringComparer.OrdinalIgnoreCase) Then
                    repl.Add(Token.Quote(schema & "$" & table))
                Else
                    repl.Add(Token.Quote(schema)) : repl.Add(New Token(TokenKind.Sym, ".", False)) : repl.Add(Named(parts(2)))
                End If
                For k As Integer = 3 To n - 1
                    repl.Add(New Token(TokenKind.Sym, ".", False)) : repl.Add(parts(k))
                Next
            End If
            If repl IsNot Nothing Then
                repl(0).SpaceBefore = t(i).SpaceBefore
                For k As Integer = 1 To repl.Count - 1
                    repl(k).SpaceBefore = False
                Next
                t.RemoveRange(i, pos - i)
                t.InsertRange(i, repl)
                i += repl.Count
            Else
                i = pos
            End If
        End While
    End Sub

    Private Function Named(p As Token) As Token
        If p.Name.StartsWith("#") Then Return Token.Quote(p.Name)
        Return New Token(p.Kind, p.Text, False)
    End Function

    ''' <summary>@@IDENTITY, SCOPE_IDENTITY(), @@ROWCOUNT, @@VERSION, DB_NAME(), USER_NAME(), IS_SRVROLEMEMBER('role') ... become SQLite calls or literals.</summary>
    Private Sub ReplaceSystemValues(t As List(Of Token), ctx As IRewriteContext)
        For i As Integer = t.Count - 1 To 0 Step -1
            Dim tk = t(i)
            Dim repl As Token = Nothing
            Dim width As Integer = 1
            Dim isCall As Boolean = i + 2 < t.Count AndAlso t(i + 1).IsSym("(") AndAlso t(i + 2).IsSym(")")
            If tk.Kind = TokenKind.Var Then
                Select Case tk.Text.ToUpperInvariant()
                    Case "@@IDENTITY" : repl = New Token(TokenKind.Word, "last_insert_rowid()")
                    Case "@@ROWCOUNT" : repl = New Token(TokenKind.Word, "changes()")
                    Case "@@VERSION" : repl = Token.Literal("SqlServer stand-in on SQLite")
                    Case "@@SERVERNAME", "@@SERVICENAME" : repl = Token.Literal("SqlServer")
                    Case "@@SPID" : repl = New Token(TokenKind.Num, ctx.SessionId.ToString())
                    Case "@@TRANCOUNT" : repl = New Token(TokenKind.Num, ctx.TransactionCount.ToString())
                    Case "@@ERROR" : repl = New Token(TokenKind.Num, "0")
                End Select
            ElseIf tk.IsWord("SYSTEM_USER", "CURRENT_USER", "SESSION_USER") Then
                repl = Token.Literal(ctx.LoginName)
            ElseIf tk.IsWord("CURRENT_TIMESTAMP") Then
                repl = New Token(TokenKind.Word, "getdate()")
            ElseIf tk.IsWord("IS_SRVROLEMEMBER") AndAlso i + 3 < t.Count AndAlso t(i + 1).IsSym("(") AndAlso t(i + 2).Kind = TokenKind.Str AndAlso t(i + 3).IsSym(")") Then
                ' The login sa is the one member of the server role sysadmin.
                width = 4
                repl = New Token(TokenKind.Num, If(t(i + 2).StringValue.Equals("sysadmin", StringComparison.OrdinalIgnoreCase) AndAlso ctx.LoginName.Equals("sa", StringComparison.OrdinalIgnoreCase), "1", "0"))
            ElseIf isCall Then
                width = 3
                If tk.IsWord("SCOPE_IDENTITY") Then
                    repl = New Token(TokenKind.Word, "last_insert_rowid()")
                ElseIf tk.IsWord("DB_NAME") Then
                    repl = Token.Literal(ctx.CurrentDatabase)
                ElseIf tk.IsWord("USER_NAME", "SUSER_SNAME", "SUSER_NAME", "USER") Then
                    repl = Token.Literal(ctx.LoginName)
                ElseIf tk.IsWord("HOST_NAME") Then
                    repl = Token.Literal(Environment.MachineName)
                ElseIf tk.IsWord("APP_NAME") Then
                    repl = Token.Literal(ctx.ProgramName)
                End If
            End If
            If repl IsNot Nothing Then
                repl.SpaceBefore = tk.SpaceBefore
                t.RemoveRange(i, width)
                t.Insert(i, repl)
            End If
        Next
    End Sub

    ''' <summary>OBJECT_ID('name') looks the name up in the catalog view of the database the name points at.</summary>
    Private Sub ReplaceObjectId(t As List(Of Token), ctx As IRewriteContext)
        For i As Integer = t.Count - 1 To 0 Step -1
            If Not (t(i).IsWord("OBJECT_ID") AndAlso i + 2 < t.Count AndAlso t(i + 1).IsSym("(")) Then Continue For
            Dim close As Integer = Closing(t, i + 1)
            If t(i + 2).Kind <> TokenKind.Str OrElse close <> i + 3 Then
                ' A name given as an expression: looked up in the current database by its last part.
                Dim lookup As New List(Of Token)(Tokenize("(SELECT id FROM ""sysobjects"" WHERE name = tsql_object_name("))
                lookup(0).SpaceBefore = t(i).SpaceBefore
                lookup.AddRange(t.GetRange(i + 2, close - i - 2))
                lookup.AddRange(Tokenize("))"))
                t.RemoveRange(i, close - i + 1)
                t.InsertRange(i, lookup)
                Continue For
            End If

            Dim parts As String() = t(i + 2).StringValue.Split("."c)
            Dim name As String = parts(parts.Length - 1).Trim("["c, "]"c)
            Dim view As String = "sysobjects"
            If parts.Length >= 3 AndAlso parts(0).Equals("tempdb", StringComparison.OrdinalIgnoreCase) Then
                view = "tempdb$sysobjects"
            ElseIf parts.Length >= 3 Then
                Dim schema As String = ctx.SchemaOf(parts(0).Trim("["c, "]"c))
                If schema <> "" Then view = schema & "$sysobjects"
            End If
            Dim sql As String = "(SELECT id FROM """ & view & """ WHERE name = " & Token.Literal(name).Text & ")"
            Dim repl As List(Of Token) = Tokenize(sql)
            repl(0).SpaceBefore = t(i).SpaceBefore
            t.RemoveRange(i, close - i + 1)
            t.InsertRange(i, repl)
        Next
    End Sub

    ''' <summary>
    ''' OBJECT_DEFINITION(id) reads the object's text from sys.sql_modules; fn_listextendedproperty(name, level0type,
    ''' level0name, level1type, level1name, level2type, level2name) lists the properties of that name (any name for NULL
    ''' or default) of the current database's object named at level 1, or of its column or parameter named at level 2;
    ''' OBJECTPROPERTY(id, 'IsTrigger'|'IsProcedure') is 1 when the current database's object of that id is of that
    ''' kind, else 0.
    ''' </summary>
    Private Sub ReplaceCatalogFunctions(t As List(Of Token))
        Dim kinds As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"IsTrigger", "TR"}, {"IsProcedure", "P"}}
        For i As Integer = t.Count - 2 To 0 Step -1
            If Not (t(i).IsWord("OBJECT_DEFINITION", "fn_listextendedproperty", "OBJECTPROPERTY") AndAlso t(i + 1).IsSym("(")) Then Continue For
            Dim close As Integer = Closing(t, i + 1)
            Dim repl As List(Of Token)
            If t(i).IsWord("OBJECTPROPERTY") Then
                If Not (t(close - 1).Kind = TokenKind.Str AndAlso t(close - 2).IsSym(",") AndAlso kinds.ContainsKey(t(close - 1).StringValue)) Then Continue For
                repl = Tokenize("(SELECT COUNT(*) FROM ""sysobjects"" WHERE xtype = " & Token.Literal(kinds(t(close - 1).StringValue)).Text & " AND id = (")
                repl.AddRange(t.GetRange(i + 2, close - i - 4))
                repl.AddRange(Tokenize("))"))
            ElseIf t(i).IsWord("OBJECT_DEFINITION") Then
                repl = Tokenize("(SELECT definition FROM ""sys_sql_modules"" WHERE object_id = (")
                repl.AddRange(t.GetRange(i + 2, close - i - 2))
                repl.AddRange(Tokenize("))"))
            Else
                Dim args As List(Of List(Of Token)) = SplitCommas(t, i + 2, close)
                Dim arg = Function(k As Integer) If(k >= args.Count OrElse (args(k).Count = 1 AndAlso args(k)(0).IsWord("default")), Tokenize("NULL"), args(k).Select(Function(x) New Token(x.Kind, x.Text)).ToList())
                repl = Tokenize("(SELECT NULL AS objtype, NULL AS objname, name, value FROM ""sys_extended_properties"" WHERE class = 1 AND (")
                repl.AddRange(arg(0)) : repl.AddRange(Tokenize(" IS NULL OR name = ")) : repl.AddRange(arg(0))
                repl.AddRange(Tokenize(") AND major_id = (SELECT id FROM ""sysobjects"" WHERE name = ")) : repl.AddRange(arg(4))
                repl.AddRange(Tokenize(") AND minor_id = IFNULL((SELECT colid FROM ""syscolumns"" WHERE id = major_id AND name = ")) : repl.AddRange(arg(6))
                repl.AddRange(Tokenize("), 0))"))
            End If
            repl(0).SpaceBefore = t(i).SpaceBefore
            t.RemoveRange(i, close - i + 1)
            t.InsertRange(i, repl)
        Next
    End Sub

    ''' <summary>
    ''' LEFT( and RIGHT( are join keywords in SQLite: they call the stand-in's functions of those names. ISNULL is
    ''' an operator in SQLite: ISNULL(a, b) is its IFNULL(a, b).
    ''' </summary>
    Private Sub RenameFunctions(t As List(Of Token))
        For i As Integer = 0 To t.Count - 2
            If t(i).IsWord("LEFT", "RIGHT") AndAlso t(i + 1).IsSym("(") Then
                t(i) = New Token(TokenKind.Word, "tsql_" & t(i).Text.ToLowerInvariant(), t(i).SpaceBefore)
            ElseIf t(i).IsWord("ISNULL") AndAlso t(i + 1).IsSym("(") Then
                t(i) = New Token(TokenKind.Word, "IFNULL", t(i).SpaceBefore)
            End If
        Next
    End Sub

    ''' <summary>DATEADD(day, ...): the date part is a bare word in T-SQL; the functions take it as text.</summary>
    Private Sub QuoteDateParts(t As List(Of Token))
        For i As Integer = 0 To t.Count - 3
            If t(i).IsWord("DATEADD", "DATEDIFF", "DATEPART", "DATENAME") AndAlso t(i + 1).IsSym("(") AndAlso t(i + 2).Kind = TokenKind.Word AndAlso DateParts.Contains(t(i + 2).Text) Then
                t(i + 2) = Token.Literal(t(i + 2).Text.ToLowerInvariant())
            End If
        Next
    End Sub

    ''' <summary>CONVERT(type, expr[, style]) becomes CAST(expr AS type); a date style formats through tsql_format_date.</summary>
    Private Sub ConvertToCast(t As List(Of Token))
        For i As Integer = t.Count - 2 To 0 Step -1
            If Not (t(i).IsWord("CONVERT") AndAlso t(i + 1).IsSym("(")) Then Continue For
            Dim close As Integer = Closing(t, i + 1)
            Dim args = SplitCommas(t, i + 2, close)
            If args.Count < 2 Then Continue For
            Dim sql As New List(Of Token)
            sql.Add(New Token(TokenKind.Word, "CAST", t(i).SpaceBefore))
            sql.Add(New Token(TokenKind.Sym, "(", False))
            If args.Count >= 3 AndAlso args(0).Count > 0 AndAlso TextTypes.Contains(args(0)(0).Name) Then
                sql.Add(New Token(TokenKind.Word, "tsql_format_date", False))
                sql.Add(New Token(TokenKind.Sym, "(", False))
                sql.AddRange(args(1))
                sql.Add(New Token(TokenKind.Sym, ",", False))
                sql.AddRange(args(2))
                sql.Add(New Token(TokenKind.Sym, ")", False))
            Else
                sql.AddRange(args(1))
            End If
            sql.Add(New Token(TokenKind.Word, "AS"))
            Dim typeTokens As List(Of Token) = args(0).Select(Function(x) New Token(If(x.Kind = TokenKind.Quoted, TokenKind.Word, x.Kind), x.Name, x.SpaceBefore)).ToList()
            typeTokens(0).SpaceBefore = True
            sql.AddRange(typeTokens)
            sql.Add(New Token(TokenKind.Sym, ")", False))
            t.RemoveRange(i, close - i + 1)
            t.InsertRange(i, sql)
        Next
    End Sub

    ''' <summary>CAST(x AS DATETIME): SQLite would make a number of it; tsql_datetime keeps it a date text.</summary>
    Private Sub CastToDate(t As List(Of Token))
        For i As Integer = t.Count - 2 To 0 Step -1
            If Not (t(i).IsWord("CAST") AndAlso t(i + 1).IsSym("(")) Then Continue For
            Dim close As Integer = Closing(t, i + 1)
            If close < 2 OrElse Not t(close - 2).IsWord("AS") Then Continue For
            If Not (t(close - 1).IsName AndAlso DateTypes.Contains(t(close - 1).Name)) Then Continue For
            t(i) = New Token(TokenKind.Word, "tsql_datetime", t(i).SpaceBefore)
            t.RemoveRange(close - 2, 2)
        Next
    End Sub

    ''' <summary>SELECT [DISTINCT] TOP n ... becomes SELECT ... LIMIT n at the end of that SELECT.</summary>
    Private Sub TopToLimit(t As List(Of Token))
        For i As Integer = t.Count - 1 To 1 Step -1
            If Not t(i).IsWord("TOP") Then Continue For
            Dim sel As Integer = i - 1
            If t(sel).IsWord("DISTINCT", "ALL") Then sel -= 1
            If sel < 0 OrElse Not t(sel).IsWord("SELECT") Then Continue For
            Dim countEnd As Integer
            If t(i + 1).IsSym("(") Then countEnd = Closing(t, i + 1) Else countEnd = i + 1
            Dim count As List(Of Token) = t.GetRange(i + 1, countEnd - i)
            If countEnd + 1 < t.Count AndAlso t(countEnd + 1).IsWord("PERCENT") Then Continue For
            ' The end of this SELECT: the parenthesis that closes around it, a ';', or the end of the statement.
            Dim depth As Integer = 0
            Dim e As Integer = countEnd + 1
            While e < t.Count
                If t(e).IsSym("(") Then depth += 1
                If t(e).IsSym(")") Then
                    If depth = 0 Then Exit While
                    depth -= 1
                End If
                If depth = 0 AndAlso t(e).IsSym(";") Then Exit While
                e += 1
            End While
            t.Insert(e, New Token(TokenKind.Word, "LIMIT"))
            Dim limit As New List(Of Token)(count.Select(Function(x) New Token(x.Kind, x.Text, x.SpaceBefore)))
            limit(0).SpaceBefore = True
            t.InsertRange(e + 1, limit)
            t.RemoveRange(i, countEnd - i + 1)
        Next
    End Sub

    ''' <summary>String + string: '+' next to a text literal, a text variable or a text function becomes ||.</summary>
    Private Sub PlusToConcat(t As List(Of Token), ctx As IRewriteContext)
        For i As Integer = 1 To t.Count - 2
            If Not t(i).IsSym("+") Then Continue For
            If IsText(t, i - 1, True, ctx) OrElse IsText(t, i + 1, False, ctx) Then
                t(i) = New Token(TokenKind.Sym, "||", True)
            End If
        Next
    End Sub

    Private Function IsText(t As List(Of Token), at As Integer, before As Boolean, ctx As IRewriteContext) As Boolean
        Dim tk = t(at)
        If tk.Kind = TokenKind.Str Then Return True
        If tk.Kind = TokenKind.Var Then Return ctx.IsStringVariable(tk.Text)
        If tk.IsSym("||") Then Return True
        If Not before Then
            Return tk.Kind = TokenKind.Word AndAlso at + 1 < t.Count AndAlso t(at + 1).IsSym("(") AndAlso TextCall(t, at)
        End If
        If Not tk.IsSym(")") Then Return False
        ' Find the opening parenthesis and the function name before it.
        Dim depth As Integer = 0
        For k As Integer = at To 0 Step -1
            If t(k).IsSym(")") Then depth += 1
            If t(k).IsSym("(") Then
                depth -= 1
                If depth = 0 Then
                    If k = 0 OrElse t(k - 1).Kind <> TokenKind.Word Then Return False
                    Return TextCall(t, k - 1)
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>A call that gives text: a text function, CAST(... AS text type), IFNULL(x, 'literal').</summary>
    Private Function TextCall(t As List(Of Token), name As Integer) As Boolean
        If StringFunctions.Contains(t(name).Text) Then Return True
        If t(name).IsWord("CAST") Then Return CastsToText(t, name + 1)
        If t(name).IsWord("IFNULL", "COALESCE") Then
            Dim close As Integer = Closing(t, name + 1)
            Return t(close - 1).Kind = TokenKind.Str
        End If
        Return False
    End Function

    Private Function CastsToText(t As List(Of Token), open As Integer) As Boolean
        Dim close As Integer = Closing(t, open)
        For k As Integer = close - 1 To open + 1 Step -1
            If t(k).IsWord("AS") Then Return k + 1 < close AndAlso t(k + 1).IsName AndAlso TextTypes.Contains(t(k + 1).Name)
        Next
        Return False
    End Function

    ''' <summary>
    ''' CREATE TABLE: IDENTITY becomes INTEGER PRIMARY KEY AUTOINCREMENT (a separate primary key turns UNIQUE),
    ''' text columns compare case-blind as on the server (COLLATE NOCASE), #temp tables are TEMP tables, and
    ''' storage clauses (CLUSTERED, ON [PRIMARY], WITH (PAD_INDEX ...)) go.
    ''' </summary>
    Private Sub CreateTableForSqlite(t As List(Of Token))
        If t.Count < 4 OrElse Not t(0).IsWord("CREATE") OrElse Not t(1).IsWord("TABLE") Then Return
        Dim open As Integer = t.FindIndex(Function(x) x.IsSym("("))
        If open < 0 Then Return
        Dim close As Integer = Closing(t, open)
        Dim defs = SplitCommas(t, open + 1, close)
        Dim hasIdentity As Boolean = defs.Any(Function(d) d.Any(Function(x) x.IsWord("IDENTITY")))
        Dim body As New List(Of Token)
        For Each d In defs
            Dim def As New List(Of Token)
            Dim k As Integer = 0
            While k < d.Count
                Dim x = d(k)
                If x.IsWord("CLUSTERED", "NONCLUSTERED") Then k += 1 : Continue While
                If x.IsWord("WITH") AndAlso k + 1 < d.Count AndAlso d(k + 1).IsSym("(") Then k = Closing(d, k + 1) + 1 : Continue While
                If x.IsWord("ON", "TEXTIMAGE_ON") AndAlso k + 1 < d.Count AndAlso d(k + 1).IsName AndAlso Not d(k + 1).IsWord("DELETE", "UPDATE", "CONFLICT") Then k += 2 : Continue While
                If x.IsWord("IDENTITY") Then
                    If k + 1 < d.Count AndAlso d(k + 1).IsSym("(") Then k = Closing(d, k + 1)
                    k += 1 : Continue While
                End If
                If x.IsWord("COLLATE") AndAlso k + 1 < d.Count Then
                    def.Add(x) : def.Add(New Token(TokenKind.Word, "NOCASE")) : k += 2 : Continue While
                End If
                def.Add(x)
                k += 1
            End While
            If def.Count = 0 Then Continue For
            Dim isConstraint As Boolean = def(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX")
            If isConstraint Then
                If hasIdentity Then
                    Dim pk As Integer = def.FindIndex(Function(x) x.IsWord("PRIMARY"))
                    If pk >= 0 AndAlso pk + 1 < def.Count AndAlso def(pk + 1).IsWord("KEY") Then
                        def(pk) = New Token(TokenKind.Word, "UNIQUE", def(pk).SpaceBefore)
                        def.RemoveAt(pk + 1)
                    End If
                End If
            ElseIf d.Any(Function(x) x.IsWord("IDENTITY")) Then
                def = New List(Of Token) From {def(0), New Token(TokenKind.Word, "INTEGER PRIMARY KEY AUTOINCREMENT")}
            ElseIf def.Count > 1 Then
                If def(1).Kind = TokenKind.Quoted Then def(1) = New Token(TokenKind.Word, def(1).Name, True)
                If TextTypes.Contains(def(1).Text) AndAlso Not def.Any(Function(x) x.IsWord("COLLATE")) Then
                    Dim after As Integer = 2
                    If after < def.Count AndAlso def(after).IsSym("(") Then after = Closing(def, after) + 1
                    def.Insert(after, New Token(TokenKind.Word, "COLLATE NOCASE"))
                End If
            End If
            If body.Count > 0 Then body.Add(New Token(TokenKind.Sym, ",", False))
            body.AddRange(def)
        Next
        Dim tail As New List(Of Token)
        Dim j As Integer = close + 1
        While j < t.Count
            If t(j).IsWord("ON", "TEXTIMAGE_ON") AndAlso j + 1 < t.Count Then j += 2 : Continue While
            If t(j).IsWord("WITH") AndAlso j + 1 < t.Count AndAlso t(j + 1).IsSym("(") Then j = Closing(t, j + 1) + 1 : Continue While
            tail.Add(t(j))
            j += 1
        End While
        Dim head As List(Of Token) = t.GetRange(0, open + 1)
        If head(2).Kind = TokenKind.Quoted AndAlso head(2).Name.StartsWith("#") Then head.Insert(1, New Token(TokenKind.Word, "TEMP"))
        t.Clear()
        t.AddRange(head)
        t.AddRange(body)
        t.Add(New Token(TokenKind.Sym, ")", False))
        t.AddRange(tail)
    End Sub

    ''' <summary>
    ''' Indexes and keys: CREATE [NON]CLUSTERED INDEX loses the word, ALTER TABLE t ADD CONSTRAINT k PRIMARY KEY|UNIQUE
    ''' (cols) becomes CREATE UNIQUE INDEX k ON t (cols), and storage clauses (WITH (PAD_INDEX ...), ON [PRIMARY]) go.
    ''' </summary>
    Private Sub IndexForSqlite(t As List(Of Token))
        If t.Count < 4 Then Return
        Dim isCreateIndex As Boolean = t(0).IsWord("CREATE") AndAlso t.Take(4).Any(Function(x) x.IsWord("INDEX"))
        Dim isAddKey As Boolean = t(0).IsWord("ALTER") AndAlso t(1).IsWord("TABLE") AndAlso t.Any(Function(x) x.IsWord("CONSTRAINT")) AndAlso t.Any(Function(x) x.IsWord("PRIMARY", "UNIQUE"))
        If Not isCreateIndex AndAlso Not isAddKey Then Return
        t.RemoveAll(Function(x) x.IsWord("CLUSTERED", "NONCLUSTERED"))
        Dim k As Integer = 0
        While k < t.Count
            If t(k).IsWord("WITH") AndAlso k + 1 < t.Count AndAlso t(k + 1).IsSym("(") Then
                t.RemoveRange(k, Closing(t, k + 1) - k + 1)
            ElseIf t(k).IsWord("ON") AndAlso k > 0 AndAlso t(k - 1).IsSym(")") AndAlso k + 1 < t.Count AndAlso t(k + 1).IsName AndAlso (k + 2 >= t.Count OrElse t(k + 2).IsSym(";")) Then
                t.RemoveRange(k, 2)
            Else
                k += 1
            End If
        End While
        If isAddKey Then
            Dim c As Integer = t.FindIndex(Function(x) x.IsWord("CONSTRAINT"))
            Dim add As Integer = t.FindIndex(Function(x) x.IsWord("ADD"))
            Dim open As Integer = t.FindIndex(c, Function(x) x.IsSym("("))
            If c < 0 OrElse open < 0 OrElse add < 3 Then Return
            Dim table As List(Of Token) = t.GetRange(2, add - 2)
            Dim rebuilt As New List(Of Token)(Tokenize("CREATE UNIQUE INDEX"))
            ' A table of another database: SQLite names the index by that database, and the table without it.
            If table.Count = 3 AndAlso table(1).IsSym(".") Then rebuilt.AddRange(table.GetRange(0, 2)) : table.RemoveRange(0, 2)
            rebuilt.Add(New Token(t(c + 1).Kind, t(c + 1).Text))
            rebuilt.Add(New Token(TokenKind.Word, "ON"))
            table(0).SpaceBefore = True
            rebuilt.AddRange(table)
            rebuilt.AddRange(t.GetRange(open, Closing(t, open) - open + 1))
            t.Clear()
            t.AddRange(rebuilt)
        End If
    End Sub

    ''' <summary>
    ''' UPDATE: SQLite takes no table prefix on a SET target (SET a.col = ...), and T-SQL's UPDATE a SET ... FROM table a
    ''' WHERE ... over one table becomes UPDATE table SET ... WHERE ... with the alias's prefixes pointing at the table.
    ''' </summary>
    Private Sub UpdateForSqlite(t As List(Of Token))
        If t.Count < 4 OrElse Not t(0).IsWord("UPDATE") Then Return
        Dim setAt As Integer = t.FindIndex(Function(x) x.IsWord("SET"))
        If setAt < 2 Then Return
        Dim depth As Integer = 0, fromAt As Integer = -1, whereAt As Integer = t.Count
        For k As Integer = setAt To t.Count - 1
            If t(k).IsSym("(") Then depth += 1
            If t(k).IsSym(")") Then depth -= 1
            If depth = 0 AndAlso t(k).IsWord("FROM") AndAlso fromAt < 0 Then fromAt = k
            If depth = 0 AndAlso t(k).IsWord("WHERE") Then whereAt = k : Exit For
        Next
        Dim target As String = t(1).Name
        If fromAt > 0 AndAlso setAt = 2 Then
            Dim source As List(Of Token) = t.GetRange(fromAt + 1, whereAt - fromAt - 1)
            Dim aliasAt As Integer = source.Count - 1
            Dim isOneTable As Boolean = source.Count >= 2 AndAlso source(aliasAt).IsName AndAlso source(aliasAt).Name.Equals(target, StringComparison.OrdinalIgnoreCase) AndAlso
                                        Not source.Any(Function(x) x.IsWord("JOIN") OrElse x.IsSym(","))
            If isOneTable Then
                Dim table As List(Of Token) = source.Take(If(source(aliasAt - 1).IsWord("AS"), aliasAt - 1, aliasAt)).ToList()
                t.RemoveRange(fromAt, whereAt - fromAt)
                t.RemoveAt(1)
                table(0).SpaceBefore = True
                t.InsertRange(1, table)
                setAt = t.FindIndex(Function(x) x.IsWord("SET"))
                For k As Integer = setAt To t.Count - 2
                    If t(k).IsName AndAlso t(k).Name.Equals(target, StringComparison.OrdinalIgnoreCase) AndAlso t(k + 1).IsSym(".") AndAlso (k = 0 OrElse Not t(k - 1).IsSym(".")) Then
                        t(k) = New Token(table(table.Count - 1).Kind, table(table.Count - 1).Text, t(k).SpaceBefore)
                    End If
                Next
            End If
        End If
        ' SET a.col = ... : the prefix goes.
        depth = 0
        Dim k2 As Integer = t.FindIndex(Function(x) x.IsWord("SET")) + 1
        Dim atTarget As Boolean = True
        While k2 < t.Count - 2
            If t(k2).IsSym("(") Then depth += 1
            If t(k2).IsSym(")") Then depth -= 1
            If depth = 0 AndAlso t(k2).IsWord("FROM", "WHERE") Then Exit While
            If depth = 0 AndAlso t(k2).IsSym(",") Then atTarget = True : k2 += 1 : Continue While
            If atTarget AndAlso t(k2).IsName AndAlso t(k2 + 1).IsSym(".") AndAlso t(k2 + 2).IsName Then
                t(k2 + 2).SpaceBefore = t(k2).SpaceBefore
                t.RemoveRange(k2, 2)
            End If
            atTarget = False
            k2 += 1
        End While
    End Sub

    ''' <summary>INSERT table and DELETE table: T-SQL's INTO and FROM are optional, SQLite's are not.</summary>
    Private Sub OptionalIntoAndFrom(t As List(Of Token))
        If t.Count < 2 Then Return
        If t(0).IsWord("INSERT") AndAlso t(1).IsName AndAlso Not t(1).IsWord("INTO", "OR") Then
            t.Insert(1, New Token(TokenKind.Word, "INTO"))
        ElseIf t(0).IsWord("DELETE") AndAlso t(1).IsName AndAlso Not t(1).IsWord("FROM") Then
            t.Insert(1, New Token(TokenKind.Word, "FROM"))
        End If
    End Sub

    ''' <summary>SELECT ... INTO newtable FROM ... becomes CREATE TABLE newtable AS SELECT ... FROM ...</summary>
    Private Sub SelectIntoToCreateTable(t As List(Of Token))
        If t.Count = 0 OrElse Not t(0).IsWord("SELECT") Then Return
        Dim depth As Integer = 0
        For i As Integer = 1 To t.Count - 2
            If t(i).IsSym("(") Then depth += 1
            If t(i).IsSym(")") Then depth -= 1
            If depth <> 0 Then Continue For
            If t(i).IsWord("FROM") Then Return
            If t(i).IsWord("INTO") Then
                Dim nameEnd As Integer = i + 1
                While nameEnd + 2 < t.Count AndAlso t(nameEnd + 1).IsSym(".") : nameEnd += 2 : End While
                Dim name As List(Of Token) = t.GetRange(i + 1, nameEnd - i)
                t.RemoveRange(i, nameEnd - i + 1)
                Dim head As New List(Of Token) From {New Token(TokenKind.Word, "CREATE", False)}
                If name(0).Name.StartsWith("#") Then head.Add(New Token(TokenKind.Word, "TEMP"))
                head.Add(New Token(TokenKind.Word, "TABLE"))
                name(0).SpaceBefore = True
                head.AddRange(name)
                head.Add(New Token(TokenKind.Word, "AS"))
                t(0).SpaceBefore = True
                t.InsertRange(0, head)
                Return
            End If
        Next
    End Sub

End Module
