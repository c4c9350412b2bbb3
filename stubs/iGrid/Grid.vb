' Stand-in for the grid control library (TenTec.Windows.iGridLib.iGrid): a small working replacement, a Windows Forms
' grid control that holds columns, rows and cell values (Model.vb), draws them through a DataGridView in virtual mode
' that it hosts, applies the styles it is given, groups and sorts rows, shows tree levels with expand buttons, and
' raises the events the add-in handles (CellClick, CellMouseDown, RequestEdit, Before/AfterCommitEdit, ColsAdded,
' ColsRemoved, ColHdrMouseDown, ColDividerDoubleClick, the custom-draw events, AfterContentsGrouped). Written from the
' add-in's calls; only the members the add-in uses.
Imports System.ComponentModel
Imports System.Data

Namespace TenTec.Windows.iGridLib

    <DefaultEvent("CellClick")>
    Public Class iGrid
        Inherits Control
        Implements ISupportInitialize

        Private Const TreeIndent As Integer = 16

        Private ReadOnly _view As GridView
        Private ReadOnly _cols As iGColCollection
        Private ReadOnly _rows As iGRowCollection
        Private ReadOnly _defaultCol As New iGColPattern()
        Private _shown As New List(Of iGRow)
        Private _updating As Integer
        Private _syncPending As Boolean
        Private _colsChanged As Boolean = True
        Private _syncing As Boolean
        Private _curRow As iGRow
        Private _curCol As iGCol
        Private ReadOnly _selectedRows As New List(Of iGRow)

        Public Sub New()
            DefaultRow = New iGRowPattern()
            DefaultAutoGroupRow = New iGRowPattern()
            _cols = New iGColCollection(Me)
            _rows = New iGRowCollection(Me)
            Header = New iGHeader(Me)
            RowHeader = New iGRowHeader(Me)
            GroupBox = New iGGroupBox()
            GroupObject = New iGSortObject(Me)
            SortObject = New iGSortObject(Me)
            SearchAsType = New iGSearchAsType()
            LayoutObject = New iGLayout(Me)
            GridLines = New iGGridLines(Me)
            TreeLines = New iGTreeLines()
            HScrollBar = New iGScrollBar()
            ScrollBarSettings = New iGScrollBarSettings()
            _view = New GridView(Me) With {.Dock = DockStyle.Fill}
            Controls.Add(_view)
            Size = New Size(240, 150)
        End Sub

#Region "Parts and settings"
        Public ReadOnly Property Cols As iGColCollection
            Get
                Return _cols
            End Get
        End Property

        Public ReadOnly Property Rows As iGRowCollection
            Get
                Return _rows
            End Get
        End Property

        ''' <summary>All cells; Cells(row, col) is the cell at a row index and a column index or key (-1 is the row text cell).</summary>
        Public ReadOnly Property Cells As iGCellCollection
            Get
                Return New iGCellCollection(Me)
            End Get
        End Property

        Public ReadOnly Property Header As iGHeader
        Public ReadOnly Property RowHeader As iGRowHeader
        Public ReadOnly Property GroupBox As iGGroupBox
        Public ReadOnly Property GroupObject As iGSortObject
        Public ReadOnly Property SortObject As iGSortObject
        Public ReadOnly Property SearchAsType As iGSearchAsType
        Public ReadOnly Property LayoutObject As iGLayout
        Public ReadOnly Property GridLines As iGGridLines
        Public ReadOnly Property TreeLines As iGTreeLines
        Public ReadOnly Property HScrollBar As iGScrollBar
        Public ReadOnly Property ScrollBarSettings As iGScrollBarSettings
        Public ReadOnly Property DefaultRow As iGRowPattern
        Public ReadOnly Property DefaultAutoGroupRow As iGRowPattern

        Public ReadOnly Property DefaultCol As iGColPattern
            Get
                Return _defaultCol
            End Get
        End Property

        Private _readOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                Changed(True)
            End Set
        End Property

        Private _rowMode As Boolean
        ''' <summary>True selects whole rows; False selects cells.</summary>
        Public Property RowMode As Boolean
            Get
                Return _rowMode
            End Get
            Set(value As Boolean)
                _rowMode = value
                Changed(True)
            End Set
        End Property

        Private _selectionMode As iGSelectionMode = iGSelectionMode.One
        Public Property SelectionMode As iGSelectionMode
            Get
                Return _selectionMode
            End Get
            Set(value As iGSelectionMode)
                _selectionMode = value
                Changed(True)
            End Set
        End Property

        Private _treeCol As iGCol
        ''' <summary>The column that shows the tree levels and expand buttons (Nothing: no tree).</summary>
        Public Property TreeCol As iGCol
            Get
                Return _treeCol
            End Get
            Set(value As iGCol)
                _treeCol = value
                Changed(False)
            End Set
        End Property

        Private _rowTextVisible As Boolean
        Public Property RowTextVisible As Boolean
            Get
                Return _rowTextVisible
            End Get
            Set(value As Boolean)
                _rowTextVisible = value
                Changed(False)
            End Set
        End Property

        ''' <summary>The row text column: its cells are the rows' row text cells.</summary>
        Public ReadOnly Property RowTextCol As iGRowTextCol
            Get
                Return New iGRowTextCol(Me)
            End Get
        End Property

        Public Property AutoWidthColMode As iGAutoWidthColMode = iGAutoWidthColMode.HeaderAndCells
        Public Property AutoResizeCols As Boolean
        Public Property CellCtrlBackColor As Color = Color.Empty
        Public Property BackColorEvenRows As Color = Color.Empty
        Public Property SelCellsBackColor As Color = SystemColors.Highlight
        Public Property SelCellsBackColorNoFocus As Color = SystemColors.InactiveCaption
        Public Property SelRowsBackColor As Color = SystemColors.Highlight
        Public Property CurCellBackColor As Color = Color.Empty
        Public Property CurCellForeColor As Color = Color.Empty
        Public Property ImageList As ImageList
        Public Property BorderStyle As iGBorderStyle = iGBorderStyle.Standard
        Public Property BorderColor As Color = SystemColors.ControlDark
        Public Property Appearance As iGControlPaintAppearance
        Public Property FocusRect As Boolean = True
        Public Property FocusRectColor1 As Color = Color.Black
        Public Property MouseDownLocked As Boolean
        Public Property DrawAsFocused As Boolean
        Public Property CreateRowCellStyleDynamically As Boolean
        Public Property CalculateTotals As Boolean
        Public Property RowSelectionInCellMode As iGRowSelectionInCellModeTypes
        Public Property RowModeHasCurCell As Boolean
        Public Property EnsureVisibleAutoVScroll As Boolean = True
        Public Property ProcessTab As Boolean
        Public Property ProcessEnter As Boolean

        ''' <summary>True while the grid or the editor in it has the focus.</summary>
        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus OrElse DrawAsFocused
            End Get
        End Property

        ''' <summary>The area the cells are drawn in, in grid coordinates (below the header, right of the row header).</summary>
        Public ReadOnly Property CellsAreaBounds As Rectangle
            Get
                Dim top As Integer = If(_view.ColumnHeadersVisible, _view.ColumnHeadersHeight, 0)
                Dim left As Integer = If(_view.RowHeadersVisible, _view.RowHeadersWidth, 0)
                Return New Rectangle(left, top, Math.Max(0, _view.ClientSize.Width - left), Math.Max(0, _view.ClientSize.Height - top))
            End Get
        End Property
