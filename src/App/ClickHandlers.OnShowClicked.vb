' Responds to a click by opening a new key-entry form with an action read from the string table
' and blank fields.
Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub OnShowClicked(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim keyEntry As New KeyEntryForm
            keyEntry.Action = StringTable.ReadString(1318870)
            keyEntry.KeyValue = ""
            keyEntry.PendingText = ""
            ' Show returns immediately, leaving the form open after the handler ends.
            keyEntry.Show()
        End Sub
    End Class
End Namespace
