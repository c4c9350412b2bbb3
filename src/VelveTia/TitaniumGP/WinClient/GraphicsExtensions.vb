' These extension methods for Graphics offer a validity check on its quality settings and a
' generic way to change any one property for the length of a Using block. SaveChanges wraps the
' getter and setter delegates in a private keeper. The keeper reads the old value and writes the
' new one when it is built, then writes the old value back on its first Dispose. If the Graphics
' or either delegate is Nothing, SaveChanges returns Nothing and changes nothing, and a Using
' block accepts that without calling Dispose.
Imports System.Runtime.CompilerServices

Namespace VelveTia.TitaniumGP.WinClient
Module GraphicsExtensions
    Private Class ImplicitStateKeeper(Of TProperty)
        Implements IDisposable

#Region "Private Fields"
        Private _wasDisposed As Boolean = False

        Private ReadOnly _graphics As Graphics
        ''' <summary>
        ''' This value is captured once in the constructor, and every restore writes it.
        ''' </summary>
        Private ReadOnly _originalValue As TProperty
        Private ReadOnly _propGet As Func(Of Graphics, TProperty)
        Private ReadOnly _propSet As Action(Of Graphics, TProperty)
#End Region

        Public Sub New(ByVal graphics As Graphics,
                       ByVal newValueToSet As TProperty,
                       ByVal propertyGetter As Func(Of Graphics, TProperty),
                       ByVal propertySetter As Action(Of Graphics, TProperty))
            _graphics = graphics
            _propGet = propertyGetter
            _propSet = propertySetter
            ' The getter runs before the setter, so the stored value is the caller's original. For
            ' example, with SmoothingMode at HighSpeed and a new value of AntiAlias, HighSpeed is
            ' kept and AntiAlias applied.
            _originalValue = _propGet(_graphics)
            _propSet(_graphics, newValueToSet)
        End Sub

#Region "Dispose"
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not _wasDisposed Then
                If disposing Then
                    _propSet(_graphics, _originalValue)
                End If
            End If
            ' The flag is set unconditionally, so repeated Dispose calls restore the value only
            ' once.
            _wasDisposed = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region
    End Class

    <Extension()>
    Public Function IsValid(ByVal graphics As Graphics) As Boolean
        ' The result is True only for a non-null Graphics whose compositing quality, pixel offset
        ' mode and smoothing mode are all other than Invalid. AndAlso stops at Nothing before any
        ' property is read.
        Return graphics IsNot Nothing AndAlso
               graphics.CompositingQuality <> Drawing2D.CompositingQuality.Invalid AndAlso
               graphics.PixelOffsetMode <> Drawing2D.PixelOffsetMode.Invalid AndAlso
               graphics.SmoothingMode <> Drawing2D.SmoothingMode.Invalid
    End Function

    <Extension()>
    Public Function SaveChanges(Of TProperty)(
ByVal graphics As Graphics,
ByVal newValueToSet As TProperty,
ByVal propertyGetter As Func(Of Graphics, TProperty),
ByVal propertySetter As Action(Of Graphics, TProperty)) As IDisposable

        If graphics Is Nothing OrElse propertyGetter Is Nothing OrElse propertySetter Is Nothing Then Return Nothing

        Return New ImplicitStateKeeper(Of TProperty)(graphics,
                                                     newValueToSet,
                                                     propertyGetter,
                                                     propertySetter)
    End Function

End Module
End Namespace
