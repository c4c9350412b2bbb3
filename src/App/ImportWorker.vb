Namespace App

    ''' <summary>
    ''' The thread the paste routines hold before they know whether a progress window is wanted: Idle
    ''' does nothing, and the routine replaces the thread with one that runs StartMainForm when the
    ''' import is long enough.
    ''' </summary>
    Friend NotInheritable Class ImportWorker
        Friend Shared ReadOnly Instance As New ImportWorker()

        Private Sub New()
        End Sub

        Friend Sub Idle()
        End Sub
    End Class

End Namespace
