' Shared event-handler routine that passes any caught exception, with its sender and event
' arguments, to ErrorReporter, then rethrows it.
Imports System.Data.SqlClient
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_SiteMaintPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
        Catch err As Exception
            ErrorReporter.ReportException(err, sender, e)
            ' A bare Throw rethrows the same exception, so callers still see the original stack
            ' trace.
            Throw 'Bubble up
        End Try
    End Sub

End Class
End Namespace
