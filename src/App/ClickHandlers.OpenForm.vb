' Click handler that opens a new key entry form with an action text from the string table and a
' blank key.
Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub OpenForm(ByVal sender As Object, ByVal e As EventArgs)
            Call New KeyEntryForm() With {.Action = StringTable.ReadString(3368941), .KeyValue = ""}.Show()
        End Sub

    End Class
End Namespace
