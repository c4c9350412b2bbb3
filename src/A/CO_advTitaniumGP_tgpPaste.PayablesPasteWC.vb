Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_PayablesPasteWC(ByVal e As Object, ByVal g As System.EventArgs)
        Try

        Catch ex As Exception
            ExceptionReporter.ReportException(ex, e, g)
            ' Bare Throw keeps the original stack trace after reporting.
            Throw
        End Try

    End Sub
End Class
End Namespace
