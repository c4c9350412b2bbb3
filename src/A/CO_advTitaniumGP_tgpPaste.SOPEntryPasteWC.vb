Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_SOPEntryPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            ' Logged before rethrowing, so the error stays recorded even if callers swallow it.
            A.CO_advTitaniumGP_tgpLog.tgLogError(ex, sender, e)
            ' Bare Throw keeps the original stack trace.
            Throw ' It is recommended to capture specific errors caught by this Exception object and code specific handling based on type
        End Try
    End Sub
End Class
End Namespace
