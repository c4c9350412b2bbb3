Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

        Public Shared Sub CO_CustomerItemPasteWC(ByVal e As Object, ByVal g As EventArgs)

            Try

            Catch ex As Exception

                ErrorReporter.ReportException(ex, e, g)

                ' Bare Throw passes the error on with its original stack trace.
                Throw
            End Try

        End Sub

    End Class

End Namespace
