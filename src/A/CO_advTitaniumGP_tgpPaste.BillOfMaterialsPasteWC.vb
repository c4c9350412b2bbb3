Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_BillOfMaterialsPasteWC(ByVal e As Object, ByVal g As System.EventArgs)
        Try

        Catch ex As Exception
            ExceptionHandling.HandleException(ex, e, g)
            ' Bare Throw rethrows after logging, keeping the original stack trace.
            Throw
        End Try
    End Sub

End Class
End Namespace
