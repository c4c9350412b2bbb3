' Private handlers that each overwrite the form's shared _isDragging flag and ignore sender and
' event data. Down, move, click and one hover handler set it True; up, leave, enter, wheel,
' double-click and the other hover handler set it False. Since each handler only assigns, the flag
' reflects whichever handler ran last.
Namespace App
Partial Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

#Region " Fields "
#End Region

#Region "  Methods "
    Private Sub ClearDragOnMouseUp(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    Private Sub SetDragOnMouseDown(sender As Object, e As MouseEventArgs)
        _isDragging = True
    End Sub

    ''' <summary>
    ''' Despite the name, nothing is read here; the flag is only cleared.
    ''' </summary>
    Private Sub ReadAndClearDragOnMouseLeave(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    Private Sub ClearDragOnMouseEnter(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    ''' <summary>
    ''' Sets the flag on any move, so a move with no prior press also marks dragging.
    ''' </summary>
    Private Sub SetDragOnMouseMove(sender As Object, e As MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub ReadAndClearDragOnMouseWheel(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    Private Sub ClearDragOnMouseDoubleClick(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    Private Sub SetDragOnMouseClick(sender As Object, e As MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub ReadAndClearDragOnMouseDoubleClick(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    ''' <summary>
    ''' Opposes SetDragOnMouseHover; if both run for one hover, the later call decides the flag.
    ''' </summary>
    Private Sub ClearDragOnMouseHover(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    Private Sub SetDragOnMouseHover(sender As Object, e As MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub ReadAndClearDragOnMouseEnter(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

    Private Sub ClearDragOnMouseLeave(sender As Object, e As MouseEventArgs)
        _isDragging = False
    End Sub

#End Region

    'EndOfCode - Please do not change this comment
End Class
End Namespace
