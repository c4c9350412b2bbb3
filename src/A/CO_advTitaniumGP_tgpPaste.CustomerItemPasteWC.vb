' Shared event handler that reports any exception with its sender and event arguments, then
' rethrows it.
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

        Public Shared Sub CO_CustomerItemPasteWC(ByVal sender As Object, ByVal e As EventArgs)

            Try

            Catch ex As Exception

                ErrorReporter.ReportException(ex, sender, e)

                ' Bare Throw keeps the original stack trace after reporting.
                Throw
            End Try

        End Sub

    End Class

End Namespace
