' Shared event handler that reports any exception to ExceptionHandling.HandleException with its
' sender and event arguments.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
#Region "Inventory_Transactions"
#Region "Inventory_Transaction_Entry - Paste from Clipboard button click event"

    Public Shared Sub CO_InvTransactionEntryPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            ExceptionHandling.HandleException(ex, sender, e)
            ' A bare Throw keeps the original stack trace for callers.
            Throw
        End Try
    End Sub

#End Region
#End Region
End Class
End Namespace
