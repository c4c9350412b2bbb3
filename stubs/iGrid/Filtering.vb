' Stand-in for the grid control library's auto-filter (TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager): a
' component attached to a grid. Right-clicking a column header offers the distinct values of that column; choosing one
' hides the rows with another value, choosing "(All)" shows them again.
Imports System.ComponentModel

Namespace TenTec.Windows.iGridLib.Filtering

    Public Class iGAutoFilterManager
        Inherits Component

        Private _grid As iGrid

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Grid As iGrid
            Get
                Return _grid
            End Get
            Set(value As iGrid)
                If _grid IsNot Nothing Then RemoveHandler _grid.ColHdrMouseDown, AddressOf OnColHdrMouseDown
                _grid = value
                If _grid IsNot Nothing Then AddHandler _grid.ColHdrMouseDown, AddressOf OnColHdrMouseDown
            End Set
        End Property

        Private Sub OnColHdrMouseDown(ByVal sender As Object, ByVal e As iGColHdrMouseDownEventArgs)
            If e.Button <> MouseButtons.Right OrElse _grid Is Nothing Then Return
            Dim col As iGCol = _grid.Cols(e.ColIndex)
            Dim values As New SortedSet(Of String)(StringComparer.CurrentCultureIgnoreCase)
            For Each r As iGRow In _grid.Rows
                If r.Type = iGRowType.Normal Then values.Add(Convert.ToString(r.Cells(col).Value))
            Next
            Dim menu As New ContextMenuStrip()
            menu.Items.Add("(All)", Nothing, Sub() ApplyFilter(col, Nothing))
            For Each v As String In values
                Dim chosen As String = v
                menu.Items.Add(If(v = "", "(Blanks)", v), Nothing, Sub() ApplyFilter(col, chosen))
            Next
            menu.Show(_grid, e.MousePos)
        End Sub

        ''' <summary>Shows only the normal rows whose cell in col has that text (Nothing shows all).</summary>
        Private Sub ApplyFilter(ByVal col As iGCol, ByVal value As String)
            _grid.BeginUpdate()
            Try
                For Each r As iGRow In _grid.Rows
                    If r.Type <> iGRowType.Normal Then Continue For
                    r.Visible = value Is Nothing OrElse String.Equals(Convert.ToString(r.Cells(col).Value), value, StringComparison.CurrentCultureIgnoreCase)
                Next
            Finally
                _grid.EndUpdate()
            End Try
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Grid = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
