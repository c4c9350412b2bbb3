Namespace App

    ''' <summary>
    ''' The add-in's view of the machine it runs on, read by the session log and the file explorer
    ''' (VbFileServices.Name is the computer's name).
    ''' </summary>
    Friend NotInheritable Class AppContext
        Private Sub New()
        End Sub

        Friend Shared ReadOnly VbFileServices As New Microsoft.VisualBasic.Devices.Computer()
    End Class

End Namespace
