' Stand-in for the grid control library (TenTec.Windows.iGridLib): the grid's event arguments and handlers.
Namespace TenTec.Windows.iGridLib

    Public Class iGCellClickEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal button As MouseButtons, ByVal mousePos As Point)
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
            Me.Button = button
            Me.MousePos = mousePos
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property MousePos As Point
    End Class

    Public Delegate Sub iGCellClickEventHandler(ByVal sender As Object, ByVal e As iGCellClickEventArgs)

    Public Class iGCellMouseDownEventArgs
        Inherits iGCellClickEventArgs

        Friend Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal button As MouseButtons, ByVal mousePos As Point)
            MyBase.New(rowIndex, colIndex, button, mousePos)
        End Sub

        Public Property DoDefault As Boolean = True
    End Class

    Public Delegate Sub iGCellMouseDownEventHandler(ByVal sender As Object, ByVal e As iGCellMouseDownEventArgs)

    Public Class iGRequestEditEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer)
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        ''' <summary>False stops the grid's own editor (the handler edits the cell itself).</summary>
        Public Property DoDefault As Boolean = True
    End Class

    Public Delegate Sub iGRequestEditEventHandler(ByVal sender As Object, ByVal e As iGRequestEditEventArgs)

    Public Class iGBeforeCommitEditEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal newValue As Object)
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        ''' <summary>The value about to be stored; a handler may change it.</summary>
        Public Property NewValue As Object
    End Class

    Public Delegate Sub iGBeforeCommitEditEventHandler(ByVal sender As Object, ByVal e As iGBeforeCommitEditEventArgs)

    Public Class iGAfterCommitEditEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer)
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
    End Class

    Public Delegate Sub iGAfterCommitEditEventHandler(ByVal sender As Object, ByVal e As iGAfterCommitEditEventArgs)

    Public Class iGColSetChangeEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal startIndex As Integer, ByVal count As Integer)
            Me.StartIndex = startIndex
            Me.Count = count
        End Sub

        Public ReadOnly Property StartIndex As Integer
        Public ReadOnly Property Count As Integer
    End Class

    Public Delegate Sub iGColSetChangeEventHandler(ByVal sender As Object, ByVal e As iGColSetChangeEventArgs)

    Public Class iGCustomDrawCellEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal selected As Boolean)
            Me.Graphics = graphics
            Me.Bounds = bounds
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
            Me.Selected = selected
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Selected As Boolean
    End Class

    Public Delegate Sub iGCustomDrawCellEventHandler(ByVal sender As Object, ByVal e As iGCustomDrawCellEventArgs)

    Public Class iGCustomDrawCellGetWidthEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal width As Integer)
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
            Me.Width = width
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public Property Width As Integer
    End Class

    Public Delegate Sub iGCustomDrawCellGetWidthEventHandler(ByVal sender As Object, ByVal e As iGCustomDrawCellGetWidthEventArgs)

    Public Class iGCustomDrawCellGetHeightEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal height As Integer)
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
            Me.Height = height
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public Property Height As Integer
    End Class

    Public Delegate Sub iGCustomDrawCellGetHeightEventHandler(ByVal sender As Object, ByVal e As iGCustomDrawCellGetHeightEventArgs)

    Public Class iGColHdrMouseDownEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal colIndex As Integer, ByVal button As MouseButtons, ByVal mousePos As Point)
            Me.ColIndex = colIndex
            Me.Button = button
            Me.MousePos = mousePos
        End Sub

        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property MousePos As Point
        ''' <summary>False stops the default action (sorting by the column).</summary>
        Public Property DoDefault As Boolean = True
    End Class

    Public Delegate Sub iGColHdrMouseDownEventHandler(ByVal sender As Object, ByVal e As iGColHdrMouseDownEventArgs)

    Public Class iGColDividerDoubleClickEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal colIndex As Integer)
            Me.ColIndex = colIndex
        End Sub

        Public ReadOnly Property ColIndex As Integer
        ''' <summary>False stops the default action (fitting the column's width).</summary>
        Public Property DoDefault As Boolean = True
    End Class

    Public Delegate Sub iGColDividerDoubleClickEventHandler(ByVal sender As Object, ByVal e As iGColDividerDoubleClickEventArgs)

End Namespace
