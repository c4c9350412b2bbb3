' Opens a key entry form filled in with the document type and number currently shown in the entry
' window.
Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ShowSopLookup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim keyForm As New KeyEntryForm
        With keyForm
            .Action = StringTable.ReadString(2092823)
            ' Both field values are trimmed, so surrounding spaces never reach the form.
            .KeyValue = DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString.Trim
            .PendingText = DictionaryAddIn.EntryWindow.SopNumber.Value.ToString.Trim
        End With
        keyForm.Show()
    End Sub
End Class
End Namespace
