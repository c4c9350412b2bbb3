' Handles a click by opening a key entry form prefilled with the item window's trimmed item
' number.
Namespace App
Partial Friend Class ClickHandlers
    Public Shared Sub ShowItemNumberForm2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim form As New KeyEntryForm() With {.Action = StringTable.ReadString(3681513), .KeyValue = (DictionaryAddIn.ItemWindow.ItemNumber.Value.Trim()), .PendingText = String.Empty}
        ' Show opens the form without blocking, so the handler returns while the form stays open.
        form.Show()
    End Sub
End Class
End Namespace
