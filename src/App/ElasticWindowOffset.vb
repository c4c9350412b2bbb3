' Holds a position and a size as two editable properties. The Description, Category and
' DefaultValue attributes shape how a property grid lists and describes them.
Imports System.ComponentModel

Namespace App
Friend Class ElasticWindowOffset

    Private _position As Point
    Private _size As System.Drawing.Size

    ''' <summary>
    ''' The four integers are stored as one Point and one Size, so the two properties always reflect
    ''' these constructor arguments until they are set.
    ''' </summary>
    Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer)
        _position = New Point(left, top)
        _size = New System.Drawing.Size(width, height)
    End Sub

    ''' <summary>
    ''' Both properties are grouped under the same category when shown in a property grid.
    ''' </summary>
    <Description("Left adjustment")>
    <Category("Global Settings")>
    <DefaultValue(0)>
    Public Property Position() As Point
        Get
            Return _position
        End Get
        Set(value As Point)
            _position = value
        End Set
    End Property

    <DefaultValue(0)>
    <Category("Global Settings")>
    <Description("Top adjustment")>
    Public Property Size() As System.Drawing.Size
        Get
            Return _size
        End Get
        Set(value As System.Drawing.Size)
            _size = value
        End Set
    End Property

End Class
End Namespace
