' Shared event handler that reports any exception with its sender and event arguments, then
' rethrows it.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_PayablesPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            ExceptionReporter.ReportException(ex, sender, e)
            ' A bare Throw keeps the original stack trace, so callers still see the failure after
            ' reporting.
            Throw
        End Try

    End Sub
End Class
End Namespace