#End Region

#Region "Events"
        Public Event CellClick As iGCellClickEventHandler
        Public Event CellMouseDown As iGCellMouseDownEventHandler
        Public Event RequestEdit As iGRequestEditEventHandler
        Public Event BeforeCommitEdit As iGBeforeCommitEditEventHandler
        Public Event AfterCommitEdit As iGAfterCommitEditEventHandler
        Public Event QuitCustomEdit As EventHandler
        Public Event ColsAdded As iGColSetChangeEventHandler
        Public Event ColsRemoved As iGColSetChangeEventHandler
        Public Event ColHdrMouseDown As iGColHdrMouseDownEventHandler
        Public Event ColDividerDoubleClick As iGColDividerDoubleClickEventHandler
        Public Event CustomDrawCellForeground As iGCustomDrawCellEventHandler
        Public Event CustomDrawCellGetWidth As iGCustomDrawCellGetWidthEventHandler
        Public Event CustomDrawCellGetHeight As iGCustomDrawCellGetHeightEventHandler
        Public Event AfterContentsGrouped As EventHandler

        Friend Sub RaiseColsAdded(ByVal start As Integer, ByVal count As Integer)
            RaiseEvent ColsAdded(Me, New iGColSetChangeEventArgs(start, count))
        End Sub

        Friend Sub RaiseColsRemoved(ByVal start As Integer, ByVal count As Integer)
            RaiseEvent ColsRemoved(Me, New iGColSetChangeEventArgs(start, count))
        End Sub
#End Region

