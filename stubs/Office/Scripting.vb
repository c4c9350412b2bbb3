' Stand-in for the Windows script runtime's Dictionary (ProgId "Scripting.Dictionary"), which the add-in creates with
' CreateObject. There is no COM here: CreateObject finds this class by its ProgId. It hands its work to a framework
' Dictionary; only the members the add-in calls.
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.Dictionary")>
    Public Class Dictionary
        Private ReadOnly _items As New Dictionary(Of Object, Object)

        ''' <summary>Adds a key and its item; a key that is already there is an error, as in the script runtime.</summary>
        Public Sub Add(ByVal Key As Object, ByVal Item As Object)
            If _items.ContainsKey(Key) Then Throw New ArgumentException("This key is already associated with an element of this collection")
            _items.Add(Key, Item)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
    End Class

End Namespace
