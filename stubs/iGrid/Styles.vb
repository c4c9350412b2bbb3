' Stand-in for the grid control library (TenTec.Windows.iGridLib): styles, patterns and the grid's parts that only hold
' settings (header, row header, group box, search-as-type, grid and tree lines, scroll bars, layout). The grid reads
' the styles when it draws; only the members the add-in uses.
Imports System.ComponentModel

Namespace TenTec.Windows.iGridLib

    ''' <summary>How a cell looks and behaves; a column's CellStyle applies to all its cells unless a cell or row has its own.</summary>
    <ToolboxItem(False)>
    Public Class iGCellStyle
        Inherits Component

        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property TextAlign As iGContentAlignment = iGContentAlignment.NotSet
        Public Property ImageAlign As iGContentAlignment = iGContentAlignment.NotSet
        Public Property Type As iGCellType = iGCellType.Text
        Public Property ContentIndent As iGIndent
        Public Property CustomDrawFlags As iGCustomDrawFlags
        Public Property TextFormatFlags As iGStringFormatFlags
        Public Property FitContentsInViewport As iGCellFitContentsInViewport

        Friend Sub CopyFrom(ByVal other As iGCellStyle)
            BackColor = other.BackColor
            ForeColor = other.ForeColor
            Font = other.Font
            TextAlign = other.TextAlign
            ImageAlign = other.ImageAlign
            Type = other.Type
            ContentIndent = other.ContentIndent
            CustomDrawFlags = other.CustomDrawFlags
            TextFormatFlags = other.TextFormatFlags
            FitContentsInViewport = other.FitContentsInViewport
        End Sub
    End Class

    ''' <summary>A cell style made in the forms designer.</summary>
    <ToolboxItem(True)>
    Public Class iGCellStyleDesign
        Inherits iGCellStyle
    End Class

    ''' <summary>How a column header looks.</summary>
    <ToolboxItem(False)>
    Public Class iGColHdrStyle
        Inherits Component

        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property TextAlign As iGContentAlignment = iGContentAlignment.NotSet
        Public Property ImageAlign As iGContentAlignment = iGContentAlignment.NotSet
        Public Property ContentIndent As iGIndent

        Friend Sub CopyFrom(ByVal other As iGColHdrStyle)
            BackColor = other.BackColor
            ForeColor = other.ForeColor
            Font = other.Font
            TextAlign = other.TextAlign
            ImageAlign = other.ImageAlign
            ContentIndent = other.ContentIndent
        End Sub
    End Class

    ''' <summary>What new rows are made from.</summary>
    Public Class iGRowPattern
        Public Property Height As Integer = 19
        Public Property NormalCellHeight As Integer = 19
        Public Property CellStyle As iGCellStyle
    End Class

    ''' <summary>What new columns are made from.</summary>
    Public Class iGColPattern
        Public Property Width As Integer = 80
        Public Property CellStyle As iGCellStyle
        Public Property ColHdrStyle As iGColHdrStyle
    End Class

    ''' <summary>Space kept free inside a cell, in pixels.</summary>
    Public Structure iGIndent
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Structure

    ''' <summary>The column header band.</summary>
    Public Class iGHeader
        Private ReadOnly _grid As iGrid
        Private _visible As Boolean = True
        Private _height As Integer = 19

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _grid.Changed(True)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value
                _grid.Changed(True)
            End Set
        End Property

        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property Appearance As iGControlPaintAppearance
        Public Property ImageList As ImageList

        ''' <summary>The header cell of a column (the header has one row, 0); its Value is the column's text.</summary>
        Public ReadOnly Property Cells(ByVal rowIndex As Integer, ByVal colIndex As Object) As iGColHdr
            Get
                Return New iGColHdr(_grid.Cols(colIndex))
            End Get
        End Property
    End Class

    ''' <summary>A column header cell.</summary>
    Public Class iGColHdr
        Private ReadOnly _col As iGCol

        Friend Sub New(ByVal col As iGCol)
            _col = col
        End Sub

        Public Property Value As Object
            Get
                Return _col.Text
            End Get
            Set(value As Object)
                _col.Text = value
            End Set
        End Property
    End Class

    Public Class iGRowHeader
        Private ReadOnly _grid As iGrid
        Private _visible As Boolean

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _grid.Changed(True)
            End Set
        End Property

        Public Property Width As Integer = 20
        Public Property BackColor As Color = Color.Empty
        Public Property Appearance As iGControlPaintAppearance
    End Class

    ''' <summary>The band above the header where grouped columns are listed.</summary>
    Public Class iGGroupBox
        Public Property Visible As Boolean
        Public Property BackColor As Color = Color.Empty
    End Class

    ''' <summary>Typing in the grid finds (or, in Filter mode, filters) rows by the current column's text.</summary>
    Public Class iGSearchAsType
        Public Property Mode As iGSearchAsTypeMode = iGSearchAsTypeMode.None
        ''' <summary>What typed text is compared with; this grid compares the cell's text either way.</summary>
        Public Property MatchRule As iGMatchRule = iGMatchRule.Text
        ''' <summary>The column searched (Nothing: the current cell's column).</summary>
        Public Property SearchCol As iGCol
    End Class

    Public Class iGGridLines
        Private ReadOnly _grid As iGrid
        Private _mode As iGGridLinesMode = iGGridLinesMode.Both

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Public Property Mode As iGGridLinesMode
            Get
                Return _mode
            End Get
            Set(value As iGGridLinesMode)
                _mode = value
                _grid.Changed(True)
            End Set
        End Property

        Public Property Color As Color = SystemColors.ControlLight
    End Class

    Public Class iGTreeLines
        Public Property Visible As Boolean = True
        Public Property Color As Color = SystemColors.ControlDark
    End Class

    Public Class iGScrollBar
        Public Property Visibility As iGScrollBarVisibility = iGScrollBarVisibility.OnDemand
        Public Property Enabled As Boolean = True
    End Class

    Public Class iGScrollBarSettings
        Public Property Appearance As iGControlPaintAppearance
    End Class

    ''' <summary>
    ''' The grid's layout (column order, widths, visibility and sorting) as text. Reading Text writes the layout out,
    ''' setting it restores the columns that have the same keys.
    ''' </summary>
    Public Class iGLayout
        Private ReadOnly _grid As iGrid

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Public Property Flags As iGLayoutFlags = iGLayoutFlags.All

        Public Property Text As String
            Get
                Dim sb As New Text.StringBuilder()
                For Each c As iGCol In _grid.Cols
                    sb.Append(Escape(c.Key)).Append("|"c).Append(c.Order).Append("|"c).Append(c.Width).Append("|"c).Append(If(c.Visible, 1, 0)).Append(";"c)
                Next
                sb.Append("#"c)
                For Each s As iGSortItem In _grid.SortObject
                    sb.Append(s.ColIndex).Append("|"c).Append(CInt(s.SortOrder)).Append(";"c)
                Next
                Return sb.ToString()
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then Return
                Dim halves As String() = value.Split("#"c)
                For Each part As String In halves(0).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim f As String() = part.Split("|"c)
                    Dim key As String = Unescape(f(0))
                    If key Is Nothing OrElse Not _grid.Cols.KeyExists(key) Then Continue For
                    Dim c As iGCol = _grid.Cols(key)
                    c.Order = Integer.Parse(f(1))
                    c.Width = Integer.Parse(f(2))
                    c.Visible = f(3) = "1"
                Next
                If halves.Length > 1 AndAlso (Flags And iGLayoutFlags.SortInfo) <> 0 Then
                    _grid.SortObject.Clear()
                    For Each part As String In halves(1).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                        Dim f As String() = part.Split("|"c)
                        Dim colIndex As Integer = Integer.Parse(f(0))
                        If colIndex < _grid.Cols.Count Then _grid.SortObject.Add(colIndex).SortOrder = CType(Integer.Parse(f(1)), iGSortOrder)
                    Next
                End If
                _grid.Changed(True)
            End Set
        End Property

        Private Shared Function Escape(ByVal key As String) As String
            If key Is Nothing Then Return ""
            Return Uri.EscapeDataString(key)
        End Function

        Private Shared Function Unescape(ByVal key As String) As String
            If key = "" Then Return Nothing
            Return Uri.UnescapeDataString(key)
        End Function
    End Class

End Namespace