#Region "Updating the view"
        ''' <summary>The forms designer brackets the grid's setup: the view catches up at EndInit.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            If _updating > 0 Then _updating -= 1
            If _updating = 0 Then SyncView()
        End Sub

        ''' <summary>Called by the model when something shown changed; the view catches up once the caller is done.</summary>
        Friend Sub Changed(ByVal columns As Boolean)
            If columns Then _colsChanged = True
            If _syncing OrElse _updating > 0 Then Return
            If IsHandleCreated Then
                If Not _syncPending Then
                    _syncPending = True
                    BeginInvoke(New MethodInvoker(AddressOf SyncView))
                End If
            Else
                _syncPending = True
            End If
        End Sub

        ''' <summary>Called when only values or looks changed: the rows shown stay, the view is redrawn.</summary>
        Friend Sub ValuesChanged()
            If _syncPending OrElse _syncing OrElse _updating > 0 Then Return
            _view.Invalidate()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            _view.Focus()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            SyncView()
        End Sub

        Private Sub EnsureSynced()
            If _syncPending AndAlso Not _syncing AndAlso _updating = 0 Then SyncView()
        End Sub

        ''' <summary>Brings the hosted view in line with the model: columns, the rows shown, heights, selection.</summary>
        Friend Sub SyncView()
            _syncPending = False
            If _updating > 0 OrElse _syncing Then Return
            _syncing = True
            Try
                Dim keepRow As iGRow = _curRow, keepCol As iGCol = _curCol
                Dim keepSelection As New List(Of iGRow)(SelectedRowsNow())
                _view.ReadOnly = _readOnly
                _view.MultiSelect = _selectionMode = iGSelectionMode.MultiExtended OrElse _selectionMode = iGSelectionMode.MultiSimple
                _view.SelectionMode = If(_rowMode, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
                _view.ColumnHeadersVisible = Header.Visible
                If Header.Height > 4 Then _view.ColumnHeadersHeight = Header.Height
                _view.RowHeadersVisible = RowHeader.Visible
                _view.CellBorderStyle = If(GridLines.Mode = iGGridLinesMode.None, DataGridViewCellBorderStyle.None,
                                        If(GridLines.Mode = iGGridLinesMode.Vertical, DataGridViewCellBorderStyle.SingleVertical,
                                        If(GridLines.Mode = iGGridLinesMode.Horizontal, DataGridViewCellBorderStyle.SingleHorizontal, DataGridViewCellBorderStyle.Single)))
                _view.GridColor = GridLines.Color
                If Header.BackColor <> Color.Empty Then
                    _view.EnableHeadersVisualStyles = False
                    _view.ColumnHeadersDefaultCellStyle.BackColor = Header.BackColor
                End If
                If Header.Font IsNot Nothing Then _view.ColumnHeadersDefaultCellStyle.Font = Header.Font
                If RowHeader.BackColor <> Color.Empty Then _view.RowHeadersDefaultCellStyle.BackColor = RowHeader.BackColor
                If _colsChanged Then SyncColumns()
                _shown = New List(Of iGRow)
                For Each r As iGRow In _rows.Items
                    If r.Visible AndAlso r.VisibleParentExpanded Then _shown.Add(r)
                Next
                If DefaultRow.Height >= 2 Then _view.RowTemplate.Height = DefaultRow.Height
                _view.RowCount = If(_view.ColumnCount = 0, 0, _shown.Count)
                For i As Integer = 0 To _view.RowCount - 1
                    Dim h As Integer = _shown(i).Height
                    If h >= 2 AndAlso _view.Rows.SharedRow(i).Height <> h Then _view.Rows(i).Height = h
                Next
                _view.ClearSelection()
                _curRow = If(keepRow IsNot Nothing AndAlso _rows.IndexOf(keepRow) >= 0, keepRow, Nothing)
                _curCol = If(keepCol IsNot Nothing AndAlso _cols.IndexOf(keepCol) >= 0, keepCol, Nothing)
                ShowCurrent()
                For Each r As iGRow In keepSelection
                    Dim i As Integer = _shown.IndexOf(r)
                    If i >= 0 Then _view.Rows(i).Selected = True
                Next
                _view.Invalidate()
            Finally
                _syncing = False
            End Try
        End Sub

        Private Sub SyncColumns()
            _colsChanged = False
            _view.Columns.Clear()
            Dim ordered As New List(Of iGCol)(_cols)
            For Each c As iGCol In ordered
                Dim vc As DataGridViewColumn
                If c.CellStyle.Type = iGCellType.Check Then
                    vc = New DataGridViewCheckBoxColumn()
                Else
                    vc = New DataGridViewTextBoxColumn()
                End If
                vc.SortMode = DataGridViewColumnSortMode.Programmatic
                vc.HeaderText = Convert.ToString(c.Text)
                vc.Name = If(c.Key, "")
                vc.Width = Math.Max(2, c.Width)
                vc.MinimumWidth = Math.Max(2, c.MinWidth)
                vc.Visible = c.Visible
                vc.Resizable = If(c.AllowSizing, DataGridViewTriState.True, DataGridViewTriState.False)
                If c.ColHdrStyle.BackColor <> Color.Empty Then
                    _view.EnableHeadersVisualStyles = False
                    vc.HeaderCell.Style.BackColor = c.ColHdrStyle.BackColor
                End If
                If c.ColHdrStyle.ForeColor <> Color.Empty Then vc.HeaderCell.Style.ForeColor = c.ColHdrStyle.ForeColor
                If c.ColHdrStyle.Font IsNot Nothing Then vc.HeaderCell.Style.Font = c.ColHdrStyle.Font
                If c.ColHdrStyle.TextAlign <> iGContentAlignment.NotSet Then vc.HeaderCell.Style.Alignment = ToAlignment(c.ColHdrStyle.TextAlign)
                _view.Columns.Add(vc)
            Next
            For Each c As iGCol In ordered
                Dim order As Integer = Math.Min(Math.Max(0, c.Order), _view.Columns.Count - 1)
                _view.Columns(c.Index).DisplayIndex = order
            Next
        End Sub

        Private Sub ShowCurrent()
            If _curRow Is Nothing Then Return
            Dim i As Integer = _shown.IndexOf(_curRow)
            If i < 0 OrElse _view.Columns.Count = 0 Then Return
            Dim c As Integer = If(_curCol IsNot Nothing, _curCol.Index, FirstVisibleColumn())
            If c < 0 OrElse Not _view.Columns(c).Visible Then c = FirstVisibleColumn()
            If c < 0 Then Return
            Try
                _view.CurrentCell = _view.Rows(i).Cells(c)
                If _rowMode Then _view.Rows(i).Selected = True Else _view.CurrentCell.Selected = True
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Private Function FirstVisibleColumn() As Integer
            For Each vc As DataGridViewColumn In _view.Columns
                If vc.Visible Then Return vc.Index
            Next
            Return -1
        End Function

        Friend Function ShownRow(ByVal viewIndex As Integer) As iGRow
            If viewIndex < 0 OrElse viewIndex >= _shown.Count Then Return Nothing
            Return _shown(viewIndex)
        End Function

        Friend Function ModelRowIndex(ByVal viewIndex As Integer) As Integer
            Dim r As iGRow = ShownRow(viewIndex)
            Return If(r Is Nothing, -1, r.Index)
        End Function
#End Region

#Region "Filling, sorting and grouping"
        ''' <summary>
        ''' Replaces the columns and rows by those of a data source (a DataTable, DataView, DataSet's first table, data
        ''' reader, or a list of objects whose public properties become the columns). Each column's key and text are the
        ''' data column's name.
        ''' </summary>
        Public Sub FillWithData(ByVal dataSource As Object, Optional ByVal keepColumns As Boolean = False, Optional ByVal colKeys As Object = Nothing, Optional ByVal tableName As String = Nothing)
            Dim table As DataTable = ToTable(dataSource)
            BeginUpdate()
            Try
                _rows.Clear()
                GroupObject.Clear()
                If Not keepColumns OrElse _cols.Count = 0 Then
                    _cols.Clear()
                    For Each dc As DataColumn In table.Columns
                        Dim c As iGCol = _cols.Add(dc.ColumnName, If(String.IsNullOrEmpty(dc.Caption), dc.ColumnName, dc.Caption))
                        If dc.DataType Is GetType(Boolean) Then c.CellStyle.Type = iGCellType.Check
                    Next
                End If
                For Each dr As DataRow In table.Rows
                    If dr.RowState = DataRowState.Deleted Then Continue For
                    Dim r As iGRow = _rows.Add()
                    For Each dc As DataColumn In table.Columns
                        If Not _cols.KeyExists(dc.ColumnName) Then Continue For
                        Dim v As Object = dr(dc)
                        r.Data(_cols(dc.ColumnName), True).Value = If(TypeOf v Is DBNull, Nothing, v)
                    Next
                Next
                If AutoResizeCols Then _cols.AutoWidth()
            Finally
                EndUpdate()
            End Try
        End Sub

        Private Shared Function ToTable(ByVal source As Object) As DataTable
            If TypeOf source Is DataTable Then Return CType(source, DataTable)
            If TypeOf source Is DataView Then Return CType(source, DataView).ToTable()
            If TypeOf source Is DataSet Then Return CType(source, DataSet).Tables(0)
            If TypeOf source Is IDataReader Then
                Dim t As New DataTable()
                t.Load(CType(source, IDataReader))
                Return t
            End If
            Dim table As New DataTable()
            If TypeOf source Is IEnumerable Then
                Dim props As PropertyDescriptorCollection = Nothing
                For Each item As Object In CType(source, IEnumerable)
                    If props Is Nothing Then
                        props = TypeDescriptor.GetProperties(item)
                        For Each p As PropertyDescriptor In props
                            table.Columns.Add(p.Name, If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType))
                        Next
                    End If
                    Dim values(props.Count - 1) As Object
                    For i As Integer = 0 To props.Count - 1
                        values(i) = If(props(i).GetValue(item), DBNull.Value)
                    Next
                    table.Rows.Add(values)
                Next
            End If
            Return table
        End Function

        ''' <summary>Sorts the normal rows by the columns in SortObject (inside their groups when the grid is grouped).</summary>
        Public Sub Sort()
            If GroupObject.Count > 0 Then
                Group()
                Return
            End If
            Dim normal As List(Of iGRow) = _rows.Items.FindAll(Function(r) r.Type = iGRowType.Normal)
            If normal.Count <> _rows.Items.Count OrElse normal.Exists(Function(x) x.Level > 0) Then Return ' a tree keeps its order
            SortRows(normal, SortObject)
            _rows.Items.Clear()
            _rows.Items.AddRange(normal)
            Changed(False)
        End Sub

        ''' <summary>
        ''' Groups the normal rows by the columns in GroupObject: they are sorted by those columns (then by SortObject),
        ''' and an AutoGroupRow whose row text is "column: value" is put before each run of equal values, one level per
        ''' grouped column. With no grouped column the group rows are removed.
        ''' </summary>
        Public Sub Group()
            Dim normal As List(Of iGRow) = _rows.Items.FindAll(Function(r) r.Type <> iGRowType.AutoGroupRow)
            Dim keys As New List(Of iGSortItem)(GroupObject)
            keys.AddRange(SortObject)
            SortRows(normal, keys)
            _rows.Items.Clear()
            Dim groupCols As New List(Of iGCol)
            For Each g As iGSortItem In GroupObject
                groupCols.Add(_cols(g.ColIndex))
            Next
            Dim last(groupCols.Count - 1) As Object
            Dim started As Boolean = False
            For Each r As iGRow In normal
                Dim changedAt As Integer = -1
                For k As Integer = 0 To groupCols.Count - 1
                    Dim v As Object = r.Cells(groupCols(k)).Value
                    If Not started OrElse changedAt >= 0 OrElse Not Object.Equals(v, last(k)) Then
                        If changedAt < 0 Then changedAt = k
                    End If
                Next
                If changedAt >= 0 Then
                    For k As Integer = changedAt To groupCols.Count - 1
                        Dim v As Object = r.Cells(groupCols(k)).Value
                        last(k) = v
                        Dim g As New iGRow(Me, iGRowType.AutoGroupRow) With {.Level = k, .TreeButton = iGTreeButtonState.Visible Or iGTreeButtonState.Expanded}
                        g.RowText.Value = Convert.ToString(groupCols(k).Text) & ": " & Convert.ToString(v)
                        _rows.Items.Add(g)
                    Next
                End If
                started = True
                r.Level = groupCols.Count
                r.VisibleParentExpanded = True
                _rows.Items.Add(r)
            Next
            For Each c As iGCol In groupCols
                c.Visible = False
            Next
            Changed(True)
            RaiseEvent AfterContentsGrouped(Me, EventArgs.Empty)
        End Sub

        Private Sub SortRows(ByVal list As List(Of iGRow), ByVal keys As IEnumerable(Of iGSortItem))
            Dim items As New List(Of iGSortItem)(keys)
            If items.Count = 0 Then Return
            Dim indexed As New List(Of KeyValuePair(Of Integer, iGRow))
            For i As Integer = 0 To list.Count - 1
                indexed.Add(New KeyValuePair(Of Integer, iGRow)(i, list(i)))
            Next
            indexed.Sort(Function(a, b)
                             For Each s As iGSortItem In items
                                 Dim c As Integer = CompareValues(a.Value.Cells(s.ColIndex).Value, b.Value.Cells(s.ColIndex).Value)
                                 If c <> 0 Then Return If(s.SortOrder = iGSortOrder.Descending, -c, c)
                             Next
                             Return a.Key.CompareTo(b.Key)
                         End Function)
            list.Clear()
            For Each kv As KeyValuePair(Of Integer, iGRow) In indexed
                list.Add(kv.Value)
            Next
        End Sub

        Private Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            If a Is Nothing AndAlso b Is Nothing Then Return 0
            If a Is Nothing Then Return -1
            If b Is Nothing Then Return 1
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return CType(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        ''' <summary>Cells merged across rows (the grid merges none; the list stays empty).</summary>
        Public ReadOnly Property MergedCells As iGReadOnlyList(Of iGCell)
            Get
                Return New iGReadOnlyList(Of iGCell)(New List(Of iGCell))
            End Get
        End Property

        ''' <summary>Merging equal cells is drawing only; this grid draws every cell on its own.</summary>
        Public Sub MergeCellsInCols(ByVal ParamArray cols() As Object)
        End Sub

        Public Sub UnmergeAllCells()
        End Sub
#End Region

#Region "Current cell and selection"
        Public ReadOnly Property CurRow As iGRow
            Get
                EnsureSynced()
                Return _curRow
            End Get
        End Property

        Public ReadOnly Property CurCell As iGCell
            Get
                EnsureSynced()
                If _curRow Is Nothing OrElse _curCol Is Nothing Then Return Nothing
                Return New iGCell(_curRow, _curCol)
            End Get
        End Property

        Public Sub SetCurRow(ByVal rowIndex As Integer)
            SetCurCell(rowIndex, If(_curCol Is Nothing, -1, _curCol.Index))
        End Sub

        ''' <summary>Makes a cell current (and selected); a row index of -1 clears the current cell.</summary>
        Public Sub SetCurCell(ByVal rowIndex As Integer, ByVal colIndex As Object)
            EnsureSynced()
            If rowIndex < 0 Then
                _curRow = Nothing
                _curCol = Nothing
                _selectedRows.Clear()
                _view.ClearSelection()
                Return
            End If
            _curRow = _rows(rowIndex)
            _curCol = If(TypeOf colIndex Is String OrElse CInt(colIndex) >= 0, _cols(colIndex), Nothing)
            _selectedRows.Clear()
            _selectedRows.Add(_curRow)
            _syncing = True
            Try
                _view.ClearSelection()
                ShowCurrent()
            Finally
                _syncing = False
            End Try
        End Sub

        Public ReadOnly Property SelectedRows As iGReadOnlyList(Of iGRow)
            Get
                EnsureSynced()
                Return New iGReadOnlyList(Of iGRow)(New List(Of iGRow)(SelectedRowsNow()))
            End Get
        End Property

        Private Function SelectedRowsNow() As List(Of iGRow)
            Dim list As New List(Of iGRow)
            If _view.SelectedRows.Count > 0 OrElse _view.SelectedCells.Count > 0 Then
                Dim seen As New HashSet(Of Integer)
                For Each c As DataGridViewCell In _view.SelectedCells
                    seen.Add(c.RowIndex)
                Next
                For Each vr As DataGridViewRow In _view.SelectedRows
                    seen.Add(vr.Index)
                Next
                Dim ordered As New List(Of Integer)(seen)
                ordered.Sort()
                For Each i As Integer In ordered
                    Dim r As iGRow = ShownRow(i)
                    If r IsNot Nothing Then list.Add(r)
                Next
            Else
                For Each r As iGRow In _selectedRows
                    If _rows.IndexOf(r) >= 0 Then list.Add(r)
                Next
            End If
            Return list
        End Function

        Public ReadOnly Property SelectedCells As iGReadOnlyList(Of iGCell)
            Get
                EnsureSynced()
                Dim list As New List(Of iGCell)
                If _view.SelectedCells.Count > 0 Then
                    Dim cells As New List(Of DataGridViewCell)
                    For Each c As DataGridViewCell In _view.SelectedCells
                        cells.Add(c)
                    Next
                    cells.Sort(Function(a, b) If(a.RowIndex <> b.RowIndex, a.RowIndex.CompareTo(b.RowIndex), a.ColumnIndex.CompareTo(b.ColumnIndex)))
                    For Each c As DataGridViewCell In cells
                        Dim r As iGRow = ShownRow(c.RowIndex)
                        If r IsNot Nothing Then list.Add(New iGCell(r, _cols(c.ColumnIndex)))
                    Next
                ElseIf _curRow IsNot Nothing AndAlso _curCol IsNot Nothing Then
                    list.Add(New iGCell(_curRow, _curCol))
                End If
                Return New iGReadOnlyList(Of iGCell)(list)
            End Get
        End Property

        Friend Function IsRowSelected(ByVal row As iGRow) As Boolean
            Return SelectedRowsNow().Contains(row)
        End Function

        Friend Sub SelectRow(ByVal row As iGRow, ByVal value As Boolean)
            EnsureSynced()
            If value Then
                If Not _selectedRows.Contains(row) Then _selectedRows.Add(row)
            Else
                _selectedRows.Remove(row)
            End If
            Dim i As Integer = _shown.IndexOf(row)
            If i >= 0 Then
                _syncing = True
                Try
                    _view.Rows(i).Selected = value
                Finally
                    _syncing = False
                End Try
            End If
        End Sub

        Friend Sub ForgetRow(ByVal row As iGRow)
            If row Is Nothing Then
                _selectedRows.Clear()
                _curRow = Nothing
            Else
                _selectedRows.Remove(row)
                If _curRow Is row Then _curRow = Nothing
            End If
        End Sub

        Public Sub PerformAction(ByVal action As iGActions)
            EnsureSynced()
            Select Case action
                Case iGActions.ClearSelection, iGActions.DeselectAllRows
                    _selectedRows.Clear()
                    _view.ClearSelection()
            End Select
        End Sub

        ''' <summary>Starts editing the current cell (RequestEdit is raised first).</summary>
        Public Sub RequestEditCurCell()
            EnsureSynced()
            If _curRow Is Nothing OrElse _curCol Is Nothing Then Return
            Dim i As Integer = _shown.IndexOf(_curRow)
            If i < 0 Then Return
            _view.CurrentCell = _view.Rows(i).Cells(_curCol.Index)
            _view.BeginEdit(True)
        End Sub

        Friend Sub EnsureVisible(ByVal cell As iGCell)
            EnsureSynced()
            Dim i As Integer = _shown.IndexOf(cell.Row)
            If i < 0 Then Return
            Try
                If i < _view.FirstDisplayedScrollingRowIndex OrElse i >= _view.FirstDisplayedScrollingRowIndex + _view.DisplayedRowCount(False) Then _view.FirstDisplayedScrollingRowIndex = i
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Friend Function CellBounds(ByVal cell As iGCell) As Rectangle
            EnsureSynced()
            Dim i As Integer = _shown.IndexOf(cell.Row)
            If i < 0 Then Return Rectangle.Empty
            Dim b As Rectangle
            If cell.Col Is Nothing Then
                b = _view.GetRowDisplayRectangle(i, False)
            Else
                b = _view.GetCellDisplayRectangle(cell.Col.Index, i, False)
            End If
            b.Offset(_view.Location)
            Return b
        End Function
#End Region

#Region "Sizes"
        ''' <summary>Fits a column to its header and/or cell texts (as mode says), within its MinWidth and MaxWidth.</summary>
        Friend Sub FitColumn(ByVal col As iGCol, ByVal mode As iGAutoWidthColMode)
            Dim widest As Integer = 20
            Using g As Graphics = CreateGraphics()
                If mode <> iGAutoWidthColMode.Cells Then
                    widest = Math.Max(widest, TextRenderer.MeasureText(g, Convert.ToString(col.Text), If(col.ColHdrStyle.Font, If(Header.Font, Font))).Width + 12)
                End If
                If mode <> iGAutoWidthColMode.Header Then
                    For Each r As iGRow In _rows.Items
                        If r.Type <> iGRowType.Normal Then Continue For
                        Dim w As Integer
                        Dim ev As New iGCustomDrawCellGetWidthEventArgs(r.Index, col.Index, -1)
                        If (col.CellStyle.CustomDrawFlags And iGCustomDrawFlags.Foreground) <> 0 Then RaiseEvent CustomDrawCellGetWidth(Me, ev)
                        If ev.Width >= 0 Then
                            w = ev.Width
                        Else
                            w = TextRenderer.MeasureText(g, CellText(New iGCell(r, col)), If(col.CellStyle.Font, Font)).Width + 8
                        End If
                        If col Is _treeCol Then w += (r.Level + 1) * TreeIndent
                        widest = Math.Max(widest, w)
                    Next
                End If
            End Using
            col.Width = widest
        End Sub

        ''' <summary>Sets a row's height to fit the tallest (word-wrapped) text of its cells.</summary>
        Friend Sub FitRow(ByVal row As iGRow)
            Dim tallest As Integer = DefaultRow.Height
            Using g As Graphics = CreateGraphics()
                For Each c As iGCol In _cols
                    If Not c.Visible Then Continue For
                    Dim ev As New iGCustomDrawCellGetHeightEventArgs(row.Index, c.Index, -1)
                    If (c.CellStyle.CustomDrawFlags And iGCustomDrawFlags.Foreground) <> 0 Then RaiseEvent CustomDrawCellGetHeight(Me, ev)
                    Dim h As Integer = ev.Height
                    If h < 0 Then
                        h = TextRenderer.MeasureText(g, CellText(New iGCell(row, c)), If(c.CellStyle.Font, Font), New Size(Math.Max(10, c.Width - 6), 0), TextFormatFlags.WordBreak).Height + 6
                    End If
                    tallest = Math.Max(tallest, h)
                Next
            End Using
            row.Height = tallest
        End Sub
#End Region

#Region "Styles"
        Friend Function ResolveBackColor(ByVal cell As iGCell) As Color
            Dim d As CellData = cell.Row.Data(cell.Col, False)
            If d IsNot Nothing AndAlso d.BackColor <> Color.Empty Then Return d.BackColor
            If d IsNot Nothing AndAlso d.Style IsNot Nothing AndAlso d.Style.BackColor <> Color.Empty Then Return d.Style.BackColor
            If cell.Row.CellStyle IsNot Nothing AndAlso cell.Row.CellStyle.BackColor <> Color.Empty Then Return cell.Row.CellStyle.BackColor
            If cell.Col IsNot Nothing AndAlso cell.Col.CellStyle.BackColor <> Color.Empty Then Return cell.Col.CellStyle.BackColor
            If BackColorEvenRows <> Color.Empty AndAlso cell.Row.Index Mod 2 = 1 Then Return BackColorEvenRows
            If CellCtrlBackColor <> Color.Empty Then Return CellCtrlBackColor
            Return SystemColors.Window
        End Function

        Friend Function ResolveForeColor(ByVal cell As iGCell) As Color
            Dim d As CellData = cell.Row.Data(cell.Col, False)
            If d IsNot Nothing AndAlso d.ForeColor <> Color.Empty Then Return d.ForeColor
            If d IsNot Nothing AndAlso d.Style IsNot Nothing AndAlso d.Style.ForeColor <> Color.Empty Then Return d.Style.ForeColor
            If cell.Row.CellStyle IsNot Nothing AndAlso cell.Row.CellStyle.ForeColor <> Color.Empty Then Return cell.Row.CellStyle.ForeColor
            If cell.Col IsNot Nothing AndAlso cell.Col.CellStyle.ForeColor <> Color.Empty Then Return cell.Col.CellStyle.ForeColor
            Return ForeColor
        End Function

        Private Function ResolveFont(ByVal cell As iGCell) As Font
            Dim d As CellData = cell.Row.Data(cell.Col, False)
            If d IsNot Nothing AndAlso d.Font IsNot Nothing Then Return d.Font
            If d IsNot Nothing AndAlso d.Style IsNot Nothing AndAlso d.Style.Font IsNot Nothing Then Return d.Style.Font
            If cell.Row.CellStyle IsNot Nothing AndAlso cell.Row.CellStyle.Font IsNot Nothing Then Return cell.Row.CellStyle.Font
            If cell.Col IsNot Nothing AndAlso cell.Col.CellStyle.Font IsNot Nothing Then Return cell.Col.CellStyle.Font
            Return Font
        End Function

        Private Function ResolveAlign(ByVal cell As iGCell) As iGContentAlignment
            Dim d As CellData = cell.Row.Data(cell.Col, False)
            If d IsNot Nothing AndAlso d.TextAlign <> iGContentAlignment.NotSet Then Return d.TextAlign
            If d IsNot Nothing AndAlso d.Style IsNot Nothing AndAlso d.Style.TextAlign <> iGContentAlignment.NotSet Then Return d.Style.TextAlign
            If cell.Row.CellStyle IsNot Nothing AndAlso cell.Row.CellStyle.TextAlign <> iGContentAlignment.NotSet Then Return cell.Row.CellStyle.TextAlign
            If cell.Col IsNot Nothing Then Return cell.Col.CellStyle.TextAlign
            Return iGContentAlignment.NotSet
        End Function

        Private Shared Function ToAlignment(ByVal a As iGContentAlignment) As DataGridViewContentAlignment
            Select Case a
                Case iGContentAlignment.TopLeft : Return DataGridViewContentAlignment.TopLeft
                Case iGContentAlignment.TopCenter : Return DataGridViewContentAlignment.TopCenter
                Case iGContentAlignment.TopRight : Return DataGridViewContentAlignment.TopRight
                Case iGContentAlignment.MiddleCenter : Return DataGridViewContentAlignment.MiddleCenter
                Case iGContentAlignment.MiddleRight : Return DataGridViewContentAlignment.MiddleRight
                Case iGContentAlignment.BottomLeft : Return DataGridViewContentAlignment.BottomLeft
                Case iGContentAlignment.BottomCenter : Return DataGridViewContentAlignment.BottomCenter
                Case iGContentAlignment.BottomRight : Return DataGridViewContentAlignment.BottomRight
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function

        Private Function CellText(ByVal cell As iGCell) As String
            Dim v As Object = cell.Value
            If v Is Nothing Then Return ""
            Return v.ToString()
        End Function
#End Region

#Region "What the hosted view asks and tells"
        ''' <summary>The value shown for a view cell: a group row shows its row text in its first visible column.</summary>
        Friend Function ViewValue(ByVal viewRow As Integer, ByVal col As Integer) As Object
            Dim r As iGRow = ShownRow(viewRow)
            If r Is Nothing OrElse col < 0 OrElse col >= _cols.Count Then Return Nothing
            Dim c As iGCol = _cols(col)
            If r.Type <> iGRowType.Normal Then
                If _view.Columns(col).DisplayIndex = FirstShownDisplayIndex() Then Return Convert.ToString(r.RowText.Value)
                Return Nothing
            End If
            Dim cell As New iGCell(r, c)
            If c.CellStyle.Type = iGCellType.Check Then
                Dim v As Object = cell.Value
                If v Is Nothing Then Return False
                If TypeOf v Is Boolean Then Return v
                If TypeOf v Is String Then Return CStr(v) <> "" AndAlso CStr(v) <> "0" AndAlso Not String.Equals(CStr(v), "False", StringComparison.OrdinalIgnoreCase)
                Try
                    Return Convert.ToBoolean(v)
                Catch ex As Exception
                    Return False
                End Try
            End If
            Dim text As String = CellText(cell)
            If _rowTextVisible AndAlso r.RowText.Value IsNot Nothing AndAlso _view.Columns(col).DisplayIndex = FirstShownDisplayIndex() AndAlso text = "" Then Return Convert.ToString(r.RowText.Value)
            Return text
        End Function

        Private Function FirstShownDisplayIndex() As Integer
            Dim best As Integer = Integer.MaxValue
            For Each vc As DataGridViewColumn In _view.Columns
                If vc.Visible Then best = Math.Min(best, vc.DisplayIndex)
            Next
            Return best
        End Function

        ''' <summary>An edit of the view is committed: BeforeCommitEdit may change or cancel it, then AfterCommitEdit.</summary>
        Friend Sub ViewValuePushed(ByVal viewRow As Integer, ByVal col As Integer, ByVal value As Object)
            Dim r As iGRow = ShownRow(viewRow)
            If r Is Nothing Then Return
            Dim e As New iGBeforeCommitEditEventArgs(r.Index, col, value)
            RaiseEvent BeforeCommitEdit(Me, e)
            Dim old As Object = r.Cells(col).Value
            Dim newValue As Object = e.NewValue
            ' Keep the cell's type where the text converts (a number cell stays a number).
            If old IsNot Nothing AndAlso TypeOf newValue Is String AndAlso Not TypeOf old Is String Then
                Try
                    newValue = Convert.ChangeType(newValue, old.GetType())
                Catch ex As Exception
                End Try
            End If
            r.Data(_cols(col), True).Value = newValue
            RaiseEvent AfterCommitEdit(Me, New iGAfterCommitEditEventArgs(r.Index, col))
        End Sub

        Friend Sub ViewFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            Dim r As iGRow = ShownRow(e.RowIndex)
            If r Is Nothing OrElse e.ColumnIndex < 0 Then Return
            Dim cell As New iGCell(r, If(r.Type = iGRowType.Normal, _cols(e.ColumnIndex), Nothing))
            e.CellStyle.BackColor = ResolveBackColor(cell)
            e.CellStyle.ForeColor = ResolveForeColor(cell)
            e.CellStyle.Font = ResolveFont(cell)
            If r.Type <> iGRowType.Normal Then
                e.CellStyle.Font = New Font(e.CellStyle.Font, FontStyle.Bold)
                If DefaultAutoGroupRow.CellStyle Is Nothing AndAlso cell.BackColor = Color.Empty Then e.CellStyle.BackColor = SystemColors.ControlLight
            End If
            Dim align As iGContentAlignment = ResolveAlign(cell)
            If align <> iGContentAlignment.NotSet Then e.CellStyle.Alignment = ToAlignment(align)
            If cell.Col IsNot Nothing AndAlso ((cell.TextFormatFlags Or cell.Col.CellStyle.TextFormatFlags) And iGStringFormatFlags.WordWrap) <> 0 Then e.CellStyle.WrapMode = DataGridViewTriState.True
            e.CellStyle.SelectionBackColor = If(_rowMode, SelRowsBackColor, SelCellsBackColor)
            Dim indent As Integer = 0
            If _treeCol IsNot Nothing AndAlso e.ColumnIndex = _treeCol.Index Then indent = (r.Level + 1) * TreeIndent
            If r.Type <> iGRowType.Normal AndAlso _view.Columns(e.ColumnIndex).DisplayIndex = FirstShownDisplayIndex() Then indent = (r.Level + 1) * TreeIndent
            Dim ci As iGIndent = If(cell.Col Is Nothing, New iGIndent(), cell.Col.CellStyle.ContentIndent)
            e.CellStyle.Padding = New Padding(indent + ci.Left, ci.Top, ci.Right, ci.Bottom)
        End Sub

        ''' <summary>Draws tree buttons and images, and hands custom-drawn cells to CustomDrawCellForeground.</summary>
        Friend Sub ViewPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            Dim r As iGRow = ShownRow(e.RowIndex)
            If r Is Nothing OrElse e.ColumnIndex < 0 Then Return
            Dim col As iGCol = _cols(e.ColumnIndex)
            Dim buttonCol As Boolean = (_treeCol IsNot Nothing AndAlso col Is _treeCol AndAlso r.Type = iGRowType.Normal) OrElse
                                       (r.Type <> iGRowType.Normal AndAlso _view.Columns(e.ColumnIndex).DisplayIndex = FirstShownDisplayIndex())
            Dim custom As Boolean = r.Type = iGRowType.Normal AndAlso (col.CellStyle.CustomDrawFlags And iGCustomDrawFlags.Foreground) <> 0
            Dim image As Integer = If(r.Type = iGRowType.Normal, New iGCell(r, col).ImageIndex, -1)
            Dim images As ImageList = If(If(r.Type = iGRowType.Normal, New iGCell(r, col).ImageList, Nothing), ImageList)
            If r.Type <> iGRowType.Normal AndAlso Not buttonCol Then
                ' A group row shows only its row text, in its first column.
                e.PaintBackground(e.ClipBounds, (e.State And DataGridViewElementStates.Selected) <> 0)
                e.Handled = True
                Return
            End If
            If Not buttonCol AndAlso Not custom AndAlso (image < 0 OrElse images Is Nothing) Then Return
            If custom Then
                e.PaintBackground(e.ClipBounds, (e.State And DataGridViewElementStates.Selected) <> 0)
                RaiseEvent CustomDrawCellForeground(Me, New iGCustomDrawCellEventArgs(e.Graphics, e.CellBounds, r.Index, col.Index, (e.State And DataGridViewElementStates.Selected) <> 0))
            Else
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            End If
            If buttonCol AndAlso (r.TreeButton And iGTreeButtonState.Visible) <> 0 Then
                Dim box As Rectangle = TreeButtonBounds(e.CellBounds, r)
                e.Graphics.FillRectangle(SystemBrushes.Window, box)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, box)
                Dim midY As Integer = box.Y + box.Height \ 2, midX As Integer = box.X + box.Width \ 2
                e.Graphics.DrawLine(SystemPens.ControlText, box.X + 2, midY, box.Right - 2, midY)
                If Not r.Expanded Then e.Graphics.DrawLine(SystemPens.ControlText, midX, box.Y + 2, midX, box.Bottom - 2)
            End If
            If image >= 0 AndAlso images IsNot Nothing AndAlso image < images.Images.Count Then
                Dim img As Image = images.Images(image)
                Dim x As Integer = e.CellBounds.X + 2 + If(buttonCol, (r.Level + 1) * TreeIndent, 0)
                e.Graphics.DrawImage(img, x, e.CellBounds.Y + (e.CellBounds.Height - img.Height) \ 2)
            End If
            e.Handled = True
        End Sub

        Private Shared Function TreeButtonBounds(ByVal cellBounds As Rectangle, ByVal r As iGRow) As Rectangle
            Return New Rectangle(cellBounds.X + r.Level * TreeIndent + 3, cellBounds.Y + (cellBounds.Height - 9) \ 2, 9, 9)
        End Function

        Friend Sub ViewCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 Then
                Dim h As New iGColHdrMouseDownEventArgs(e.ColumnIndex, e.Button, PointToClient(Control.MousePosition))
                RaiseEvent ColHdrMouseDown(Me, h)
                If h.DoDefault AndAlso e.Button = MouseButtons.Left AndAlso GroupObject.Count = 0 Then SortByHeader(e.ColumnIndex)
                Return
            End If
            Dim r As iGRow = ShownRow(e.RowIndex)
            If r Is Nothing Then Return
            If e.ColumnIndex >= 0 AndAlso e.Button = MouseButtons.Left Then
                Dim buttonCol As Boolean = (_treeCol IsNot Nothing AndAlso e.ColumnIndex = _treeCol.Index) OrElse
                                           (r.Type <> iGRowType.Normal AndAlso _view.Columns(e.ColumnIndex).DisplayIndex = FirstShownDisplayIndex())
                If buttonCol AndAlso (r.TreeButton And iGTreeButtonState.Visible) <> 0 AndAlso e.X < (r.Level + 1) * TreeIndent Then
                    r.Expanded = Not r.Expanded
                    Return
                End If
            End If
            If MouseDownLocked Then Return
            _curRow = r
            If e.ColumnIndex >= 0 Then _curCol = _cols(e.ColumnIndex)
            RaiseEvent CellMouseDown(Me, New iGCellMouseDownEventArgs(r.Index, e.ColumnIndex, e.Button, PointToClient(Control.MousePosition)))
        End Sub

        Private Sub SortByHeader(ByVal colIndex As Integer)
            Dim order As iGSortOrder = iGSortOrder.Ascending
            If SortObject.Count = 1 AndAlso SortObject(0).ColIndex = colIndex AndAlso SortObject(0).SortOrder = iGSortOrder.Ascending Then order = iGSortOrder.Descending
            SortObject.Clear()
            SortObject.Add(colIndex).SortOrder = order
            Sort()
        End Sub

        Friend Sub ViewCellClick(ByVal e As DataGridViewCellEventArgs)
            Dim r As iGRow = ShownRow(e.RowIndex)
            If r Is Nothing Then Return
            If e.ColumnIndex >= 0 AndAlso Not _readOnly AndAlso r.Type = iGRowType.Normal AndAlso _cols(e.ColumnIndex).CellStyle.Type = iGCellType.Check Then
                Dim wasOn As Boolean = CBool(ViewValue(e.RowIndex, e.ColumnIndex))
                ViewValuePushed(e.RowIndex, e.ColumnIndex, Not wasOn)
                _view.InvalidateCell(e.ColumnIndex, e.RowIndex)
            End If
            RaiseEvent CellClick(Me, New iGCellClickEventArgs(r.Index, e.ColumnIndex, Control.MouseButtons, PointToClient(Control.MousePosition)))
        End Sub

        Friend Sub ViewCurrentCellChanged()
            If _syncing Then Return
            Dim vc As DataGridViewCell = _view.CurrentCell
            If vc Is Nothing Then Return
            _curRow = ShownRow(vc.RowIndex)
            _curCol = If(vc.ColumnIndex >= 0, _cols(vc.ColumnIndex), Nothing)
        End Sub

        ''' <summary>The view is about to edit a cell: group rows and check cells are not edited; RequestEdit may take over.</summary>
        Friend Sub ViewBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            Dim r As iGRow = ShownRow(e.RowIndex)
            If r Is Nothing OrElse r.Type <> iGRowType.Normal OrElse _cols(e.ColumnIndex).CellStyle.Type = iGCellType.Check Then
                e.Cancel = True
                Return
            End If
            Dim ev As New iGRequestEditEventArgs(r.Index, e.ColumnIndex)
            RaiseEvent RequestEdit(Me, ev)
            If Not ev.DoDefault Then e.Cancel = True
        End Sub

        Friend Sub ViewDividerDoubleClick(ByVal e As DataGridViewColumnDividerDoubleClickEventArgs)
            Dim ev As New iGColDividerDoubleClickEventArgs(e.ColumnIndex)
            RaiseEvent ColDividerDoubleClick(Me, ev)
            If ev.DoDefault Then FitColumn(_cols(e.ColumnIndex), AutoWidthColMode)
            e.Handled = True
        End Sub

        Friend Sub ViewColumnWidthChanged(ByVal e As DataGridViewColumnEventArgs)
            If _syncing OrElse e.Column.Index >= _cols.Count Then Return
            Dim rebuild As Boolean = _colsChanged
            _syncing = True
            Try
                _cols(e.Column.Index).Width = e.Column.Width
            Finally
                _syncing = False
                ' The view already shows the new width.
                _colsChanged = rebuild
            End Try
        End Sub

        Friend Sub ViewEndEdit()
            RaiseEvent QuitCustomEdit(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Typing in Filter mode shows only the rows whose current-column text starts with (or contains) what was typed.</summary>
        Friend Sub ViewSearchKey(ByVal e As KeyPressEventArgs)
            If SearchAsType.Mode = iGSearchAsTypeMode.None OrElse If(SearchAsType.SearchCol, _curCol) Is Nothing OrElse Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> ChrW(8) Then Return
            If _view.IsCurrentCellInEditMode Then Return
            If e.KeyChar = ChrW(8) Then
                If _search.Length > 0 Then _search = _search.Substring(0, _search.Length - 1)
            Else
                _search &= e.KeyChar
            End If
            Dim found As iGRow = Nothing
            BeginUpdate()
            Try
                For Each r As iGRow In _rows.Items
                    If r.Type <> iGRowType.Normal Then Continue For
                    Dim text As String = Convert.ToString(r.Cells(If(SearchAsType.SearchCol, _curCol)).Value)
                    Dim hit As Boolean = text.StartsWith(_search, StringComparison.CurrentCultureIgnoreCase)
                    If SearchAsType.Mode = iGSearchAsTypeMode.Filter Then r.Visible = hit OrElse _search = ""
                    If hit AndAlso found Is Nothing Then found = r
                Next
            Finally
                EndUpdate()
            End Try
            If found IsNot Nothing Then SetCurCell(found.Index, If(_curCol, SearchAsType.SearchCol).Index)
            e.Handled = True
        End Sub

        Private _search As String = ""

        Friend Sub ViewLeave()
            _search = ""
        End Sub
#End Region

        ''' <summary>The DataGridView that shows the grid; its input events are passed on as the grid's own.</summary>
        Private NotInheritable Class GridView
            Inherits DataGridView

            Private ReadOnly _owner As iGrid

            Public Sub New(ByVal owner As iGrid)
                _owner = owner
                VirtualMode = True
                AllowUserToAddRows = False
                AllowUserToDeleteRows = False
                AllowUserToResizeRows = False
                AutoGenerateColumns = False
                RowHeadersVisible = False
                BackgroundColor = SystemColors.Window
                BorderStyle = BorderStyle.None
                EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                DoubleBuffered = True
            End Sub

            Protected Overrides Sub OnCellValueNeeded(ByVal e As DataGridViewCellValueEventArgs)
                MyBase.OnCellValueNeeded(e)
                e.Value = _owner.ViewValue(e.RowIndex, e.ColumnIndex)
            End Sub

            Protected Overrides Sub OnCellValuePushed(ByVal e As DataGridViewCellValueEventArgs)
                MyBase.OnCellValuePushed(e)
                _owner.ViewValuePushed(e.RowIndex, e.ColumnIndex, e.Value)
            End Sub

            Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
                MyBase.OnCellFormatting(e)
                _owner.ViewFormatting(e)
            End Sub

            Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
                MyBase.OnCellPainting(e)
                _owner.ViewPainting(e)
            End Sub

            Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
                _owner.ViewCellMouseDown(e)
                If Not _owner.MouseDownLocked Then MyBase.OnCellMouseDown(e)
            End Sub

            Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
                MyBase.OnCellClick(e)
                If e.RowIndex >= 0 Then _owner.ViewCellClick(e)
            End Sub

            Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
                MyBase.OnCurrentCellChanged(e)
                _owner.ViewCurrentCellChanged()
            End Sub

            Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
                MyBase.OnCellBeginEdit(e)
                _owner.ViewBeginEdit(e)
            End Sub

            Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
                MyBase.OnCellEndEdit(e)
                _owner.ViewEndEdit()
            End Sub

            Protected Overrides Sub OnColumnDividerDoubleClick(ByVal e As DataGridViewColumnDividerDoubleClickEventArgs)
                _owner.ViewDividerDoubleClick(e)
                If Not e.Handled Then MyBase.OnColumnDividerDoubleClick(e)
            End Sub

            Protected Overrides Sub OnColumnWidthChanged(ByVal e As DataGridViewColumnEventArgs)
                MyBase.OnColumnWidthChanged(e)
                _owner.ViewColumnWidthChanged(e)
            End Sub

            Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
                _owner.OnKeyDown(e)
                If Not e.Handled Then MyBase.OnKeyDown(e)
            End Sub

            Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
                _owner.OnKeyPress(e)
                If Not e.Handled Then _owner.ViewSearchKey(e)
                If Not e.Handled Then MyBase.OnKeyPress(e)
            End Sub

            Protected Overrides Sub OnClick(ByVal e As EventArgs)
                MyBase.OnClick(e)
                _owner.OnClick(e)
            End Sub

            Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
                MyBase.OnDoubleClick(e)
                _owner.OnDoubleClick(e)
            End Sub

            Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
                MyBase.OnMouseClick(e)
                _owner.OnMouseClick(New MouseEventArgs(e.Button, e.Clicks, e.X + Left, e.Y + Top, e.Delta))
            End Sub

            Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
                MyBase.OnLostFocus(e)
                _owner.OnLostFocus(e)
            End Sub

            Protected Overrides Sub OnLeave(ByVal e As EventArgs)
                MyBase.OnLeave(e)
                _owner.ViewLeave()
            End Sub
        End Class

    End Class

    ''' <summary>The cells of a grid, row by row.</summary>
    Public Class iGCellCollection
        Implements IEnumerable(Of iGCell)

        Private ReadOnly _grid As iGrid

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal rowIndex As Object, ByVal colIndex As Object) As iGCell
            Get
                Return _grid.Rows(rowIndex).Cells(colIndex)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of iGCell) Implements IEnumerable(Of iGCell).GetEnumerator
            Dim list As New List(Of iGCell)
            For Each r As iGRow In _grid.Rows
                list.AddRange(r.Cells)
            Next
            Return list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>The row text column of a grid: one row text cell per row.</summary>
    Public Class iGRowTextCol
        Private ReadOnly _grid As iGrid

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Cells As IEnumerable(Of iGCell)
            Get
                Dim list As New List(Of iGCell)
                For Each r As iGRow In _grid.Rows
                    list.Add(r.RowTextCell)
                Next
                Return list
            End Get
        End Property
    End Class

End Namespace
