' Provides a shared event handler that does nothing when raised.
Namespace App
Partial Friend Class ClickHandlers
    ''' <summary>
    ''' Its signature matches System.EventHandler, so AddHandler can attach it to any standard
    ''' event.
    ''' </summary>
    Public Shared Sub HandleEvent2(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
End Class
End Namespace
