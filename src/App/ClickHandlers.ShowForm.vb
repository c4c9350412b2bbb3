' Click handler that opens a new key entry form with empty key and pending text.
Namespace App

    Partial Friend Class ClickHandlers
        Public Shared Sub ShowForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Each click creates a separate form, with its action text read from the string table.
            Dim f As New KeyEntryForm With {.Action = StringTable.ReadString(3222091), .KeyValue = "", .PendingText = ""}
            CType(f, Control).Show()
        End Sub
    End Class

End Namespace
