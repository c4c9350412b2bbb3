' Supplies StringTable texts by numeric key: a fixed table caption, and a click handler opening a
' key-entry form with an empty key.
Namespace App
Partial Friend Class ClickHandlers

    Public Shared Function GetTableCaption(pDTCurrentTransaction As DataTable) As String

        ' The passed table is never read, so every call returns the same caption.
        GetTableCaption = StringTable.ReadString(885934)

    End Function

    Public Shared Sub ShowNotice(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim _dr As New KeyEntryForm() With {
            .Action = StringTable.ReadString(2933127),
            .KeyValue = ""
        }
        _dr.Show()
    End Sub

End Class
End Namespace
