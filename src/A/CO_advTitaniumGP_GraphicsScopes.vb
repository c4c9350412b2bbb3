' Scope objects that temporarily change one setting of a System.Drawing Graphics and put the saved
' value back when disposed: the smoothing mode, the text rendering hint, or the clip region. Each
' constructor saves the current value into CO__old before changing it. CO_Dispose restores that
' saved value once, guarded by CO_disposedValue. They are meant to wrap drawing code in a Using
' block. When scopes on one Graphics are nested, they must be disposed innermost first, because
' each restores exactly the value it saw when it was created.
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing


Namespace A

Friend Class CO_advTitaniumGP_UseAntiAlias
    Implements IDisposable

    Private CO_disposedValue As Boolean = False        ' To detect redundant calls

    Private CO__g As Graphics
    Private CO__old As SmoothingMode

    Sub New(ByVal CO_graphics As Graphics)
        CO__g = CO_graphics

        ' The value must be saved before the assignment below; if the two lines were swapped,
        ' AntiAlias would be saved and then restored on dispose.
        CO__old = CO__g.SmoothingMode
        CO__g.SmoothingMode = SmoothingMode.AntiAlias
    End Sub

    Protected Overridable Sub CO_Dispose(ByVal disposing As Boolean)
        Try
            If CO_disposedValue = False Then
                CO__g.SmoothingMode = CO__old
            End If

            ' The flag is set even on a second call, so a repeated Dispose changes nothing and
            ' does not overwrite a later manual change to the Graphics.
            CO_disposedValue = True
        Catch ex As Exception
            advTitaniumGPShared.CO_HandleException(ex, Me, disposing)
            Throw
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            CO_Dispose(True)
            GC.SuppressFinalize(Me)
        Catch ex As Exception
            advTitaniumGPShared.CO_HandleException(ex, Me)
            Throw
        End Try
    End Sub

End Class

Friend Class CO_advTitaniumGP_UseClearTypeGridFit
    Implements IDisposable

    Private CO_disposedValue As Boolean = False        ' To detect redundant calls

    Private CO__g As Graphics
    Private CO__old As TextRenderingHint

    Sub New(ByVal CO_graphics As Graphics)
        CO__g = CO_graphics

        CO__old = CO__g.TextRenderingHint
        CO__g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
    End Sub

    Protected Overridable Sub CO_Dispose(ByVal disposing As Boolean)
        Try
            If CO_disposedValue = False Then
                CO__g.TextRenderingHint = CO__old
            End If

            CO_disposedValue = True
        Catch ex As Exception
            advTitaniumGPShared.CO_HandleException(ex, Me, disposing)
            Throw
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            CO_Dispose(True)
            GC.SuppressFinalize(Me)
        Catch ex As Exception
            advTitaniumGPShared.CO_HandleException(ex, Me)
            Throw
        End Try
    End Sub

End Class

Friend Class CO_advTitaniumGP_UseClipping
    Implements IDisposable

    Private CO_disposedValue As Boolean = False        ' To detect redundant calls

    Private CO__g As Graphics
    Private CO__old As Region

    Sub New(ByVal CO_graphics As Graphics, ByVal CO_clipPath As GraphicsPath)
        CO__g = CO_graphics

        ' Graphics.Clip returns a copy of the current clip, so this instance owns CO__old and
        ' disposes it after restoring it.
        CO__old = CO_graphics.Clip

        Dim tmp_region As Region = CO__old.Clone()
        ' Intersecting with the existing clip means the scope can only shrink the drawable area.
        ' For example, an old clip of 0..100 by 0..100 and a path covering 50..150 by 50..150
        ' leave 50..100 by 50..100.
        tmp_region.Intersect(CO_clipPath)
        CO__g.Clip = tmp_region
        tmp_region.Dispose()
    End Sub


    Sub New(ByVal CO_graphics As Graphics, ByVal CO_clipRegion As Region)
        CO__g = CO_graphics

        CO__old = CO_graphics.Clip

        Dim tmp_region As Region = CO__old.Clone()
        tmp_region.Intersect(CO_clipRegion)
        CO__g.Clip = tmp_region
        tmp_region.Dispose()
    End Sub

    Protected Overridable Sub CO_Dispose(ByVal disposing As Boolean)
        Try
            If CO_disposedValue = False Then
                CO__g.Clip = CO__old
                CO__old.Dispose()
            End If

            CO_disposedValue = True
        Catch ex As Exception
            advTitaniumGPShared.CO_HandleException(ex, Me, disposing)
            Throw
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            CO_Dispose(True)
            GC.SuppressFinalize(Me)
        Catch ex As Exception
            advTitaniumGPShared.CO_HandleException(ex, Me)
            Throw
        End Try
    End Sub

End Class
End Namespace
