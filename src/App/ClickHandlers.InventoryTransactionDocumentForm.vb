' Handles a click by opening a key entry form prefilled with the document type and number from the
' inventory transaction window.
Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ShowDocument( _
    ByVal sender As System.Object, _
  ByVal e As System.EventArgs)

        Dim entryForm As New KeyEntryForm
        With entryForm

            .Action = StringTable.ReadString(1256789)
            ' Both values are trimmed, so padding in the window fields doesn't carry into the
            ' form.
            .KeyValue = DictionaryAddIn. _
            IvTransactionWindow. _
            IvDocumentType.Value.ToString.Trim
            .PendingText = DictionaryAddIn. _
            IvTransactionWindow. _
            IvDocumentNumber.Value.Trim

        End With
        entryForm.Show()


    End Sub

End Class

End Namespace
