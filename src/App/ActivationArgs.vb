Namespace App

    ''' <summary>
    ''' The data of a note chosen in a notes list, as the ActivateOrOpen handlers read it: the note's
    ''' record id.
    ''' </summary>
    Friend Class ActivationArgs
        Inherits EventArgs

        Public Sub New(ByVal recordId As Integer)
            Me.RecordId = recordId
        End Sub

        Public ReadOnly Property RecordId As Integer
    End Class

End Namespace
