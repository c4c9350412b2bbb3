' Stand-in for the company database server: reads T-SQL text into tokens, and rewrites the few T-SQL forms the
' add-in sends that SQLite lacks. Each rewrite is one function of SqlRewriter, called from Rewrite.

Public Enum TokenKind
    Word
    Quoted
    Str
    Num
    Var
    Sym
End Enum

Public Class Token
    Public Kind As TokenKind
    Public Text As String
    Public SpaceBefore As Boolean

    Public Sub New(kind As TokenKind, text As String, Optional spaceBefore As Boolean = True)
        Me.Kind = kind
        Me.Text = text
        Me.SpaceBefore = spaceBefore
    End Sub

    ''' <summary>The identifier or keyword without brackets or quotes.</summary>
    Public ReadOnly Property Name As String
        Get
            If Kind = TokenKind.Quoted Then Return Text.Substring(1, Text.Length - 2).Replace("""""", """")
            Return Text
        End Get
    End Property

    Public Function IsWord(ParamArray words As String()) As Boolean
        If Kind <> TokenKind.Word Then Return False
        For Each w In words
            If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsSym(s As String) As Boolean
        Return Kind = TokenKind.Sym AndAlso Text = s
    End Function

    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TokenKind.Word OrElse Kind = TokenKind.Quoted
        End Get
    End Property

    ''' <summary>The value of a string literal.</summary>
    Public ReadOnly Property StringValue As String
        Get
            Return Text.Substring(1, Text.Length - 2).Replace("''", "'")
        End Get
    End Property

    Public Shared Function Quote(name As String) As Token
        Return New Token(TokenKind.Quoted, """" & name.Replace("""", """""") & """")
    End Function

    Public Shared Function Literal(value As String) As Token
        Return New Token(TokenKind.Str, "'" & value.Replace("'", "''") & "'")
    End Function

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

Public Module SqlLexer

    ''' <summary>Splits a batch at lines holding only GO.</summary>
    Public Function SplitGo(sql As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim current As New StringBuilder
        For Each line In sql.Replace(vbCrLf, vbLf).Split(ChrW(10))
            If line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                parts.Add(current.ToString())
                current.Clear()
            Else
                current.Append(line).Append(vbLf)
            End If
        Next
        parts.Add(current.ToString())
        Return parts
    End Function

    Public Function Tokenize(sql As String) As List(Of Token)
        Dim list As New List(Of Token)
        Dim i As Integer = 0
        Dim space As Boolean = False
        Dim n As Integer = sql.Length
        While i < n
            Dim c As Char = sql(i)
            If Char.IsWhiteSpace(c) Then
                space = True : i += 1 : Continue While
            End If
            If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> ChrW(10) : i += 1 : End While
                space = True : Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim e As Integer = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2)
                space = True : Continue While
            End If
            Dim start As Integer = i
            Dim kind As TokenKind
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                ' N'...' is a Unicode literal in T-SQL; SQLite strings are Unicode already, so the N goes.
                If c <> "'"c Then i += 1 : start = i
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then i += 2 : Continue While
                        Exit While
                    End If
                    i += 1
                End While
                i = Math.Min(i + 1, n)
                kind = TokenKind.Str
            ElseIf c = "["c Then
                Dim e As Integer = sql.IndexOf("]"c, i + 1)
                While e >= 0 AndAlso e + 1 < n AndAlso sql(e + 1) = "]"c
                    e = sql.IndexOf("]"c, e + 2)
                End While
                If e < 0 Then e = n - 1
                Dim inner As String = sql.Substring(i + 1, e - i - 1).Replace("]]", "]")
                list.Add(New Token(TokenKind.Quoted, """" & inner.Replace("""", """""") & """", space))
                space = False
                i = e + 1
                Continue While
            ElseIf c = """"c Then
                i += 1
                While i < n
                    If sql(i) = """"c Then
                        If i + 1 < n AndAlso sql(i + 1) = """"c Then i += 2 : Continue While
                        Exit While
                    End If
                    i += 1
                End While
                i = Math.Min(i + 1, n)
                kind = TokenKind.Quoted
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                kind = TokenKind.Num
            ElseIf c = "@"c Then
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "@"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c) : i += 1 : End While
                kind = TokenKind.Var
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c OrElse sql(i) = "@"c) : i += 1 : End While
                kind = TokenKind.Word
            Else
                Dim two As String = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<>" OrElse two = ">=" OrElse two = "<=" OrElse two = "!=" OrElse two = "||" OrElse two = "+=" OrElse two = "-=" Then i += 2 Else i += 1
                kind = TokenKind.Sym
            End If
            list.Add(New Token(kind, sql.Substring(start, i - start), space))
            space = False
        End While
        Return list
    End Function

    Public Function Join(tokens As IEnumerable(Of Token)) As String
        Dim sb As New StringBuilder
        For Each t In tokens
            If sb.Length > 0 AndAlso t.SpaceBefore Then sb.Append(" "c)
            sb.Append(t.Text)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Index of the parenthesis that closes the one at open.</summary>
    Public Function Closing(tokens As IList(Of Token), open As Integer) As Integer
        Dim depth As Integer = 0
        For i As Integer = open To tokens.Count - 1
            If tokens(i).IsSym("(") Then depth += 1
            If tokens(i).IsSym(")") Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Return tokens.Count - 1
    End Function

    ''' <summary>Splits tokens(from..to-1) at commas outside parentheses.</summary>
    Public Function SplitCommas(tokens As IList(Of Token), from As Integer, [to] As Integer) As List(Of List(Of Token))
        Dim parts As New List(Of List(Of Token))
        Dim cur As New List(Of Token)
        Dim depth As Integer = 0
        For i As Integer = from To [to] - 1
            Dim t = tokens(i)
            If t.IsSym("(") Then depth += 1
            If t.IsSym(")") Then depth -= 1
            If depth = 0 AndAlso t.IsSym(",") Then
                parts.Add(cur) : cur = New List(Of Token)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 OrElse parts.Count > 0 Then parts.Add(cur)
        Return parts
    End Function

End Module
