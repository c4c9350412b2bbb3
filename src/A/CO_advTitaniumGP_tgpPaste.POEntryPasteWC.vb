' Shared event handler that passes any exception to HandleUnexpectedError and then rethrows it.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

   Public Shared Sub CO_POEntryPasteWC(ByVal sender As Object, ByVal e As EventArgs)
      Try

      Catch _
      ex As System.Exception

         HandleUnexpectedError(ex, sender, e)
         ' A bare Throw keeps the original stack trace for callers.
         Throw

      End Try

   End Sub

End Class


End Namespace
