' Handles a lookup click by opening a key-entry form preset with a string-table action and the
' trimmed vendor item number.
Namespace App
    Partial Friend Class ClickHandlers
        #Region "your code"
        Public Shared Sub HandleLookupClick(sender As Object, e As EventArgs)

            Dim I_Formular = StringTable.ReadString(3148250)

            Dim ItemNum As String
            ' Leading and trailing whitespace is removed before this becomes the form's key.
            ItemNum = DictionaryAddIn.VI_Vendor_Item_Number.ItemNumber.Value.Trim()

            Dim G_Form As New KeyEntryForm()
            G_Form.Action = I_Formular
            G_Form.KeyValue = ItemNum
            G_Form.PendingText = ""

            G_Form.Show()

        End Sub
        #End Region
    End Class
End Namespace
