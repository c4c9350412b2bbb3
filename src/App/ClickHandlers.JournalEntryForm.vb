' Handles a click by opening a KeyEntryForm whose action comes from the string table and whose key
' is the current journal entry value, trimmed.
Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ShowJournalEntry(sender As Object, e As EventArgs)


        ' Neither sender nor e is read; both properties are set here before Show is called.
        Dim p As New KeyEntryForm With
                            {
            .Action = StringTable.ReadString(2794618),
            .KeyValue = DictionaryAddIn.TransactionEntry.JournalEntry.Value.ToString.Trim}
        p.Show()
    End Sub

End Class
End Namespace
