' Menu handler that opens a key entry form prefilled with the purchase order type and number
' currently in the entry window.
Namespace App

Partial Friend Class ClickHandlers

#Region " PURCHASE ORDER ENTRY WINDOW MENU EVENTS "

    Public Shared Sub OpenPurchaseOrderWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New KeyEntryForm With {.Action = StringTable.ReadString(2609694), .KeyValue = DictionaryAddIn.PoEntryWindow.PoType.Value.ToString().Trim(), .PendingText = DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString().Trim()}
        ' Show is modeless, so the handler returns without waiting for the form to close.
        frm.Show()
    End Sub

#End Region

End Class

End Namespace
