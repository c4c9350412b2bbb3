' Stand-in for Excel's interop assembly (Microsoft.Office.Interop.Excel). Excel is a host program and there is no COM
' here, so this is a plain stand-in that lets the add-in's code run: Application, Workbooks, Workbook, Sheets,
' Worksheet and Range with the members the add-in calls. It keeps the cell values written to it (by Value, Formula,
' the default property and by pasting the clipboard's tab-separated text), and writes them as CSV to the file name
' given to SaveAs/Close; while the application is Visible, each workbook not yet saved is shown by writing it to
' <temp>/Excel/<Book name>.csv on every change. Formatting (fonts, colours, borders, alignment, number formats) is
' accepted and kept on the range object only. Application carries the ProgId "Excel.Application", which
' CreateObject looks for.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlDiagonalDown = 5
        xlDiagonalUp = 6
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlThin = 2
        xlThick = 4
        xlMedium = -4138
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
        xlColorIndexNone = -4142
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDouble = -4119
        xlLineStyleNone = -4142
    End Enum

    Public Enum XlHAlign
        xlHAlignGeneral = 1
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Enum XlAutoFillType
        xlFillDefault = 0
    End Enum

    Public Enum XlFileFormat
        xlCSV = 6
        xlHtml = 44
        xlOpenXMLWorkbook = 51
        xlWorkbookDefault = 51
        xlExcel8 = 56
        xlExcel9795 = 43
        xlWorkbookNormal = -4143
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
        xlShared = 2
        xlExclusive = 3
    End Enum

    ''' <summary>The application. New Application, New ApplicationClass and CreateObject("Excel.Application") all give one.</summary>
    <ProgId("Excel.Application")>
    Public Class Application
        Private _visible As Boolean
        Private ReadOnly _workbooks As Workbooks
        Friend SelectionRange As Range

        Public Sub New()
            _workbooks = New Workbooks(Me)
            ActiveWindow = New Window()
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ''' <summary>Making the application visible shows its workbooks (see the file's top comment).</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then
                    For Each book As Workbook In _workbooks
                        book.Show()
                    Next
                End If
            End Set
        End Property

        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property ActiveWindow As Window
        Friend Property ActiveWorkbook As Workbook

        Private ReadOnly Property ActiveSheet As Object
            Get
                If ActiveWorkbook Is Nothing Then Return Nothing
                Return ActiveWorkbook.ActiveSheet
            End Get
        End Property

        ''' <summary>The selected range; after a paste, the pasted block.</summary>
        Public ReadOnly Property Selection As Object
            Get
                If SelectionRange Is Nothing AndAlso ActiveSheet IsNot Nothing Then Return CType(ActiveSheet, Worksheet).Cells(1, 1)
                Return SelectionRange
            End Get
        End Property

        Public Sub Quit()
            For Each book As Workbook In New List(Of Workbook)(_workbooks.Items)
                book.Close(False)
            Next
            _visible = False
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Window
        Public Property DisplayGridlines As Boolean = True
    End Class

    Public Class Workbooks
        Implements IEnumerable

        Private ReadOnly _app As Application
        Friend ReadOnly Items As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        ''' <summary>A new workbook with three empty sheets, "Sheet1" to "Sheet3"; it becomes the active workbook.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim book As New Workbook(_app, "Book" & NextBookNumber())
            Items.Add(book)
            _app.ActiveWorkbook = book
            If _app.Visible Then book.Show()
            Return book
        End Function

        Private Shared _bookNumber As Integer
        Private Shared Function NextBookNumber() As Integer
            Return Threading.Interlocked.Increment(_bookNumber)
        End Function

        Friend Sub Remove(ByVal book As Workbook)
            Items.Remove(book)
            If _app.ActiveWorkbook Is book Then _app.ActiveWorkbook = If(Items.Count > 0, Items(Items.Count - 1), Nothing)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _app As Application
        Private ReadOnly _sheets As Sheets
        Private _savedPath As String
        Private _shownPath As String
        Private ReadOnly _properties As New Microsoft.Office.Core.DocumentProperties()

        Friend Sub New(ByVal app As Application, ByVal name As String)
            _app = app
            Me.Name = name
            _sheets = New Sheets(Me)
            ' A new workbook holds Excel's SheetsInNewWorkbook (3) sheets, the first one active.
            For i As Integer = 1 To 3
                _sheets.Add(After:=If(_sheets.Count = 0, Nothing, _sheets(_sheets.Count)))
            Next
            ActiveSheet = _sheets(1)
        End Sub

        Friend ReadOnly Property Application As Application
            Get
                Return _app
            End Get
        End Property

        Friend Property Name As String

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Friend Property ActiveSheet As Object

        Public ReadOnly Property BuiltinDocumentProperties As Object
            Get
                Return _properties
            End Get
        End Property

        Friend Sub Activate()
            _app.ActiveWorkbook = Me
        End Sub

        ''' <summary>Writes the values of every sheet that holds any to FileName, as CSV.</summary>
        Public Sub SaveAs(Optional ByVal Filename As Object = Nothing, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                          Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing,
                          Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ByVal ConflictResolution As Object = Nothing,
                          Optional ByVal AddToMru As Object = Nothing, Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            Dim path As String = If(IsGiven(Filename), CStr(Filename), System.IO.Path.Combine(Environment.CurrentDirectory, Name & ".csv"))
            WriteCsv(path)
            _savedPath = path
            Name = System.IO.Path.GetFileName(path)
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing, Optional ByVal RouteWorkbook As Object = Nothing)
            If IsGiven(SaveChanges) AndAlso CBool(SaveChanges) Then
                SaveAs(If(IsGiven(Filename), Filename, _savedPath))
            End If
            _app.Workbooks.Remove(Me)
        End Sub

        ''' <summary>Called by a sheet whose values changed.</summary>
        Friend Sub Changed()
            If _app.Visible Then Show()
        End Sub

        ''' <summary>A visible workbook that was never saved is shown as a CSV file in the temp folder.</summary>
        Friend Sub Show()
            If _savedPath IsNot Nothing Then Return
            If _shownPath Is Nothing Then
                Dim folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Excel")
                Directory.CreateDirectory(folder)
                _shownPath = System.IO.Path.Combine(folder, Name & ".csv")
            End If
            WriteCsv(_shownPath)
        End Sub

        Private Sub WriteCsv(ByVal path As String)
            Dim text As New StringBuilder()
            Dim first As Boolean = True
            For Each sheet As Worksheet In _sheets
                If sheet.IsEmpty Then Continue For
                If Not first Then text.AppendLine()
                sheet.AppendCsv(text)
                first = False
            Next
            File.WriteAllText(path, text.ToString(), Encoding.UTF8)
        End Sub

        Friend Shared Function IsGiven(ByVal value As Object) As Boolean
            Return value IsNot Nothing AndAlso Not TypeOf value Is System.Reflection.Missing AndAlso Not (TypeOf value Is String AndAlso CStr(value) = "")
        End Function
    End Class

    ''' <summary>The sheets of a workbook (Workbook.Sheets and Workbook.Worksheets).</summary>
    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly _book As Workbook
        Private ReadOnly _items As New List(Of Worksheet)

        Friend Sub New(ByVal book As Workbook)
            _book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        ''' <summary>A sheet by its 1-based position or its name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    Dim found As Worksheet = _items.Find(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New COMException("Subscript out of range", &H8002000B)
                    Return found
                End If
                Dim i As Integer = CInt(Index)
                If i < 1 OrElse i > _items.Count Then Throw New COMException("Subscript out of range", &H8002000B)
                Return _items(i - 1)
            End Get
        End Property

        ''' <summary>Adds an empty sheet before Before, after After, or else before the active sheet; it becomes active.</summary>
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Object
            Dim n As Integer = If(Workbook.IsGiven(Count), CInt(Count), 1)
            Dim sheet As Worksheet = Nothing
            For k As Integer = 1 To n
                sheet = New Worksheet(_book, NewName())
                Dim at As Integer
                If Workbook.IsGiven(Before) Then
                    at = _items.IndexOf(CType(Before, Worksheet))
                ElseIf Workbook.IsGiven(After) Then
                    at = _items.IndexOf(CType(After, Worksheet)) + 1
                ElseIf _book.ActiveSheet IsNot Nothing Then
                    at = _items.IndexOf(CType(_book.ActiveSheet, Worksheet))
                Else
                    at = _items.Count
                End If
                If at < 0 Then at = _items.Count
                _items.Insert(at, sheet)
                _book.ActiveSheet = sheet
            Next
            Return sheet
        End Function

        Private Function NewName() As String
            Dim i As Integer = _items.Count + 1
            While _items.Exists(Function(s) String.Equals(s.Name, "Sheet" & i, StringComparison.OrdinalIgnoreCase))
                i += 1
            End While
            Return "Sheet" & i
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend Const MaxRows As Integer = 1048576
        Friend Const MaxCols As Integer = 16384

        Private ReadOnly _book As Workbook
        Private ReadOnly _values As New Dictionary(Of Long, Object)
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
        Friend ReadOnly RowHeights As New Dictionary(Of Integer, Double)
        Private _lastRow As Integer
        Private _lastCol As Integer

        Friend Sub New(ByVal book As Workbook, ByVal name As String)
            _book = book
            Me.Name = name
            Shapes = New Shapes()
        End Sub

        Public Property Name As String
        Public ReadOnly Property Shapes As Shapes

        Friend ReadOnly Property Application As Application
            Get
                Return _book.Application
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxCols)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxCols, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxCols, RangeKind.Rows)
            End Get
        End Property

        ''' <summary>A range by address ("A1", "A1:D5") or by its corner cells (two ranges or two addresses).</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = ToRange(Cell1)
                If Not Workbook.IsGiven(Cell2) Then Return a
                Dim b As Range = ToRange(Cell2)
                Return New Range(Me, Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column), Math.Max(a.LastRow, b.LastRow), Math.Max(a.LastColumn, b.LastColumn))
            End Get
        End Property

        Private Function ToRange(ByVal cell As Object) As Range
            If TypeOf cell Is Range Then Return CType(cell, Range)
            Return Global.Microsoft.Office.Interop.Excel.Range.Parse(Me, CStr(cell))
        End Function

        Public Sub Activate()
            _book.ActiveSheet = Me
            _book.Activate()
        End Sub

        Public Sub [Select](Optional ByVal Replace As Object = Nothing)
            Activate()
        End Sub

        ''' <summary>Pastes the clipboard's text (rows by line, cells by tab) at the selected cell; the pasted block becomes the selection.</summary>
        Public Sub PasteSpecial(Optional ByVal Format As Object = Nothing, Optional ByVal Link As Object = Nothing, Optional ByVal DisplayAsIcon As Object = Nothing,
                                Optional ByVal IconFileName As Object = Nothing, Optional ByVal IconIndex As Object = Nothing, Optional ByVal IconLabel As Object = Nothing,
                                Optional ByVal NoHTMLFormatting As Object = Nothing)
            Dim sel As Range = Application.SelectionRange
            Dim target As Range = If(sel IsNot Nothing AndAlso sel.Worksheet Is Me, sel, New Range(Me, 1, 1, 1, 1))
            Dim text As String = If(Clipboard.ContainsText(), Clipboard.GetText(), "")
            Dim lines As String() = text.Replace(vbCrLf, vbLf).Split(ChrW(10))
            Dim count As Integer = lines.Length
            If count > 0 AndAlso lines(count - 1) = "" Then count -= 1
            Dim width As Integer = 1
            For r As Integer = 0 To count - 1
                Dim fields As String() = lines(r).Split(ControlChars.Tab)
                width = Math.Max(width, fields.Length)
                For c As Integer = 0 To fields.Length - 1
                    SetValue(target.Row + r, target.Column + c, fields(c), False)
                Next
            Next
            Application.SelectionRange = New Range(Me, target.Row, target.Column, target.Row + Math.Max(count, 1) - 1, target.Column + width - 1)
            _book.Changed()
        End Sub

        Friend Function GetValue(ByVal row As Integer, ByVal col As Integer) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(Key(row, col), v)
            Return v
        End Function

        Friend Sub SetValue(ByVal row As Integer, ByVal col As Integer, ByVal value As Object, Optional ByVal notify As Boolean = True)
            Dim k As Long = Key(row, col)
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                _values.Remove(k)
            Else
                _values(k) = value
                _lastRow = Math.Max(_lastRow, row)
                _lastCol = Math.Max(_lastCol, col)
            End If
            If notify Then _book.Changed()
        End Sub

        Friend Sub Changed()
            _book.Changed()
        End Sub

        Friend ReadOnly Property IsEmpty As Boolean
            Get
                Return _values.Count = 0
            End Get
        End Property

        Friend ReadOnly Property LastRowUsed As Integer
            Get
                Return _lastRow
            End Get
        End Property

        Private Shared Function Key(ByVal row As Integer, ByVal col As Integer) As Long
            Return CLng(row) * (MaxCols + 1) + col
        End Function

        Friend Sub AppendCsv(ByVal text As StringBuilder)
            For r As Integer = 1 To _lastRow
                For c As Integer = 1 To _lastCol
                    If c > 1 Then text.Append(","c)
                    text.Append(CsvField(GetValue(r, c)))
                Next
                text.AppendLine()
            Next
        End Sub

        Private Shared Function CsvField(ByVal value As Object) As String
            If value Is Nothing Then Return ""
            Dim s As String
            If TypeOf value Is IFormattable Then
                s = CType(value, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
            Else
                s = value.ToString()
            End If
            If s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
            Return s
        End Function
    End Class

    Friend Enum RangeKind
        Cells
        Rows
        Columns
    End Enum

    ''' <summary>A block of cells of a sheet, from (Row, Column) to (LastRow, LastColumn).</summary>
    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Friend ReadOnly Row1 As Integer, Col1 As Integer, Row2 As Integer, Col2 As Integer
        Private ReadOnly _kind As RangeKind

        Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer, Optional ByVal kind As RangeKind = RangeKind.Cells)
            If row1 < 1 OrElse col1 < 1 OrElse row2 > Worksheet.MaxRows OrElse col2 > Worksheet.MaxCols Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
            _sheet = sheet
            Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = Math.Max(row1, row2) : Me.Col2 = Math.Max(col1, col2)
            _kind = kind
            Font = New Font()
            Interior = New Interior()
            Borders = New Borders()
        End Sub

        ''' <summary>Reads an A1-style address: "B3", "$B$3", "A1:D5", "A:C" or "2:4".</summary>
        Friend Shared Function Parse(ByVal sheet As Worksheet, ByVal address As String) As Range
            Dim parts As String() = address.Replace("$", "").Trim().Split(":"c)
            Dim a As Integer() = ParseCell(parts(0))
            Dim b As Integer() = If(parts.Length > 1, ParseCell(parts(1)), a)
            Dim r1 As Integer = If(a(0) = 0, 1, a(0)), c1 As Integer = If(a(1) = 0, 1, a(1))
            Dim r2 As Integer = If(b(0) = 0, Worksheet.MaxRows, b(0)), c2 As Integer = If(b(1) = 0, Worksheet.MaxCols, b(1))
            Return New Range(sheet, Math.Min(r1, r2), Math.Min(c1, c2), Math.Max(r1, r2), Math.Max(c1, c2))
        End Function

        Private Shared Function ParseCell(ByVal text As String) As Integer()
            Dim col As Integer = 0, row As Integer = 0, i As Integer = 0
            text = text.Trim().ToUpperInvariant()
            While i < text.Length AndAlso Char.IsLetter(text(i))
                col = col * 26 + (AscW(text(i)) - AscW("A"c) + 1)
                i += 1
            End While
            If i < text.Length Then row = Integer.Parse(text.Substring(i), Globalization.CultureInfo.InvariantCulture)
            If row = 0 AndAlso col = 0 Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
            Return {row, col}
        End Function

        Friend Shared Function ColumnName(ByVal col As Integer) As String
            Dim name As String = ""
            While col > 0
                Dim m As Integer = (col - 1) Mod 26
                name = ChrW(AscW("A"c) + m) & name
                col = (col - 1) \ 26
            End While
            Return name
        End Function

        Friend ReadOnly Property Worksheet As Worksheet
            Get
                Return _sheet
            End Get
        End Property

        Friend ReadOnly Property Row As Integer
            Get
                Return Row1
            End Get
        End Property

        Friend ReadOnly Property Column As Integer
            Get
                Return Col1
            End Get
        End Property

        Friend ReadOnly Property LastRow As Integer
            Get
                Return Row2
            End Get
        End Property

        Friend ReadOnly Property LastColumn As Integer
            Get
                Return Col2
            End Get
        End Property

        ''' <summary>Cells, rows or columns, as the range was reached (Rows.Count counts rows).</summary>
        Public ReadOnly Property Count As Integer
            Get
                Select Case _kind
                    Case RangeKind.Rows : Return Row2 - Row1 + 1
                    Case RangeKind.Columns : Return Col2 - Col1 + 1
                    Case Else : Return CInt(Math.Min(Integer.MaxValue, CLng(Row2 - Row1 + 1) * (Col2 - Col1 + 1)))
                End Select
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(_sheet, Row1, Col1, Row2, Col2, RangeKind.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(_sheet, Row1, Col1, Row2, Col2, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(_sheet, 1, Col1, Worksheet.MaxRows, Col2, RangeKind.Columns)
            End Get
        End Property

        ''' <summary>
        ''' With two indexes, the cell at that row and column counted from this range's top-left cell (it may lie outside
        ''' the range). With one, the n-th row of a Rows range, the n-th (or lettered) column of a Columns range, else the
        ''' n-th cell row by row. Setting it sets that cell's value.
        ''' </summary>
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return Target(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                Target(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Private Function Target(ByVal rowIndex As Object, ByVal columnIndex As Object) As Range
            If Workbook.IsGiven(columnIndex) Then
                Dim r As Integer = Row1 + CInt(rowIndex) - 1
                Dim c As Integer = Col1 + ColumnNumber(columnIndex) - 1
                Return New Range(_sheet, r, c, r, c)
            End If
            Select Case _kind
                Case RangeKind.Rows
                    Dim r As Integer = Row1 + CInt(rowIndex) - 1
                    Return New Range(_sheet, r, Col1, r, Col2, RangeKind.Rows)
                Case RangeKind.Columns
                    Dim c As Integer = Col1 + ColumnNumber(rowIndex) - 1
                    Return New Range(_sheet, Row1, c, Row2, c, RangeKind.Columns)
                Case Else
                    Dim n As Long = CLng(rowIndex) - 1
                    Dim width As Integer = Col2 - Col1 + 1
                    Dim r As Integer = Row1 + CInt(n \ width), c As Integer = Col1 + CInt(n Mod width)
                    Return New Range(_sheet, r, c, r, c)
            End Select
        End Function

        Private Shared Function ColumnNumber(ByVal index As Object) As Integer
            If TypeOf index Is String AndAlso Not IsNumeric(index) Then
                Dim col As Integer = 0
                For Each ch As Char In CStr(index).ToUpperInvariant()
                    col = col * 26 + (AscW(ch) - AscW("A"c) + 1)
                Next
                Return col
            End If
            Return CInt(index)
        End Function

        ''' <summary>One cell's value, or a 1-based two-dimensional array for a larger block. Setting it sets every cell (or each from an array).</summary>
        Public Property Value(Optional ByVal RangeValueDataType As Object = Nothing) As Object
            Get
                If Row1 = Row2 AndAlso Col1 = Col2 Then Return _sheet.GetValue(Row1, Col1)
                Dim lastR As Integer = Math.Min(Row2, Math.Max(Row1, _sheet.LastRowUsed))
                Dim values As Array = Array.CreateInstance(GetType(Object), {lastR - Row1 + 1, Math.Min(Col2, Col1 + 255) - Col1 + 1}, {1, 1})
                For r As Integer = Row1 To lastR
                    For c As Integer = Col1 To Math.Min(Col2, Col1 + 255)
                        values.SetValue(_sheet.GetValue(r, c), r - Row1 + 1, c - Col1 + 1)
                    Next
                Next
                Return values
            End Get
            Set(value As Object)
                Dim block As Array = TryCast(value, Array)
                If block IsNot Nothing AndAlso block.Rank = 2 Then
                    Dim lr As Integer = block.GetLowerBound(0), lc As Integer = block.GetLowerBound(1)
                    For r As Integer = 0 To Math.Min(block.GetLength(0), Row2 - Row1 + 1) - 1
                        For c As Integer = 0 To Math.Min(block.GetLength(1), Col2 - Col1 + 1) - 1
                            _sheet.SetValue(Row1 + r, Col1 + c, block.GetValue(lr + r, lc + c), False)
                        Next
                    Next
                    _sheet.Changed()
                ElseIf Row1 = Row2 AndAlso Col1 = Col2 Then
                    _sheet.SetValue(Row1, Col1, value)
                Else
                    For r As Integer = Row1 To Row2
                        For c As Integer = Col1 To Col2
                            _sheet.SetValue(r, c, value, False)
                        Next
                    Next
                    _sheet.Changed()
                End If
            End Set
        End Property

        ''' <summary>The formula is kept as the cell's value (its text, such as "=SUM(A5:A14)").</summary>
        Public Property Formula As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = value
            End Set
        End Property

        Public ReadOnly Property Text As Object
            Get
                Dim v As Object = _sheet.GetValue(Row1, Col1)
                Return If(v Is Nothing, "", v.ToString())
            End Get
        End Property

        ''' <summary>The absolute A1-style address, such as "$A$5" or "$A$5:$C$9".</summary>
        Public ReadOnly Property Address(Optional ByVal RowAbsolute As Object = Nothing, Optional ByVal ColumnAbsolute As Object = Nothing,
                                         Optional ByVal ReferenceStyle As Object = Nothing, Optional ByVal External As Object = Nothing,
                                         Optional ByVal RelativeTo As Object = Nothing) As String
            Get
                Dim first As String = "$" & ColumnName(Col1) & "$" & Row1
                If Row1 = Row2 AndAlso Col1 = Col2 Then Return first
                Return first & ":$" & ColumnName(Col2) & "$" & Row2
            End Get
        End Property

        Public ReadOnly Property AddressLocal(Optional ByVal RowAbsolute As Object = Nothing, Optional ByVal ColumnAbsolute As Object = Nothing,
                                              Optional ByVal ReferenceStyle As Object = Nothing, Optional ByVal External As Object = Nothing,
                                              Optional ByVal RelativeTo As Object = Nothing) As String
            Get
                Return Address
            End Get
        End Property

        Public Property NumberFormat As Object = "General"
        Public Property HorizontalAlignment As Object = XlHAlign.xlHAlignGeneral
        Public Property WrapText As Object = False
        Public ReadOnly Property Font As Font
        Public ReadOnly Property Interior As Interior
        Public ReadOnly Property Borders As Borders

        ''' <summary>The width in points (about 7 per character of ColumnWidth), summed over the range's columns. Read-only.</summary>
        Public ReadOnly Property Width As Object
            Get
                Dim total As Double = 0
                For c As Integer = Col1 To Math.Min(Col2, Col1 + 16383)
                    Dim w As Double
                    If Not _sheet.ColumnWidths.TryGetValue(c, w) Then w = 8.43
                    total += w * 7.0 + 5.0
                Next
                Return total
            End Get
        End Property

        ''' <summary>Width, in characters, of the first column of the range (8.43 unless set or fitted).</summary>
        Public Property ColumnWidth As Object
            Get
                Dim w As Double
                If _sheet.ColumnWidths.TryGetValue(Col1, w) Then Return w
                Return 8.43
            End Get
            Set(value As Object)
                For c As Integer = Col1 To Col2
                    _sheet.ColumnWidths(c) = CDbl(value)
                Next
            End Set
        End Property

        Public Property RowHeight As Object
            Get
                Dim h As Double
                If _sheet.RowHeights.TryGetValue(Row1, h) Then Return h
                Return 15.0
            End Get
            Set(value As Object)
                For r As Integer = Row1 To Math.Min(Row2, Row1 + 65535)
                    _sheet.RowHeights(r) = CDbl(value)
                Next
            End Set
        End Property

        ''' <summary>Fits each column of the range to its longest text.</summary>
        Public Function AutoFit() As Object
            Dim lastR As Integer = Math.Min(Row2, _sheet.LastRowUsed)
            For c As Integer = Col1 To Math.Min(Col2, Col1 + 1023)
                Dim widest As Integer = 0
                For r As Integer = Row1 To lastR
                    Dim v As Object = _sheet.GetValue(r, c)
                    If v IsNot Nothing Then widest = Math.Max(widest, v.ToString().Length)
                Next
                If widest > 0 Then _sheet.ColumnWidths(c) = widest + 1.0
            Next
            Return True
        End Function

        Public Function [Select]() As Object
            _sheet.Activate()
            _sheet.Application.SelectionRange = Me
            Return True
        End Function

        Public Function Activate() As Object
            Return [Select]()
        End Function

        Public Sub Merge(Optional ByVal Across As Object = Nothing)
        End Sub

        Public Function BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As XlBorderWeight = XlBorderWeight.xlThin,
                                     Optional ByVal ColorIndex As XlColorIndex = XlColorIndex.xlColorIndexAutomatic, Optional ByVal Color As Object = Nothing) As Object
            For Each edge As XlBordersIndex In {XlBordersIndex.xlEdgeLeft, XlBordersIndex.xlEdgeTop, XlBordersIndex.xlEdgeBottom, XlBordersIndex.xlEdgeRight}
                Dim b As Border = Borders(edge)
                b.LineStyle = If(Workbook.IsGiven(LineStyle), LineStyle, XlLineStyle.xlContinuous)
                b.Weight = Weight
                b.ColorIndex = ColorIndex
                If Workbook.IsGiven(Color) Then b.Color = Color
            Next
            Return True
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object = False
        Public Property Size As Object = 11
        Public Property Color As Object
    End Class

    Public Class Interior
        Public Property Color As Object
    End Class

    ''' <summary>The borders of a range: all of them at once (Color, LineStyle, Weight), or one edge by index.</summary>
    Public Class Borders
        Private ReadOnly _edges As New Dictionary(Of XlBordersIndex, Border)

        Default Public ReadOnly Property Item(ByVal Index As XlBordersIndex) As Border
            Get
                Dim b As Border = Nothing
                If Not _edges.TryGetValue(Index, b) Then
                    b = New Border()
                    _edges(Index) = b
                End If
                Return b
            End Get
        End Property

        Public Property Color As Object
        Public Property ColorIndex As Object
        Public Property LineStyle As Object
        Public Property Weight As Object
        Public Property TintAndShade As Object
    End Class

    Public Class Border
        Public Property Color As Object
        Public Property ColorIndex As Object
        Public Property LineStyle As Object
        Public Property Weight As Object
        Public Property TintAndShade As Object
    End Class

    Public Class Shapes
        Private ReadOnly _items As New List(Of Shape)

        ''' <summary>Places a picture from a file on the sheet (kept as its file name and position).</summary>
        Public Function AddPicture(ByVal Filename As String, ByVal LinkToFile As Microsoft.Office.Core.MsoTriState, ByVal SaveWithDocument As Microsoft.Office.Core.MsoTriState,
                                   ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single) As Shape
            Dim s As New Shape() With {.Name = Path.GetFileName(Filename), .Left = Left, .Top = Top, .Width = Width, .Height = Height}
            _items.Add(s)
            Return s
        End Function

    End Class

    ''' <summary>A picture placed on a sheet (its file name and position).</summary>
    Public Class Shape
        Friend Property Name As String
        Friend Property Left As Single
        Friend Property Top As Single
        Friend Property Width As Single
        Friend Property Height As Single
    End Class

End Namespace
