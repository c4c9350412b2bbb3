' Stand-in for the company database server: the TDS type of each result column, from the column's declared type in
' SQLite and the values it holds (SQLite stores any value in any column; the client needs one type per column).

Public Module ResultTypes

    Public Function Infer(declared As List(Of String), rows As List(Of Object())) As List(Of ColumnType)
        Dim types As New List(Of ColumnType)
        For c As Integer = 0 To declared.Count - 1
            Dim values As New List(Of Object)
            For Each r In rows
                If Not (r(c) Is Nothing OrElse TypeOf r(c) Is DBNull) Then values.Add(r(c))
            Next
            types.Add(ForColumn(If(declared(c), "").ToUpperInvariant(), values))
        Next
        Return types
    End Function

    Private Function ForColumn(decl As String, values As List(Of Object)) As ColumnType
        Dim t As ColumnType = FromDeclaration(decl, values)
        If t Is Nothing Then t = FromValues(values)
        If Not values.All(Function(v) Fits(t, v)) Then
            t = If(values.All(Function(v) IsNumber(v)), New ColumnType(ColumnKind.Float), New ColumnType(ColumnKind.NVarChar))
        End If
        If t.Kind = ColumnKind.NVarChar Then t.IsMax = decl.Contains("MAX") OrElse decl.Contains("TEXT") OrElse values.Any(Function(v) ColumnType.ToText(v).Length > 4000)
        If t.Kind = ColumnKind.VarBinary Then t.IsMax = True
        Return t
    End Function

    Private Function FromDeclaration(decl As String, values As List(Of Object)) As ColumnType
        If decl = "" Then Return Nothing
        If decl.Contains("CHAR") OrElse decl.Contains("TEXT") OrElse decl.Contains("CLOB") OrElse decl.Contains("SYSNAME") OrElse decl.Contains("UNIQUEIDENTIFIER") OrElse decl.Contains("XML") Then Return New ColumnType(ColumnKind.NVarChar)
        If decl.StartsWith("BIT") OrElse decl = "BOOLEAN" Then Return New ColumnType(ColumnKind.Bit)
        If decl.Contains("TINYINT") Then Return New ColumnType(ColumnKind.Int1)
        If decl.Contains("SMALLINT") Then Return New ColumnType(ColumnKind.Int2)
        If decl.Contains("BIGINT") Then Return New ColumnType(ColumnKind.Int8)
        If decl.Contains("INT") Then Return New ColumnType(If(values.All(Function(v) FitsInt(v)), ColumnKind.Int4, ColumnKind.Int8))
        If decl.Contains("DEC") OrElse decl.Contains("NUMERIC") OrElse decl.Contains("MONEY") Then
            Dim scale As Integer = If(decl.Contains("MONEY"), 4, MaxScale(values))
            Dim open As Integer = decl.IndexOf("("c), comma As Integer = decl.IndexOf(","c)
            If open > 0 AndAlso comma > open Then Integer.TryParse(decl.Substring(comma + 1).TrimEnd(")"c, " "c), scale)
            Return New ColumnType(ColumnKind.Decimal, Math.Min(scale, 18))
        End If
        If decl.Contains("REAL") OrElse decl.Contains("FLOA") OrElse decl.Contains("DOUB") Then Return New ColumnType(ColumnKind.Float)
        If decl.Contains("DATE") OrElse decl.Contains("TIME") Then Return New ColumnType(ColumnKind.DateTime)
        If decl.Contains("BLOB") OrElse decl.Contains("BINARY") OrElse decl.Contains("IMAGE") Then Return New ColumnType(ColumnKind.VarBinary)
        Return Nothing
    End Function

    Private Function FromValues(values As List(Of Object)) As ColumnType
        If values.Count = 0 Then Return New ColumnType(ColumnKind.NVarChar)
        If values.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer) Then Return New ColumnType(If(values.All(Function(v) FitsInt(v)), ColumnKind.Int4, ColumnKind.Int8))
        If values.All(Function(v) TypeOf v Is Decimal) Then Return New ColumnType(ColumnKind.Decimal, MaxScale(values))
        If values.All(Function(v) IsNumber(v)) Then Return New ColumnType(ColumnKind.Float)
        If values.All(Function(v) TypeOf v Is Boolean) Then Return New ColumnType(ColumnKind.Bit)
        If values.All(Function(v) TypeOf v Is DateTime) Then Return New ColumnType(ColumnKind.DateTime)
        If values.All(Function(v) TypeOf v Is Byte()) Then Return New ColumnType(ColumnKind.VarBinary)
        Return New ColumnType(ColumnKind.NVarChar)
    End Function

    Private Function IsNumber(v As Object) As Boolean
        Return TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single OrElse TypeOf v Is Short OrElse TypeOf v Is Byte
    End Function

    Private Function FitsInt(v As Object) As Boolean
        If Not IsNumber(v) Then Return True
        Dim d As Double = Convert.ToDouble(v)
        Return d >= Integer.MinValue AndAlso d <= Integer.MaxValue
    End Function

    Private Function MaxScale(values As List(Of Object)) As Integer
        Dim scale As Integer = 0
        For Each v In values
            If TypeOf v Is Decimal Then scale = Math.Max(scale, (Decimal.GetBits(CDec(v))(3) >> 16) And &HFF)
            If TypeOf v Is Double Then scale = Math.Max(scale, 5)
        Next
        Return scale
    End Function

    ''' <summary>Whether a value can be written as the column's type.</summary>
    Private Function Fits(t As ColumnType, v As Object) As Boolean
        Try
            Select Case t.Kind
                Case ColumnKind.Int1, ColumnKind.Int2, ColumnKind.Int4, ColumnKind.Int8
                    If Not IsNumber(v) AndAlso Not TypeOf v Is Boolean Then Return False
                    If TypeOf v Is Boolean Then Return True
                    Dim d As Double = Convert.ToDouble(v)
                    If d <> Math.Floor(d) Then Return False
                    Select Case t.Kind
                        Case ColumnKind.Int1 : Return d >= 0 AndAlso d <= 255
                        Case ColumnKind.Int2 : Return d >= Short.MinValue AndAlso d <= Short.MaxValue
                        Case ColumnKind.Int4 : Return FitsInt(v)
                        Case Else : Return True
                    End Select
                Case ColumnKind.Bit
                    ColumnType.ToBool(v) : Return Not TypeOf v Is Byte()
                Case ColumnKind.Float, ColumnKind.Decimal
                    If TypeOf v Is Boolean Then Return True
                    If Not IsNumber(v) Then Return False
                    If t.Kind = ColumnKind.Decimal Then
                        Dim d As Decimal = Convert.ToDecimal(v)
                    End If
                    Return True
                Case ColumnKind.DateTime
                    If TypeOf v Is DateTime Then Return True
                    If Not TypeOf v Is String Then Return False
                    ColumnType.ToDate(v)
                    Return True
                Case ColumnKind.VarBinary
                    Return TypeOf v Is Byte() OrElse TypeOf v Is String
                Case Else
                    Return True
            End Select
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
