' Stand-in for the grid control library (TenTec.Windows.iGridLib): the grid's data model. Columns (iGCol), rows
' (iGRow) and cells (iGCell) with their values, styles, tree levels and group rows, and the collections the add-in
' walks. A small working replacement written from the add-in's calls; only the members the add-in uses.
Namespace TenTec.Windows.iGridLib

    ''' <summary>The data kept for one cell (a row's cell in a column, or the row text cell).</summary>
    Friend Class CellData
        Public Value As Object
        Public AuxValue As Object
        Public ImageIndex As Integer = -1
        Public Style As iGCellStyle
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public TextAlign As iGContentAlignment = iGContentAlignment.NotSet
        Public TextFormatFlags As iGStringFormatFlags
        Public ImageList As ImageList
        Public ImageAlign As iGContentAlignment = iGContentAlignment.NotSet
        Public SpanRows As Integer = 1
        Public SpanCols As Integer = 1
    End Class

    Public Class iGCol
        Private ReadOnly _grid As iGrid
        Private _width As Integer = 80
        Private _visible As Boolean = True
        Private _text As Object

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
            CellStyle = New iGCellStyle()
            ColHdrStyle = New iGColHdrStyle()
            If grid.DefaultCol.CellStyle IsNot Nothing Then CellStyle.CopyFrom(grid.DefaultCol.CellStyle)
            If grid.DefaultCol.ColHdrStyle IsNot Nothing Then ColHdrStyle.CopyFrom(grid.DefaultCol.ColHdrStyle)
            _width = grid.DefaultCol.Width
        End Sub

        Public ReadOnly Property Grid As iGrid
            Get
                Return _grid
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return _grid.Cols.IndexOf(Me)
            End Get
        End Property

        ''' <summary>Display position; columns show in Order.</summary>
        Friend Property Order As Integer

        Public Property Key As String

        Public Property Text As Object
            Get
                Return _text
            End Get
            Set(value As Object)
                _text = value
                _grid.Changed(True)
            End Set
        End Property

        Public Property Tag As Object

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = Math.Max(MinWidth, If(MaxWidth > 0, Math.Min(MaxWidth, value), value))
                _grid.Changed(True)
            End Set
        End Property

        Public Property MinWidth As Integer
        Public Property MaxWidth As Integer
        Public Property AllowSizing As Boolean = True

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _grid.Changed(True)
            End Set
        End Property

        Public Property CellStyle As iGCellStyle
        Public Property ColHdrStyle As iGColHdrStyle

        ''' <summary>The cells of this column, one per row.</summary>
        Public ReadOnly Property Cells As IEnumerable(Of iGCell)
            Get
                Dim list As New List(Of iGCell)
                For Each r As iGRow In _grid.Rows
                    list.Add(New iGCell(r, Me))
                Next
                Return list
            End Get
        End Property

        ''' <summary>Fits the width to the header text and the longest cell text.</summary>
        Public Sub AutoWidth()
            _grid.FitColumn(Me, _grid.AutoWidthColMode)
        End Sub
    End Class

    Public Class iGRow
        Private ReadOnly _grid As iGrid
        Friend ReadOnly CellValues As New Dictionary(Of iGCol, CellData)
        Friend ReadOnly RowText As New CellData()
        Private _expanded As Boolean = True
        Private _visible As Boolean = True
        Private _height As Integer

        Friend Sub New(ByVal grid As iGrid, ByVal type As iGRowType)
            _grid = grid
            Me.Type = type
            Dim pattern As iGRowPattern = If(type = iGRowType.Normal, grid.DefaultRow, grid.DefaultAutoGroupRow)
            _height = pattern.Height
            _visible = True
            VisibleParentExpanded = True
        End Sub

        Public ReadOnly Property Grid As iGrid
            Get
                Return _grid
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return _grid.Rows.IndexOf(Me)
            End Get
        End Property

        Public Property Type As iGRowType
        Public Property Key As String
        Public Property Tag As Object

        ''' <summary>The tree or group level (0 is the top).</summary>
        Public Property Level As Integer

        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value
                _grid.Changed(False)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _grid.Changed(False)
            End Set
        End Property

        ''' <summary>False when a row above it, of a lower level, is collapsed: the row is then not shown.</summary>
        Public Property VisibleParentExpanded As Boolean

        Public Property TreeButton As iGTreeButtonState

        ''' <summary>Collapsing a row hides the rows below it of a higher level; expanding shows them again.</summary>
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                _grid.Rows.UpdateChildVisibility(Index)
                _grid.Changed(False)
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return _grid.IsRowSelected(Me)
            End Get
            Set(value As Boolean)
                _grid.SelectRow(Me, value)
            End Set
        End Property

        Public Property CellStyle As iGCellStyle

        ''' <summary>The pattern the row was made from (its height and style).</summary>
        Public Property Pattern As iGRowPattern
            Get
                Return New iGRowPattern() With {.Height = _height, .NormalCellHeight = _height, .CellStyle = CellStyle}
            End Get
            Set(value As iGRowPattern)
                If value Is Nothing Then Return
                _height = value.Height
                CellStyle = value.CellStyle
                _grid.Changed(False)
            End Set
        End Property

        Public ReadOnly Property Cells As iGRowCellCollection
            Get
                Return New iGRowCellCollection(Me)
            End Get
        End Property

        ''' <summary>The row's own text, shown across the row for group rows.</summary>
        Public ReadOnly Property RowTextCell As iGCell
            Get
                Return New iGCell(Me, Nothing)
            End Get
        End Property

        ''' <summary>Sets the height to fit the tallest text of the row's cells.</summary>
        Public Sub AutoHeight()
            _grid.FitRow(Me)
        End Sub

        Friend Function Data(ByVal col As iGCol, ByVal create As Boolean) As CellData
            If col Is Nothing Then Return RowText
            Dim d As CellData = Nothing
            If Not CellValues.TryGetValue(col, d) AndAlso create Then
                d = New CellData()
                CellValues(col) = d
            End If
            Return d
        End Function
    End Class

    ''' <summary>A cell: a row's cell in a column, or (column Nothing, index -1) the row text cell.</summary>
    Public Class iGCell
        Private ReadOnly _row As iGRow
        Private ReadOnly _col As iGCol

        Friend Sub New(ByVal row As iGRow, ByVal col As iGCol)
            _row = row
            _col = col
        End Sub

        Public ReadOnly Property Row As iGRow
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Col As iGCol
            Get
                Return _col
            End Get
        End Property

        Public ReadOnly Property RowIndex As Integer
            Get
                Return _row.Index
            End Get
        End Property

        Public ReadOnly Property ColIndex As Integer
            Get
                Return If(_col Is Nothing, -1, _col.Index)
            End Get
        End Property

        Private ReadOnly Property Grid As iGrid
            Get
                Return _row.Grid
            End Get
        End Property

        Public Property Value As Object
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, Nothing, d.Value)
            End Get
            Set(value As Object)
                If TypeOf value Is DBNull Then value = Nothing
                _row.Data(_col, True).Value = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property AuxValue As Object
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, Nothing, d.AuxValue)
            End Get
            Set(value As Object)
                _row.Data(_col, True).AuxValue = value
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, -1, d.ImageIndex)
            End Get
            Set(value As Integer)
                _row.Data(_col, True).ImageIndex = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property Style As iGCellStyle
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, Nothing, d.Style)
            End Get
            Set(value As iGCellStyle)
                _row.Data(_col, True).Style = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, Color.Empty, d.BackColor)
            End Get
            Set(value As Color)
                _row.Data(_col, True).BackColor = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, Color.Empty, d.ForeColor)
            End Get
            Set(value As Color)
                _row.Data(_col, True).ForeColor = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property Font As Font
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, Nothing, d.Font)
            End Get
            Set(value As Font)
                _row.Data(_col, True).Font = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property TextAlign As iGContentAlignment
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, iGContentAlignment.NotSet, d.TextAlign)
            End Get
            Set(value As iGContentAlignment)
                _row.Data(_col, True).TextAlign = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property TextFormatFlags As iGStringFormatFlags
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, iGStringFormatFlags.None, d.TextFormatFlags)
            End Get
            Set(value As iGStringFormatFlags)
                _row.Data(_col, True).TextFormatFlags = value
                Grid.ValuesChanged()
            End Set
        End Property

        ''' <summary>The image list the cell's ImageIndex refers to (else the grid's).</summary>
        Public Property ImageList As ImageList
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, Nothing, d.ImageList)
            End Get
            Set(value As ImageList)
                _row.Data(_col, True).ImageList = value
                Grid.ValuesChanged()
            End Set
        End Property

        Public Property ImageAlign As iGContentAlignment
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, iGContentAlignment.NotSet, d.ImageAlign)
            End Get
            Set(value As iGContentAlignment)
                _row.Data(_col, True).ImageAlign = value
                Grid.ValuesChanged()
            End Set
        End Property

        ''' <summary>How many rows the cell covers (kept; the grid draws each cell on its own).</summary>
        Public Property SpanRows As Integer
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, 1, d.SpanRows)
            End Get
            Set(value As Integer)
                _row.Data(_col, True).SpanRows = value
            End Set
        End Property

        Public Property SpanCols As Integer
            Get
                Dim d As CellData = _row.Data(_col, False)
                Return If(d Is Nothing, 1, d.SpanCols)
            End Get
            Set(value As Integer)
                _row.Data(_col, True).SpanCols = value
            End Set
        End Property

        ''' <summary>The back colour the cell is drawn with: its own, else its style's, the row's, the column's, the grid's.</summary>
        Public ReadOnly Property EffectiveBackColor As Color
            Get
                Return Grid.ResolveBackColor(Me)
            End Get
        End Property

        Public ReadOnly Property EffectiveForeColor As Color
            Get
                Return Grid.ResolveForeColor(Me)
            End Get
        End Property

        ''' <summary>The cell's rectangle in grid coordinates (empty when it is not on screen).</summary>
        Public ReadOnly Property Bounds As Rectangle
            Get
                Return Grid.CellBounds(Me)
            End Get
        End Property

        ''' <summary>The cell's text area: its bounds less the column style's content indent.</summary>
        Public ReadOnly Property TextBounds As Rectangle
            Get
                Dim b As Rectangle = Bounds
                If _col IsNot Nothing Then
                    Dim i As iGIndent = _col.CellStyle.ContentIndent
                    b = New Rectangle(b.X + i.Left, b.Y + i.Top, b.Width - i.Left - i.Right, b.Height - i.Top - i.Bottom)
                End If
                Return b
            End Get
        End Property

        Public Sub EnsureVisible()
            Grid.EnsureVisible(Me)
        End Sub

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other As iGCell = TryCast(obj, iGCell)
            Return other IsNot Nothing AndAlso other._row Is _row AndAlso other._col Is _col
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return _row.GetHashCode() Xor If(_col Is Nothing, 0, _col.GetHashCode())
        End Function
    End Class

    ''' <summary>The columns of a grid.</summary>
    Public Class iGColCollection
        Implements IEnumerable(Of iGCol)

        Private ReadOnly _grid As iGrid
        Private ReadOnly _items As New List(Of iGCol)

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        ''' <summary>Setting Count adds or removes columns at the end.</summary>
        Public Property Count As Integer
            Get
                Return _items.Count
            End Get
            Set(value As Integer)
                While _items.Count < value
                    Add()
                End While
                If _items.Count > value Then RemoveRange(value, _items.Count - value)
            End Set
        End Property

        ''' <summary>A column by index or by key.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As iGCol
            Get
                If TypeOf index Is String Then
                    Dim found As iGCol = _items.Find(Function(c) String.Equals(c.Key, CStr(index), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New ArgumentException("There is no column with the key """ & CStr(index) & """.")
                    Return found
                End If
                Return _items(CInt(index))
            End Get
        End Property

        Friend Function KeyExists(ByVal key As String) As Boolean
            Return _items.Exists(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function Add() As iGCol
            Return Add(Nothing, Nothing)
        End Function

        Public Function Add(ByVal key As String, ByVal text As Object) As iGCol
            Dim col As New iGCol(_grid)
            col.Key = key
            col.Order = _items.Count
            _items.Add(col)
            col.Text = text
            _grid.Changed(True)
            _grid.RaiseColsAdded(_items.Count - 1, 1)
            Return col
        End Function

        Private Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
            For Each col As iGCol In _items.GetRange(index, count)
                For Each r As iGRow In _grid.Rows
                    r.CellValues.Remove(col)
                Next
            Next
            _items.RemoveRange(index, count)
            Renumber()
            _grid.Changed(True)
            _grid.RaiseColsRemoved(index, count)
        End Sub

        Public Sub Clear()
            If _items.Count > 0 Then RemoveRange(0, _items.Count)
        End Sub

        ''' <summary>The column shown at that display position.</summary>
        Public Function FromOrder(ByVal order As Integer) As iGCol
            Return _items.Find(Function(c) c.Order = order)
        End Function

        ''' <summary>Fits every column's width (see iGCol.AutoWidth).</summary>
        Public Sub AutoWidth()
            For Each c As iGCol In _items
                c.AutoWidth()
            Next
        End Sub

        Friend Function IndexOf(ByVal col As iGCol) As Integer
            Return _items.IndexOf(col)
        End Function

        Private Sub Renumber()
            Dim sorted As New List(Of iGCol)(_items)
            sorted.Sort(Function(a, b) a.Order.CompareTo(b.Order))
            For i As Integer = 0 To sorted.Count - 1
                sorted(i).Order = i
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of iGCol) Implements IEnumerable(Of iGCol).GetEnumerator
            Return New List(Of iGCol)(_items).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>The rows of a grid, normal and group rows, in display order.</summary>
    Public Class iGRowCollection
        Implements IEnumerable(Of iGRow)

        Private ReadOnly _grid As iGrid
        Friend ReadOnly Items As New List(Of iGRow)

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return Items.Count
            End Get
            Set(value As Integer)
                While Items.Count < value
                    Add()
                End While
                While Items.Count > value
                    RemoveAt(Items.Count - 1)
                End While
            End Set
        End Property

        ''' <summary>A row by index or by key.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As iGRow
            Get
                If TypeOf index Is String Then
                    Dim found As iGRow = Items.Find(Function(r) String.Equals(r.Key, CStr(index), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New ArgumentException("There is no row with the key """ & CStr(index) & """.")
                    Return found
                End If
                Return Items(CInt(index))
            End Get
        End Property

        Public Function Add() As iGRow
            Return Insert(Items.Count)
        End Function

        Public Function Insert(ByVal index As Integer) As iGRow
            Dim r As New iGRow(_grid, iGRowType.Normal)
            Items.Insert(index, r)
            _grid.Changed(False)
            Return r
        End Function

        Friend Sub InsertRow(ByVal index As Integer, ByVal row As iGRow)
            Items.Insert(index, row)
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            _grid.ForgetRow(Items(index))
            Items.RemoveAt(index)
            _grid.Changed(False)
        End Sub

        Public Sub Clear()
            Items.Clear()
            _grid.ForgetRow(Nothing)
            _grid.Changed(False)
        End Sub

        Friend Function IndexOf(ByVal row As iGRow) As Integer
            Return Items.IndexOf(row)
        End Function

        ''' <summary>Sets VisibleParentExpanded of the rows below the row at index that are of a higher level.</summary>
        Friend Sub UpdateChildVisibility(ByVal index As Integer)
            If index < 0 Then Return
            Dim parent As iGRow = Items(index)
            ' Expanded flags of the open ancestors, by level, for the rows below.
            Dim shown As New Dictionary(Of Integer, Boolean)
            shown(parent.Level) = parent.VisibleParentExpanded AndAlso parent.Expanded
            For i As Integer = index + 1 To Items.Count - 1
                Dim r As iGRow = Items(i)
                If r.Level <= parent.Level Then Exit For
                Dim above As Boolean = True
                For Each kv As KeyValuePair(Of Integer, Boolean) In shown
                    If kv.Key < r.Level AndAlso Not kv.Value Then above = False
                Next
                r.VisibleParentExpanded = above
                shown(r.Level) = above AndAlso r.Expanded
                ' Deeper levels left behind no longer apply.
                For Each k As Integer In New List(Of Integer)(shown.Keys)
                    If k > r.Level Then shown.Remove(k)
                Next
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of iGRow) Implements IEnumerable(Of iGRow).GetEnumerator
            Return New List(Of iGRow)(Items).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>The cells of one row: by column index (-1 is the row text cell) or column key.</summary>
    Public Class iGRowCellCollection
        Implements IEnumerable(Of iGCell)

        Private ReadOnly _row As iGRow

        Friend Sub New(ByVal row As iGRow)
            _row = row
        End Sub

        Default Public ReadOnly Property Item(ByVal col As Object) As iGCell
            Get
                If TypeOf col Is iGCol Then Return New iGCell(_row, CType(col, iGCol))
                If Not TypeOf col Is String AndAlso CInt(col) = -1 Then Return New iGCell(_row, Nothing)
                Return New iGCell(_row, _row.Grid.Cols(col))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of iGCell) Implements IEnumerable(Of iGCell).GetEnumerator
            Dim list As New List(Of iGCell)
            For Each c As iGCol In _row.Grid.Cols
                list.Add(New iGCell(_row, c))
            Next
            Return list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A read-only list (the selected rows or cells, the merged cells).</summary>
    Public Class iGReadOnlyList(Of T)
        Implements IEnumerable(Of T)

        Private ReadOnly _items As List(Of T)

        Friend Sub New(ByVal items As List(Of T))
            _items = items
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return _items(index)
            End Get
        End Property

        Public Function Contains(ByVal value As T) As Boolean
            Return _items.Contains(value)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>The columns a grid sorts or groups by, in order.</summary>
    Public Class iGSortObject
        Implements IEnumerable(Of iGSortItem)

        Private ReadOnly _grid As iGrid
        Private ReadOnly _items As New List(Of iGSortItem)

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        ''' <summary>Adds a column, by index or key, ascending.</summary>
        Public Function Add(ByVal col As Object) As iGSortItem
            Dim c As iGCol = _grid.Cols(col)
            Dim item As New iGSortItem(c.Index)
            _items.Add(item)
            Return item
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As iGSortItem
            Get
                Return _items(index)
            End Get
        End Property

        Public Sub Clear()
            _items.Clear()
        End Sub

        ''' <summary>Whether a column (by index or key) is in the list.</summary>
        Public Function Contains(ByVal col As Object) As Boolean
            Dim index As Integer = _grid.Cols(col).Index
            Return _items.Exists(Function(i) i.ColIndex = index)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of iGSortItem) Implements IEnumerable(Of iGSortItem).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class iGSortItem
        Friend Sub New(ByVal colIndex As Integer)
            Me.ColIndex = colIndex
            SortOrder = iGSortOrder.Ascending
        End Sub

        Public Property ColIndex As Integer
        Friend Property SortOrder As iGSortOrder
    End Class

End Namespace
