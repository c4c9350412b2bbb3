' Stand-in for the Office core interop types (Microsoft.Office.Core) that the add-in names: MsoTriState and the
' workbook's built-in document properties (a property by name, with its Value). A plain stand-in.
Namespace Microsoft.Office.Core

    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoCTrue = 1
        msoTriStateMixed = -2
        msoTriStateToggle = -3
    End Enum

    Public Class DocumentProperties
        Private ReadOnly _items As New Dictionary(Of String, DocumentProperty)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>The property of that name; asking for one that is not there yet adds it.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As DocumentProperty
            Get
                Dim name As String = CStr(Index)
                Dim p As DocumentProperty = Nothing
                If Not _items.TryGetValue(name, p) Then
                    p = New DocumentProperty(name)
                    _items(name) = p
                End If
                Return p
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
    End Class

    Public Class DocumentProperty
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public Property Value As Object
    End Class

End Namespace
