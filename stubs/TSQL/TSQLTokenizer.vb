' Stand-in for the T-SQL tokenizer library (namespaces TSQL and TSQL.Tokens) that App's SqlHighlighter colours SQL
' with; no registry here serves it. A small working tokenizer written from that caller: it splits a statement into
' whitespace, comments, string literals, numbers, variables (@x, @@x), quoted and plain identifiers, keywords,
' operators and single characters. Only the members the add-in calls.
Namespace TSQL.Tokens

    Public Enum TSQLTokenType
        Whitespace
        Character
        Identifier
        SystemIdentifier
        Keyword
        NumericLiteral
        StringLiteral
        SingleLineComment
        MultilineComment
        [Operator]
        Variable
        SystemVariable
    End Enum

    ''' <summary>A T-SQL reserved word. Equal words are the same instance.</summary>
    Public NotInheritable Class TSQLKeywords
        Private Shared ReadOnly _all As New Dictionary(Of String, TSQLKeywords)(StringComparer.OrdinalIgnoreCase)

        Public Shared ReadOnly [NULL] As TSQLKeywords = Add("NULL")
        Public Shared ReadOnly [AND] As TSQLKeywords = Add("AND")
        Public Shared ReadOnly [OR] As TSQLKeywords = Add("OR")
        Public Shared ReadOnly [NOT] As TSQLKeywords = Add("NOT")
        Public Shared ReadOnly LEFT As TSQLKeywords = Add("LEFT")
        Public Shared ReadOnly RIGHT As TSQLKeywords = Add("RIGHT")
        Public Shared ReadOnly INNER As TSQLKeywords = Add("INNER")
        Public Shared ReadOnly OUTER As TSQLKeywords = Add("OUTER")
        Public Shared ReadOnly JOIN As TSQLKeywords = Add("JOIN")
        Public Shared ReadOnly ALL As TSQLKeywords = Add("ALL")
        Public Shared ReadOnly ANY As TSQLKeywords = Add("ANY")
        Public Shared ReadOnly SOME As TSQLKeywords = Add("SOME")
        Public Shared ReadOnly BETWEEN As TSQLKeywords = Add("BETWEEN")
        Public Shared ReadOnly CROSS As TSQLKeywords = Add("CROSS")
        Public Shared ReadOnly EXISTS As TSQLKeywords = Add("EXISTS")
        Public Shared ReadOnly [IN] As TSQLKeywords = Add("IN")
        Public Shared ReadOnly [IS] As TSQLKeywords = Add("IS")
        Public Shared ReadOnly [LIKE] As TSQLKeywords = Add("LIKE")
        Public Shared ReadOnly PIVOT As TSQLKeywords = Add("PIVOT")
        Public Shared ReadOnly UNPIVOT As TSQLKeywords = Add("UNPIVOT")
        Public Shared ReadOnly UPDATE As TSQLKeywords = Add("UPDATE")
        Public Shared ReadOnly COLLATE As TSQLKeywords = Add("COLLATE")

        ' The other reserved words the tokenizer reports as keywords.
        Shared Sub New()
            For Each w As String In ("ADD ALTER AS ASC AUTHORIZATION BACKUP BEGIN BREAK BROWSE BULK BY CASCADE CASE CHECK CHECKPOINT " &
                "CLOSE CLUSTERED COALESCE COLUMN COMMIT COMPUTE CONSTRAINT CONTAINS CONTINUE CONVERT CREATE CURRENT CURSOR " &
                "DATABASE DBCC DEALLOCATE DECLARE DEFAULT DELETE DENY DESC DISTINCT DISTRIBUTED DOUBLE DROP ELSE END ERRLVL " &
                "ESCAPE EXCEPT EXEC EXECUTE EXIT EXTERNAL FETCH FILE FILLFACTOR FOR FOREIGN FREETEXT FROM FULL FUNCTION GOTO " &
                "GRANT GROUP HAVING HOLDLOCK IDENTITY IDENTITY_INSERT IDENTITYCOL IF INDEX INSERT INTERSECT INTO KEY KILL " &
                "MERGE NATIONAL NOCHECK NONCLUSTERED NULLIF OF OFF OFFSETS ON OPEN OPTION ORDER OVER PERCENT PLAN PRIMARY " &
                "PRINT PROC PROCEDURE PUBLIC RAISERROR READ RECONFIGURE REFERENCES REPLICATION RESTORE RESTRICT RETURN REVERT " &
                "REVOKE ROLLBACK ROWCOUNT RULE SAVE SCHEMA SELECT SET SETUSER SHUTDOWN STATISTICS TABLE TEXTSIZE THEN TO TOP " &
                "TRAN TRANSACTION TRIGGER TRUNCATE UNION UNIQUE USE USER VALUES VARYING VIEW WAITFOR WHEN WHERE WHILE WITH").Split(" "c)
                Add(w)
            Next
        End Sub

        Private Shared Function Add(word As String) As TSQLKeywords
            Dim k As TSQLKeywords = Nothing
            If Not _all.TryGetValue(word, k) Then
                k = New TSQLKeywords(word)
                _all(word) = k
            End If
            Return k
        End Function

        Private Sub New(word As String)
            Me.Name = word
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>The keyword a word stands for, or Nothing when the word is not reserved.</summary>
        Public Shared Function Parse(word As String) As TSQLKeywords
            Dim k As TSQLKeywords = Nothing
            _all.TryGetValue(word, k)
            Return k
        End Function

        ''' <summary>True when this keyword is one of the given ones.</summary>
        Public Function In1(ParamArray keywords() As TSQLKeywords) As Boolean
            If keywords Is Nothing Then Return False
            Return Array.IndexOf(keywords, Me) >= 0
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class TSQLToken
        Public Sub New(type As TSQLTokenType, text As String, beginPosition As Integer)
            Me.Type = type
            Me.Text = text
            Me.BeginPosition = beginPosition
        End Sub

        Public ReadOnly Property Type As TSQLTokenType
        Public ReadOnly Property Text As String
        Public ReadOnly Property BeginPosition As Integer

        Public ReadOnly Property AsKeyword As TSQLKeyword
            Get
                Return TryCast(Me, TSQLKeyword)
            End Get
        End Property

        Public ReadOnly Property AsIdentifier As TSQLIdentifier
            Get
                Return TryCast(Me, TSQLIdentifier)
            End Get
        End Property
    End Class

    Public Class TSQLKeyword
        Inherits TSQLToken
        Public Sub New(text As String, beginPosition As Integer, keyword As TSQLKeywords)
            MyBase.New(TSQLTokenType.Keyword, text, beginPosition)
            Me.Keyword = keyword
        End Sub
        Public ReadOnly Property Keyword As TSQLKeywords
    End Class

    Public Class TSQLIdentifier
        Inherits TSQLToken
        Public Sub New(type As TSQLTokenType, text As String, beginPosition As Integer)
            MyBase.New(type, text, beginPosition)
        End Sub

        ''' <summary>The name without its [ ] or " " quotes; a doubled closing quote inside stands for one.</summary>
        Public ReadOnly Property Name As String
            Get
                Dim t As String = Text
                If t.Length >= 2 AndAlso t.StartsWith("[") AndAlso t.EndsWith("]") Then Return t.Substring(1, t.Length - 2).Replace("]]", "]")
                If t.Length >= 2 AndAlso t.StartsWith("""") AndAlso t.EndsWith("""") Then Return t.Substring(1, t.Length - 2).Replace("""""", """")
                Return t
            End Get
        End Property
    End Class

End Namespace

Namespace TSQL

    ''' <summary>Splits a T-SQL text into tokens, in order; whitespace tokens only when IncludeWhitespace is set.</summary>
    Public Class TSQLTokenizer
        Implements IEnumerable(Of Tokens.TSQLToken)

        Private ReadOnly _sql As String

        Public Sub New(sql As String)
            _sql = If(sql, "")
        End Sub

        Public Property IncludeWhitespace As Boolean

        Public Function GetEnumerator() As IEnumerator(Of Tokens.TSQLToken) Implements IEnumerable(Of Tokens.TSQLToken).GetEnumerator
            Dim list As New List(Of Tokens.TSQLToken)
            For Each t As Tokens.TSQLToken In Tokenize(_sql)
                If IncludeWhitespace OrElse t.Type <> Tokens.TSQLTokenType.Whitespace Then list.Add(t)
            Next
            Return list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private Const OperatorChars As String = "+-*/%=<>!&|^~"
        Private Const Characters As String = "(),;.:"

        Private Shared Iterator Function Tokenize(s As String) As IEnumerable(Of Tokens.TSQLToken)
            Dim i As Integer = 0
            While i < s.Length
                Dim start As Integer = i
                Dim c As Char = s(i)
                Dim nx As Char = If(i + 1 < s.Length, s(i + 1), ChrW(0))
                If Char.IsWhiteSpace(c) Then
                    While i < s.Length AndAlso Char.IsWhiteSpace(s(i)) : i += 1 : End While
                    Yield New Tokens.TSQLToken(Tokens.TSQLTokenType.Whitespace, s.Substring(start, i - start), start)
                ElseIf c = "-"c AndAlso nx = "-"c Then
                    While i < s.Length AndAlso s(i) <> ControlChars.Lf AndAlso s(i) <> ControlChars.Cr : i += 1 : End While
                    Yield New Tokens.TSQLToken(Tokens.TSQLTokenType.SingleLineComment, s.Substring(start, i - start), start)
                ElseIf c = "/"c AndAlso nx = "*"c Then
                    Dim e As Integer = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    i = If(e < 0, s.Length, e + 2)
                    Yield New Tokens.TSQLToken(Tokens.TSQLTokenType.MultilineComment, s.Substring(start, i - start), start)
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                    i = ReadQuoted(s, If(c = "'"c, i, i + 1), "'"c)
                    Yield New Tokens.TSQLToken(Tokens.TSQLTokenType.StringLiteral, s.Substring(start, i - start), start)
                ElseIf c = "["c Then
                    i = ReadQuoted(s, i, "]"c)
                    Yield New Tokens.TSQLIdentifier(Tokens.TSQLTokenType.Identifier, s.Substring(start, i - start), start)
                ElseIf c = """"c Then
                    i = ReadQuoted(s, i, """"c)
                    Yield New Tokens.TSQLIdentifier(Tokens.TSQLTokenType.Identifier, s.Substring(start, i - start), start)
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                    While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                    Yield New Tokens.TSQLToken(Tokens.TSQLTokenType.NumericLiteral, s.Substring(start, i - start), start)
                ElseIf c = "@"c Then
                    Dim system As Boolean = nx = "@"c
                    i += If(system, 2, 1)
                    While i < s.Length AndAlso IsWordChar(s(i)) : i += 1 : End While
                    Yield New Tokens.TSQLToken(If(system, Tokens.TSQLTokenType.SystemVariable, Tokens.TSQLTokenType.Variable), s.Substring(start, i - start), start)
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                    While i < s.Length AndAlso IsWordChar(s(i)) : i += 1 : End While
                    Dim word As String = s.Substring(start, i - start)
                    Dim k As Tokens.TSQLKeywords = Tokens.TSQLKeywords.Parse(word)
                    If k IsNot Nothing Then
                        Yield New Tokens.TSQLKeyword(word, start, k)
                    Else
                        Yield New Tokens.TSQLIdentifier(Tokens.TSQLTokenType.Identifier, word, start)
                    End If
                ElseIf OperatorChars.IndexOf(c) >= 0 Then
                    i += 1
                    While i < s.Length AndAlso OperatorChars.IndexOf(s(i)) >= 0 AndAlso Not (s(i) = "-"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "-"c) : i += 1 : End While
                    Yield New Tokens.TSQLToken(Tokens.TSQLTokenType.Operator, s.Substring(start, i - start), start)
                Else
                    i += 1
                    Yield New Tokens.TSQLToken(Tokens.TSQLTokenType.Character, s.Substring(start, 1), start)
                End If
            End While
        End Function

        Private Shared Function IsWordChar(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c
        End Function

        ' From the opening quote at i, the position after the closing one; a doubled closing quote stays inside.
        Private Shared Function ReadQuoted(s As String, i As Integer, closing As Char) As Integer
            i += 1
            While i < s.Length
                If s(i) = closing Then
                    If i + 1 < s.Length AndAlso s(i + 1) = closing Then
                        i += 2
                        Continue While
                    End If
                    Return i + 1
                End If
                i += 1
            End While
            Return s.Length
        End Function
    End Class

End Namespace
