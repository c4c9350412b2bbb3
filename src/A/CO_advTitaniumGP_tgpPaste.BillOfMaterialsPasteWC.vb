' Shared event handler with an empty Try block; any exception goes to ExceptionHandling, then
' propagates.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_BillOfMaterialsPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            ExceptionHandling.HandleException(ex, sender, e)
            ' Bare Throw keeps the original stack trace for callers.
            Throw
        End Try
    End Sub

End Class
End Namespace
