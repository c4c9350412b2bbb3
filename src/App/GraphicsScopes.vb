' Two disposable scopes switch a Graphics object to anti-aliased shapes or to ClearType
' grid-fitted text, then put the previous setting back on Dispose. Each constructor records the
' current value and applies the new one at once, so the change lasts from construction until
' Dispose, as in a Using block. Nested scopes on one Graphics restore correctly only when disposed
' in reverse order of creation.
Imports System.Runtime.CompilerServices

Namespace App
    Friend Class AntiAliasScope
        Implements IDisposable
        Private _disposed As Boolean = False
        Private _graphics As System.Drawing.Graphics
        Private _originalMode As Drawing.Drawing2D.SmoothingMode
        Sub New(graphics As System.Drawing.Graphics)
            Me._graphics = graphics
            ' The current mode must be read before the assignment below, or the saved value would
            ' already be AntiAlias and Dispose would restore nothing.
            Me._originalMode = Me._graphics.SmoothingMode
            Me._graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        End Sub
        Protected Overridable Sub Release(disposing As Boolean)
            If Not _disposed Then
                If disposing Then
                    Me._graphics.SmoothingMode = Me._originalMode
                End If
            End If
            ' The flag is set outside the check, so a second Dispose finds it set and leaves the
            ' mode alone.
            _disposed = True
        End Sub
        Sub Dispose() Implements IDisposable.Dispose
            Release(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class

    Friend Class ClearTypeScope
        Implements IDisposable
        Private _disposed As Boolean = False
        Private _graphics As System.Drawing.Graphics
        Private _originalHint As Drawing.Text.TextRenderingHint
        Sub New(graphics As System.Drawing.Graphics)
            Me._graphics = graphics
            ' As in AntiAliasScope, the hint is saved before it is overwritten.
            Me._originalHint = Me._graphics.TextRenderingHint
            Me._graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        End Sub
        Protected Overridable Sub Release(disposing As Boolean)
            If Not _disposed Then
                If disposing Then
                    Me._graphics.TextRenderingHint = Me._originalHint
                End If
            End If
            _disposed = True
        End Sub
        Sub Dispose() Implements IDisposable.Dispose
            Release(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class
End Namespace
