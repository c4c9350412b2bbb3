' A shared event handler reports any exception with its sender and event arguments, then rethrows
' it.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_ItemCurrencyPasteWC(ByVal sender As Object, ByVal e As EventArgs)
        Try

        Catch de As Exception
            ErrorReporter.Report(de, sender, e)
            ' A bare Throw keeps the original stack trace for callers.
            Throw
        End Try
    End Sub

End Class
End Namespace
