' Stand-in for the company database server: T-SQL functions that SQLite lacks, registered on SQLite under their
' T-SQL names (LEFT and RIGHT as tsql_left/tsql_right, see SqlRewriter.RenameFunctions).
Imports Mono.Data.Sqlite

Public Module SqlFunctions

    Private ReadOnly Invariant As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    Public Sub Register()
        For Each t In GetType(SqlFunctions).GetNestedTypes()
            If t.IsSubclassOf(GetType(SqliteFunction)) Then SqliteFunction.RegisterFunction(t)
        Next
    End Sub

    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function ParseDate(v As Object) As DateTime?
        If IsNull(v) Then Return Nothing
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is String Then
            Dim d As DateTime
            If DateTime.TryParse(CStr(v), Invariant, Globalization.DateTimeStyles.None, d) Then Return d
            If DateTime.TryParseExact(CStr(v), "yyyyMMdd", Invariant, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End If
        Return New DateTime(1900, 1, 1).AddDays(Convert.ToDouble(v, Invariant))
    End Function

    Private Function FormatDate(d As DateTime?) As Object
        If Not d.HasValue Then Return DBNull.Value
        Return d.Value.ToString(DateFormat, Invariant)
    End Function

    <SqliteFunction(Name:="getdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Public Class GetDateFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return DateTime.Now.ToString(DateFormat, Invariant)
        End Function
    End Class

    <SqliteFunction(Name:="getutcdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Public Class GetUtcDateFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return DateTime.UtcNow.ToString(DateFormat, Invariant)
        End Function
    End Class

    ''' <summary>LEN counts characters without the trailing blanks.</summary>
    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class LenFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Return CLng(Convert.ToString(args(0), Invariant).TrimEnd(" "c).Length)
        End Function
    End Class

    <SqliteFunction(Name:="datalength", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class DataLengthFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            If TypeOf args(0) Is Byte() Then Return CLng(DirectCast(args(0), Byte()).Length)
            Return CLng(Convert.ToString(args(0), Invariant).Length * 2)
        End Function
    End Class

    <SqliteFunction(Name:="charindex", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class CharIndexFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
            Dim start As Integer = If(args.Length > 2 AndAlso Not IsNull(args(2)), Math.Max(1, CInt(args(2))), 1)
            Dim hay As String = Convert.ToString(args(1), Invariant)
            If start > hay.Length Then Return 0L
            Return CLng(hay.IndexOf(Convert.ToString(args(0), Invariant), start - 1, StringComparison.OrdinalIgnoreCase) + 1)
        End Function
    End Class

    ''' <summary>CONCAT: NULL counts as an empty string.</summary>
    <SqliteFunction(Name:="concat", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class ConcatFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return String.Concat(args.Select(Function(a) If(IsNull(a), "", ColumnType.ToText(a))))
        End Function
    End Class

    <SqliteFunction(Name:="tsql_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class LeftFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
            Dim s As String = Convert.ToString(args(0), Invariant)
            Return s.Substring(0, Math.Max(0, Math.Min(s.Length, CInt(args(1)))))
        End Function
    End Class

    <SqliteFunction(Name:="tsql_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class RightFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
            Dim s As String = Convert.ToString(args(0), Invariant)
            Dim n As Integer = Math.Max(0, Math.Min(s.Length, CInt(args(1))))
            Return s.Substring(s.Length - n)
        End Function
    End Class

    <SqliteFunction(Name:="space", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class SpaceFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Return New String(" "c, Math.Max(0, CInt(args(0))))
        End Function
    End Class

    <SqliteFunction(Name:="replicate", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class ReplicateFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
            Return String.Concat(Enumerable.Repeat(Convert.ToString(args(0), Invariant), Math.Max(0, CInt(args(1)))))
        End Function
    End Class

    <SqliteFunction(Name:="newid", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Public Class NewIdFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return Guid.NewGuid().ToString().ToUpperInvariant()
        End Function
    End Class

    <SqliteFunction(Name:="tsql_datetime", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class DateTimeFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return FormatDate(ParseDate(args(0)))
        End Function
    End Class

    ''' <summary>CONVERT(varchar, date, style) for the common styles.</summary>
    <SqliteFunction(Name:="tsql_format_date", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FormatDateFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d = If(TypeOf args(0) Is String AndAlso Not CStr(args(0)).Contains("-"), Nothing, ParseDate(args(0)))
            If Not d.HasValue Then Return If(IsNull(args(0)), DBNull.Value, Convert.ToString(args(0), Invariant))
            Dim pattern As String
            Select Case CInt(args(1))
                Case 1 : pattern = "MM/dd/yy"
                Case 101 : pattern = "MM/dd/yyyy"
                Case 3 : pattern = "dd/MM/yy"
                Case 103 : pattern = "dd/MM/yyyy"
                Case 104 : pattern = "dd.MM.yyyy"
                Case 111 : pattern = "yyyy/MM/dd"
                Case 112 : pattern = "yyyyMMdd"
                Case 108 : pattern = "HH:mm:ss"
                Case 23 : pattern = "yyyy-MM-dd"
                Case 20, 120 : pattern = "yyyy-MM-dd HH:mm:ss"
                Case Else : pattern = DateFormat
            End Select
            Return d.Value.ToString(pattern, Invariant)
        End Function
    End Class

    ''' <summary>The last part of an object name such as [dbo].[Table], without brackets.</summary>
    <SqliteFunction(Name:="tsql_object_name", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class ObjectNameFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Dim parts As String() = Convert.ToString(args(0), Invariant).Split("."c)
            Return parts(parts.Length - 1).Trim().Trim("["c, "]"c, """"c)
        End Function
    End Class

    ''' <summary>tsql_param(parameter list, n, 'name' | 'type' | 'output'): the n-th parameter of a procedure's list, or NULL.</summary>
    <SqliteFunction(Name:="tsql_param", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class ParameterFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Dim tokens As List(Of Token) = Tokenize(Convert.ToString(args(0), Invariant))
            Dim items = SplitCommas(tokens, 0, tokens.Count).Where(Function(x) x.Count > 0 AndAlso x(0).Kind = TokenKind.Var).ToList()
            Dim n As Integer = Convert.ToInt32(args(1), Invariant)
            If n < 1 OrElse n > items.Count Then Return DBNull.Value
            Dim item As List(Of Token) = items(n - 1)
            Select Case Convert.ToString(args(2), Invariant)
                Case "name"
                    Return item(0).Text
                Case "output"
                    Return If(item.Any(Function(x) x.IsWord("OUTPUT", "OUT")), 1L, 0L)
                Case Else
                    Dim typeAt As Integer = If(item.Count > 1 AndAlso item(1).IsWord("AS"), 2, 1)
                    If typeAt >= item.Count Then Return DBNull.Value
                    Dim typeEnd As Integer = If(typeAt + 1 < item.Count AndAlso item(typeAt + 1).IsSym("("), Closing(item, typeAt + 1), typeAt)
                    Return item(typeAt).Name & Join(item.GetRange(typeAt + 1, typeEnd - typeAt)).Replace(" ", "")
            End Select
        End Function
    End Class

    <SqliteFunction(Name:="schema_name", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class SchemaNameFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return "dbo"
        End Function
    End Class

    <SqliteFunction(Name:="year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class YearFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d = ParseDate(args(0))
            Return If(d.HasValue, CObj(CLng(d.Value.Year)), DBNull.Value)
        End Function
    End Class

    <SqliteFunction(Name:="month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class MonthFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d = ParseDate(args(0))
            Return If(d.HasValue, CObj(CLng(d.Value.Month)), DBNull.Value)
        End Function
    End Class

    <SqliteFunction(Name:="day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class DayFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d = ParseDate(args(0))
            Return If(d.HasValue, CObj(CLng(d.Value.Day)), DBNull.Value)
        End Function
    End Class

    Private Function PartOf(part As String) As String
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "year"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "month"
            Case "dayofyear", "dy", "y", "day", "dd", "d", "weekday", "dw" : Return "day"
            Case "week", "wk", "ww" : Return "week"
            Case "hour", "hh" : Return "hour"
            Case "minute", "mi", "n" : Return "minute"
            Case "second", "ss", "s" : Return "second"
            Case Else : Return "millisecond"
        End Select
    End Function

    <SqliteFunction(Name:="dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class DateAddFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d = ParseDate(args(2))
            If Not d.HasValue OrElse IsNull(args(1)) Then Return DBNull.Value
            Dim n As Integer = CInt(Convert.ToDouble(args(1), Invariant))
            Select Case PartOf(CStr(args(0)))
                Case "year" : Return FormatDate(d.Value.AddYears(n))
                Case "quarter" : Return FormatDate(d.Value.AddMonths(3 * n))
                Case "month" : Return FormatDate(d.Value.AddMonths(n))
                Case "day" : Return FormatDate(d.Value.AddDays(n))
                Case "week" : Return FormatDate(d.Value.AddDays(7 * n))
                Case "hour" : Return FormatDate(d.Value.AddHours(n))
                Case "minute" : Return FormatDate(d.Value.AddMinutes(n))
                Case "second" : Return FormatDate(d.Value.AddSeconds(n))
                Case Else : Return FormatDate(d.Value.AddMilliseconds(n))
            End Select
        End Function
    End Class

    <SqliteFunction(Name:="datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class DateDiffFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim a = ParseDate(args(1)), b = ParseDate(args(2))
            If Not a.HasValue OrElse Not b.HasValue Then Return DBNull.Value
            Select Case PartOf(CStr(args(0)))
                Case "year" : Return CLng(b.Value.Year - a.Value.Year)
                Case "quarter" : Return CLng((b.Value.Year * 4 + (b.Value.Month - 1) \ 3) - (a.Value.Year * 4 + (a.Value.Month - 1) \ 3))
                Case "month" : Return CLng((b.Value.Year * 12 + b.Value.Month) - (a.Value.Year * 12 + a.Value.Month))
                Case "day" : Return CLng((b.Value.Date - a.Value.Date).TotalDays)
                Case "week" : Return CLng(Math.Floor((b.Value.Date - a.Value.Date).TotalDays / 7))
                Case "hour" : Return CLng(Math.Floor((b.Value - a.Value).TotalHours))
                Case "minute" : Return CLng(Math.Floor((b.Value - a.Value).TotalMinutes))
                Case "second" : Return CLng(Math.Floor((b.Value - a.Value).TotalSeconds))
                Case Else : Return CLng((b.Value - a.Value).TotalMilliseconds)
            End Select
        End Function
    End Class

    <SqliteFunction(Name:="datepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class DatePartFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d = ParseDate(args(1))
            If Not d.HasValue Then Return DBNull.Value
            Select Case CStr(args(0)).ToLowerInvariant()
                Case "dayofyear", "dy", "y" : Return CLng(d.Value.DayOfYear)
                Case "weekday", "dw" : Return CLng(d.Value.DayOfWeek) + 1
            End Select
            Select Case PartOf(CStr(args(0)))
                Case "year" : Return CLng(d.Value.Year)
                Case "quarter" : Return CLng((d.Value.Month - 1) \ 3 + 1)
                Case "month" : Return CLng(d.Value.Month)
                Case "day" : Return CLng(d.Value.Day)
                Case "week" : Return CLng(Invariant.Calendar.GetWeekOfYear(d.Value, Globalization.CalendarWeekRule.FirstDay, DayOfWeek.Sunday))
                Case "hour" : Return CLng(d.Value.Hour)
                Case "minute" : Return CLng(d.Value.Minute)
                Case "second" : Return CLng(d.Value.Second)
                Case Else : Return CLng(d.Value.Millisecond)
            End Select
        End Function
    End Class

End Module
