' Narrows a Graphics clip to a path or region until Dispose, then puts back the saved clip, so it
' fits a Using block. Both constructors save the current clip and install its intersection with
' the argument. Nested scopes therefore only shrink the drawable area, and they must be disposed
' in reverse order.
Namespace App

    Friend Class ClipScope
        Implements IDisposable
        Private _disposed As Boolean = False
        Private _graphics As Graphics
        Private _previousClip As Region

        Public Sub New(ByVal graphics As Graphics, ByVal path As Drawing2D.GraphicsPath)
            Me._graphics = graphics
            Me._previousClip = Me._graphics.Clip
            Dim newClip As Region = _previousClip.Clone
            newClip.Intersect(path)
            Me._graphics.Clip = newClip
            ' The Graphics keeps its own copy of an assigned clip, so the temporary region can be
            ' freed at once.
            newClip.Dispose()
        End Sub

        Public Sub New(ByVal graphics As Graphics, ByVal area As Region)
            Me._graphics = graphics
            Me._previousClip = Me._graphics.Clip
            Dim newClip As Region = _previousClip.Clone
            newClip.Intersect(area)
            Me._graphics.Clip = newClip
            newClip.Dispose()
        End Sub

        Protected Overridable Sub Release(ByVal disposing As Boolean)
            ' Later calls are no-ops.
            If Not Me._disposed Then
                If disposing Then
                    Me._graphics.Clip = Me._previousClip
                    Me._previousClip.Dispose()
                End If
            End If
            Me._disposed = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Release(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class

End Namespace
