' Handles a click by opening a key entry form filled in from the inventory transaction window's
' document type and number.
Namespace App
Partial Friend Class ClickHandlers


    Public Shared Sub OnShowDocumentClicked(sender As System.Object, e As System.EventArgs)

        Dim entryForm As New KeyEntryForm()
        entryForm.Action = StringTable.ReadString(1232792)
        ' The type's value is turned into text before trimming, while the number is trimmed as it
        ' is.
        entryForm.KeyValue = DictionaryAddIn.IvTransactionEntryWindow.IvDocumentType.Value.ToString().Trim

        entryForm.PendingText = DictionaryAddIn.IvTransactionEntryWindow.IvDocumentNumber.Value.Trim


        entryForm.Show()
    End Sub


End Class
End Namespace
