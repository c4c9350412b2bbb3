Namespace daltaDex
''' <summary>
''' Raised by advNotes when a note row is chosen: the note's row id (CO_RowID, -1 for a row with
''' no id) and the notes control's Source. It is A's NoteSelected event data, which A's handlers take.
''' </summary>
Public Class NoteSelectedEventArgs
    Inherits A.CO_advTitaniumGP_NoteSelectedEventArgs

    Public Property Source As String

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal rowId As Integer, ByVal source As String)
        MyBase.New(rowId)
        Me.Source = source
    End Sub
End Class

''' <summary>
''' Raised by advNotes when a new note is asked for; it carries no data.
''' </summary>
Public Class NewNoteEventArgs
    Inherits A.CO_advTitaniumGP_NewNoteEventArgs
End Class

''' <summary>
''' Raised by advNotes when its list is to be loaded again; it carries no data.
''' </summary>
Public Class RefreshNotesEventArgs
    Inherits EventArgs
End Class
End Namespace
