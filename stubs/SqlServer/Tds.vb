' Stand-in for the company database server: TDS token writing and reading (the parts Mono's SqlClient uses).

''' <summary>An error that goes back to the client as the server's ERROR token.</summary>
Public Class SqlError
    Inherits Exception
    Public Const Protocol As Integer = 4002
    Public Const General As Integer = 50000
    Public ReadOnly Number As Integer
    Public ReadOnly Severity As Integer

    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16)
        MyBase.New(message)
        Me.Number = number
        Me.Severity = severity
    End Sub
End Class

''' <summary>Builds a reply message of TDS tokens.</summary>
Public Class TdsWriter
    Private ReadOnly _ms As New MemoryStream

    Public Function ToArray() As Byte()
        Return _ms.ToArray()
    End Function

    Public Sub [Byte](b As Integer)
        _ms.WriteByte(CByte(b And &HFF))
    End Sub

    Public Sub Bytes(b As Byte())
        _ms.Write(b, 0, b.Length)
    End Sub

    Public Sub [UShort](v As Integer)
        Bytes(BitConverter.GetBytes(CUShort(v And &HFFFF)))
    End Sub

    Public Sub Int(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub [Long](v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub BVarChar(s As String)
        Dim b As Byte() = Encoding.Unicode.GetBytes(If(s, ""))
        [Byte](b.Length \ 2)
        Bytes(b)
    End Sub

    Public Sub UsVarChar(s As String)
        Dim b As Byte() = Encoding.Unicode.GetBytes(If(s, ""))
        [UShort](b.Length \ 2)
        Bytes(b)
    End Sub

    Public Sub Done(status As Integer, command As Integer, rows As Long, Optional token As Integer = &HFD)
        [Byte](token)
        [UShort](status)
        [UShort](command)
        [Long](rows)
    End Sub

    Public Sub ErrorToken(number As Integer, severity As Integer, message As String, Optional procName As String = "", Optional lineNumber As Integer = 1)
        Dim body As New TdsWriter
        body.Int(number)
        body.Byte(1)
        body.Byte(severity)
        body.UsVarChar(message)
        body.BVarChar("SqlServer")
        body.BVarChar(procName)
        body.Int(lineNumber)
        Dim b As Byte() = body.ToArray()
        [Byte](If(severity > 10, &HAA, &HAB))
        [UShort](b.Length)
        Bytes(b)
    End Sub

    Public Sub EnvChangeDatabase(newName As String, oldName As String)
        Dim body As New TdsWriter
        body.Byte(1)
        body.BVarChar(newName)
        body.BVarChar(oldName)
        Dim b As Byte() = body.ToArray()
        [Byte](&HE3)
        [UShort](b.Length)
        Bytes(b)
    End Sub

    Public Sub EnvChangeTransaction(type As Integer, newId As Long, oldId As Long)
        Dim body As New TdsWriter
        body.Byte(type)
        If newId <> 0 Then body.Byte(8) : body.[Long](newId) Else body.Byte(0)
        If oldId <> 0 Then body.Byte(8) : body.[Long](oldId) Else body.Byte(0)
        Dim b As Byte() = body.ToArray()
        [Byte](&HE3)
        [UShort](b.Length)
        Bytes(b)
    End Sub

    ''' <summary>TABNAME and COLINFO: the base table and column of each result column, and which are keys.</summary>
    Public Sub BrowseInfo(sources As List(Of SqlEngine.ColumnSource), names As IList(Of String))
        Dim tables As New List(Of String)
        For Each src In sources
            If src.Table <> "" AndAlso Not tables.Contains(src.Table) Then tables.Add(src.Table)
        Next
        Dim tab As New TdsWriter
        For Each t In tables
            tab.Byte(1)
            tab.UsVarChar(t)
        Next
        Dim b As Byte() = tab.ToArray()
        [Byte](&HA4)
        [UShort](b.Length)
        Bytes(b)
        Dim info As New TdsWriter
        For i As Integer = 0 To sources.Count - 1
            Dim src = sources(i)
            info.Byte(i + 1)
            info.Byte(If(src.Table = "", 0, tables.IndexOf(src.Table) + 1))
            Dim status As Integer = If(src.Table = "", &H4, 0) Or If(src.IsKey, &H8, 0) Or If(src.IsHidden, &H10, 0)
            Dim differs As Boolean = src.Table <> "" AndAlso Not String.Equals(src.Column, names(i), StringComparison.Ordinal)
            If differs Then status = status Or &H20
            info.Byte(status)
            If differs Then info.BVarChar(src.Column)
        Next
        b = info.ToArray()
        [Byte](&HA5)
        [UShort](b.Length)
        Bytes(b)
    End Sub

    Public Sub ReturnStatus(value As Integer)
        [Byte](&H79)
        Int(value)
    End Sub

    Public Sub ReturnValue(ordinal As Integer, p As RpcParameter)
        Dim t As ColumnType = ColumnType.ForParameter(p)
        [Byte](&HAC)
        [UShort](ordinal)
        BVarChar(p.Name)
        [Byte](1)
        Int(0)
        [UShort](1)
        t.WriteTypeInfo(Me)
        t.WriteValue(Me, p.Value)
    End Sub

    Public Sub ColumnMetadata(names As IList(Of String), types As IList(Of ColumnType), Optional sources As List(Of SqlEngine.ColumnSource) = Nothing)
        [Byte](&H81)
        [UShort](names.Count)
        For i As Integer = 0 To names.Count - 1
            Int(0)
            ' Flags: nullable; in browse mode also updateable (0x08) for a table column and identity (0x10).
            Dim flags As Integer = 1
            If sources IsNot Nothing AndAlso sources(i).Table <> "" Then flags = flags Or If(sources(i).IsIdentity, &H10, &H8)
            [UShort](flags)
            types(i).WriteTypeInfo(Me)
            BVarChar(names(i))
        Next
    End Sub
End Class

Public Enum ColumnKind
    Int1
    Int2
    Int4
    Int8
    Bit
    Float
    [Decimal]
    DateTime
    NVarChar
    VarBinary
    Guid
End Enum

''' <summary>The TDS type of a result column or output parameter, and how its values are written.</summary>
Public Class ColumnType
    Public Kind As ColumnKind
    Public Scale As Integer
    Public IsMax As Boolean

    Public Sub New(kind As ColumnKind, Optional scale As Integer = 0, Optional isMax As Boolean = False)
        Me.Kind = kind
        Me.Scale = scale
        Me.IsMax = isMax
    End Sub

    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub WriteTypeInfo(w As TdsWriter)
        Select Case Kind
            Case ColumnKind.Int1 : w.Byte(&H26) : w.Byte(1)
            Case ColumnKind.Int2 : w.Byte(&H26) : w.Byte(2)
            Case ColumnKind.Int4 : w.Byte(&H26) : w.Byte(4)
            Case ColumnKind.Int8 : w.Byte(&H26) : w.Byte(8)
            Case ColumnKind.Bit : w.Byte(&H68) : w.Byte(1)
            Case ColumnKind.Float : w.Byte(&H6D) : w.Byte(8)
            Case ColumnKind.Decimal : w.Byte(&H6A) : w.Byte(17) : w.Byte(38) : w.Byte(Scale)
            Case ColumnKind.DateTime : w.Byte(&H6F) : w.Byte(8)
            Case ColumnKind.Guid : w.Byte(&H24) : w.Byte(16)
            Case ColumnKind.NVarChar
                w.Byte(&HE7) : w.[UShort](If(IsMax, &HFFFF, 8000)) : w.Bytes(Collation)
            Case ColumnKind.VarBinary
                w.Byte(&HA5) : w.[UShort](If(IsMax, &HFFFF, 8000))
        End Select
    End Sub

    Public Sub WriteValue(w As TdsWriter, value As Object)
        Dim isNull As Boolean = value Is Nothing OrElse TypeOf value Is DBNull
        Select Case Kind
            Case ColumnKind.Int1, ColumnKind.Int2, ColumnKind.Int4, ColumnKind.Int8
                Dim size As Integer = If(Kind = ColumnKind.Int1, 1, If(Kind = ColumnKind.Int2, 2, If(Kind = ColumnKind.Int4, 4, 8)))
                If isNull Then w.Byte(0) : Return
                Dim v As Long = ToLong(value)
                w.Byte(size)
                Dim b As Byte() = BitConverter.GetBytes(v)
                w.Bytes(b.Take(size).ToArray())
            Case ColumnKind.Bit
                If isNull Then w.Byte(0) : Return
                w.Byte(1) : w.Byte(If(ToBool(value), 1, 0))
            Case ColumnKind.Float
                If isNull Then w.Byte(0) : Return
                w.Byte(8) : w.Bytes(BitConverter.GetBytes(Convert.ToDouble(value, Globalization.CultureInfo.InvariantCulture)))
            Case ColumnKind.Decimal
                If isNull Then w.Byte(0) : Return
                Dim d As Decimal = Convert.ToDecimal(value, Globalization.CultureInfo.InvariantCulture)
                Dim scaled As Decimal = Decimal.Truncate(Math.Abs(Math.Round(d, Scale)) * CDec(Math.Pow(10, Scale)))
                Dim bits As Integer() = Decimal.GetBits(scaled)
                w.Byte(17) : w.Byte(If(d < 0, 0, 1))
                w.Int(bits(0)) : w.Int(bits(1)) : w.Int(bits(2)) : w.Int(0)
            Case ColumnKind.DateTime
                If isNull Then w.Byte(0) : Return
                Dim dt As DateTime = ToDate(value)
                Dim days As Integer = CInt((dt.Date - New DateTime(1900, 1, 1)).TotalDays)
                Dim ticks As Long = CLng(Math.Round((dt - dt.Date).Ticks / (TimeSpan.TicksPerSecond / 300.0)))
                w.Byte(8) : w.Int(days) : w.Int(CInt(ticks))
            Case ColumnKind.Guid
                If isNull Then w.Byte(0) : Return
                Dim g As Guid = If(TypeOf value Is Guid, DirectCast(value, Guid), New Guid(value.ToString()))
                w.Byte(16) : w.Bytes(g.ToByteArray())
            Case ColumnKind.NVarChar
                Dim b As Byte() = If(isNull, Nothing, Encoding.Unicode.GetBytes(ToText(value)))
                WriteVariable(w, b)
            Case ColumnKind.VarBinary
                Dim b As Byte() = If(isNull, Nothing, If(TypeOf value Is Byte(), DirectCast(value, Byte()), Encoding.UTF8.GetBytes(value.ToString())))
                WriteVariable(w, b)
        End Select
    End Sub

    Private Sub WriteVariable(w As TdsWriter, b As Byte())
        If IsMax Then
            If b Is Nothing Then w.[Long](-1) : Return
            w.[Long](b.Length)
            If b.Length > 0 Then w.Int(b.Length) : w.Bytes(b)
            w.Int(0)
        Else
            If b Is Nothing Then w.[UShort](&HFFFF) : Return
            w.[UShort](b.Length) : w.Bytes(b)
        End If
    End Sub

    Public Shared Function ToLong(value As Object) As Long
        If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
        If TypeOf value Is String Then Return CLng(Double.Parse(CStr(value), Globalization.CultureInfo.InvariantCulture))
        Return Convert.ToInt64(value, Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Shared Function ToBool(value As Object) As Boolean
        If TypeOf value Is String Then
            Dim s As String = CStr(value).Trim()
            If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
            If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return False
            Return Double.Parse(s, Globalization.CultureInfo.InvariantCulture) <> 0
        End If
        Return Convert.ToDouble(value, Globalization.CultureInfo.InvariantCulture) <> 0
    End Function

    Public Shared Function ToDate(value As Object) As DateTime
        If TypeOf value Is DateTime Then Return CDate(value)
        If TypeOf value Is String Then Return DateTime.Parse(CStr(value), Globalization.CultureInfo.InvariantCulture)
        ' A number is a count of days since 1900-01-01, as SQL Server converts it.
        Return New DateTime(1900, 1, 1).AddDays(Convert.ToDouble(value, Globalization.CultureInfo.InvariantCulture))
    End Function

    Public Shared Function ToText(value As Object) As String
        If TypeOf value Is DateTime Then Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
        If TypeOf value Is Double Then Return CDbl(value).ToString("R", Globalization.CultureInfo.InvariantCulture)
        If TypeOf value Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(value, Byte()))
        Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The type of an output parameter, from the type the client declared.</summary>
    Public Shared Function ForParameter(p As RpcParameter) As ColumnType
        Select Case p.TdsType
            Case &H30 : Return New ColumnType(ColumnKind.Int1)
            Case &H34 : Return New ColumnType(ColumnKind.Int2)
            Case &H38 : Return New ColumnType(ColumnKind.Int4)
            Case &H7F : Return New ColumnType(ColumnKind.Int8)
            Case &H26 : Return New ColumnType(If(p.MaxLength = 1, ColumnKind.Int1, If(p.MaxLength = 2, ColumnKind.Int2, If(p.MaxLength = 8, ColumnKind.Int8, ColumnKind.Int4))))
            Case &H32, &H68 : Return New ColumnType(ColumnKind.Bit)
            Case &H3B, &H3E, &H6D : Return New ColumnType(ColumnKind.Float)
            Case &H6A, &H6C, &H3C, &H7A, &H6E : Return New ColumnType(ColumnKind.Decimal, p.Scale)
            Case &H3A, &H3D, &H6F, &H28, &H2A, &H2B : Return New ColumnType(ColumnKind.DateTime)
            Case &H24 : Return New ColumnType(ColumnKind.Guid)
            Case &HA5, &HAD, &H22 : Return New ColumnType(ColumnKind.VarBinary, 0, True)
            Case Else : Return New ColumnType(ColumnKind.NVarChar, 0, True)
        End Select
    End Function
End Class

''' <summary>One RPC parameter as the client sent it.</summary>
Public Class RpcParameter
    Public Name As String
    Public IsOutput As Boolean
    Public TdsType As Integer
    Public MaxLength As Integer
    Public Scale As Integer
    Public Value As Object
End Class

''' <summary>Reads the request message of an RPC.</summary>
Public Class TdsReader
    Private ReadOnly _p As Byte()
    Public Position As Integer

    Public Sub New(p As Byte(), position As Integer)
        _p = p
        Me.Position = position
    End Sub

    Public Function [Byte]() As Integer
        Position += 1
        Return _p(Position - 1)
    End Function

    Public Function [UShort]() As Integer
        Position += 2
        Return BitConverter.ToUInt16(_p, Position - 2)
    End Function

    Public Function UInt() As Long
        Position += 4
        Return BitConverter.ToUInt32(_p, Position - 4)
    End Function

    Public Function Take(count As Integer) As Byte()
        Dim b(count - 1) As Byte
        Array.Copy(_p, Position, b, 0, count)
        Position += count
        Return b
    End Function

    Public Function Unicode(chars As Integer) As String
        Return Encoding.Unicode.GetString(Take(chars * 2))
    End Function

    Private Function LittleEndian(b As Byte()) As Long
        Dim v As Long = 0
        For i As Integer = b.Length - 1 To 0 Step -1
            v = (v << 8) Or b(i)
        Next
        Return v
    End Function

    Private Function Plp() As Byte()
        Dim total As ULong = BitConverter.ToUInt64(_p, Position)
        Position += 8
        If total = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim chunk As Integer = CInt(UInt())
            If chunk = 0 Then Exit Do
            ms.Write(_p, Position, chunk)
            Position += chunk
        Loop
        Return ms.ToArray()
    End Function

    Public Function Parameter() As RpcParameter
        Dim p As New RpcParameter
        p.Name = Unicode([Byte]())
        p.IsOutput = (([Byte]()) And 1) <> 0
        p.TdsType = [Byte]()
        Dim isText As Boolean = False
        Select Case p.TdsType
            Case &H1F : p.Value = DBNull.Value
            Case &H30 : p.Value = CInt([Byte]())
            Case &H32 : p.Value = [Byte]() <> 0
            Case &H34 : p.Value = CInt(BitConverter.ToInt16(Take(2), 0))
            Case &H38 : p.Value = BitConverter.ToInt32(Take(4), 0)
            Case &H7F : p.Value = BitConverter.ToInt64(Take(8), 0)
            Case &H3B : p.Value = CDbl(BitConverter.ToSingle(Take(4), 0))
            Case &H3E : p.Value = BitConverter.ToDouble(Take(8), 0)
            Case &H3D : p.Value = DateTimeValue(Take(8))
            Case &H3A : p.Value = SmallDateTimeValue(Take(4))
            Case &H3C : p.Value = MoneyValue(Take(8))
            Case &H7A : p.Value = CDec(BitConverter.ToInt32(Take(4), 0)) / 10000D
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                p.MaxLength = [Byte]()
                Dim n As Integer = [Byte]()
                If n = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim b As Byte() = Take(n)
                    Select Case p.TdsType
                        Case &H26 : p.Value = If(n = 8, CObj(BitConverter.ToInt64(b, 0)), If(n = 4, CObj(BitConverter.ToInt32(b, 0)), If(n = 2, CObj(CInt(BitConverter.ToInt16(b, 0))), CObj(CInt(b(0))))))
                        Case &H68 : p.Value = b(0) <> 0
                        Case &H6D : p.Value = If(n = 8, BitConverter.ToDouble(b, 0), CDbl(BitConverter.ToSingle(b, 0)))
                        Case &H6E : p.Value = If(n = 8, MoneyValue(b), CDec(BitConverter.ToInt32(b, 0)) / 10000D)
                        Case &H6F : p.Value = If(n = 8, DateTimeValue(b), SmallDateTimeValue(b))
                        Case &H24 : p.Value = New Guid(b)
                    End Select
                End If
            Case &H6A, &H6C
                p.MaxLength = [Byte]()
                [Byte]() ' precision
                p.Scale = [Byte]()
                Dim n As Integer = [Byte]()
                If n = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim sign As Integer = [Byte]()
                    Dim mag As Byte() = Take(n - 1)
                    Dim bits(3) As Integer
                    For i As Integer = 0 To Math.Min(12, mag.Length) \ 4 - 1
                        bits(i) = BitConverter.ToInt32(mag, i * 4)
                    Next
                    p.Value = New Decimal(bits(0), bits(1), bits(2), sign = 0, CByte(p.Scale))
                End If
            Case &H28
                Dim n As Integer = [Byte]()
                p.Value = If(n = 0, CObj(DBNull.Value), New DateTime(1, 1, 1).AddDays(LittleEndian(Take(3))))
            Case &H29, &H2A, &H2B
                p.Scale = [Byte]()
                Dim n As Integer = [Byte]()
                If n = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim b As Byte() = Take(n)
                    Dim timeLength As Integer = If(p.Scale <= 2, 3, If(p.Scale <= 4, 4, 5))
                    Dim time As Long = LittleEndian(b.Take(timeLength).ToArray())
                    Dim ticks As Long = CLng(time * Math.Pow(10, 7 - p.Scale))
                    If p.TdsType = &H29 Then
                        p.Value = New DateTime(1900, 1, 1).AddTicks(ticks)
                    Else
                        p.Value = New DateTime(1, 1, 1).AddDays(LittleEndian(b.Skip(timeLength).Take(3).ToArray())).AddTicks(ticks)
                    End If
                End If
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                p.MaxLength = [UShort]()
                isText = p.TdsType <> &HA5 AndAlso p.TdsType <> &HAD
                If isText Then Take(5)
                Dim b As Byte()
                If p.MaxLength = &HFFFF Then
                    b = Plp()
                Else
                    Dim n As Integer = [UShort]()
                    b = If(n = &HFFFF, Nothing, Take(n))
                End If
                p.Value = BytesValue(p.TdsType, b)
            Case &H23, &H63, &H22
                p.MaxLength = CInt(UInt())
                If p.TdsType <> &H22 Then Take(5)
                Dim n As Long = UInt()
                p.Value = BytesValue(p.TdsType, If(n = &HFFFFFFFFL, Nothing, Take(CInt(n))))
            Case Else
                Throw New SqlError(SqlError.Protocol, "Unsupported parameter type 0x" & Hex(p.TdsType))
        End Select
        Return p
    End Function

    Private Shared Function BytesValue(type As Integer, b As Byte()) As Object
        If b Is Nothing Then Return DBNull.Value
        Select Case type
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(28591).GetString(b)
            Case Else : Return b
        End Select
    End Function

    Private Shared Function DateTimeValue(b As Byte()) As DateTime
        Dim days As Integer = BitConverter.ToInt32(b, 0)
        Dim ticks As UInteger = BitConverter.ToUInt32(b, 4)
        Return New DateTime(1900, 1, 1).AddDays(days).AddTicks(CLng(Math.Round(ticks * (TimeSpan.TicksPerSecond / 300.0))))
    End Function

    Private Shared Function SmallDateTimeValue(b As Byte()) As DateTime
        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
    End Function

    Private Shared Function MoneyValue(b As Byte()) As Decimal
        Dim v As Long = (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)
        Return CDec(v) / 10000D
    End Function
End Class

''' <summary>Writes each statement's result (rows or count) and the closing DONE of a request.</summary>
Public Class TokenSink
    Private ReadOnly _w As TdsWriter
    Private ReadOnly _inProc As Boolean

    Public Sub New(w As TdsWriter, inProc As Boolean)
        _w = w
        _inProc = inProc
    End Sub

    Public Sub Rows(names As IList(Of String), types As IList(Of ColumnType), data As List(Of Object()), Optional sources As List(Of SqlEngine.ColumnSource) = Nothing)
        _w.ColumnMetadata(names, types, sources)
        If sources IsNot Nothing Then _w.BrowseInfo(sources, names)
        For Each row In data
            _w.Byte(&HD1)
            For i As Integer = 0 To types.Count - 1
                types(i).WriteValue(_w, row(i))
            Next
        Next
        _w.Done(&H11, &HC1, data.Count, If(_inProc, &HFF, &HFD))
    End Sub

    Public Sub Count(rowsAffected As Integer)
        _w.Done(&H11, &HC3, rowsAffected, If(_inProc, &HFF, &HFD))
    End Sub

    Public Sub Done()
        _w.Done(&H1, 0, 0, If(_inProc, &HFF, &HFD))
    End Sub

    Public Sub Info(message As String)
        _w.ErrorToken(0, 0, message)
    End Sub

    Public Sub Finish(failed As Boolean)
        _w.Done(If(failed, &H2, 0), 0, 0, If(_inProc, &HFE, &HFD))
    End Sub
End Class
