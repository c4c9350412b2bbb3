' Declares a class whose base Load event gets an empty handler.
Namespace App
Friend Class SplashForm
    ''' <summary>
    ''' Runs on each Load but changes no state.
    ''' </summary>
    Private Sub SplashForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
