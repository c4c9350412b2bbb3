' Shared event handler that passes any exception to ShowErrorInLaanguage, then rethrows it.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ItemVendorPasteWC(ByVal sender As Object, ByVal e As EventArgs)

        Try

        Catch ex As Exception
            ShowErrorInLaanguage(ex, sender, e)
            ' A bare Throw keeps the original stack trace while the caller still sees the failure.
            Throw
        End Try

    End Sub

End Class
End Namespace
