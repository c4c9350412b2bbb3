' Handles a click by opening a key entry form for stock preparation, with its action text read
' from the string table.
Namespace App
Partial Friend Class ClickHandlers

  Public Shared Sub HandleOpenClick(
 ByVal sender As Object,
 ByVal e As System.EventArgs)
  Dim form = New KeyEntryForm With {
    .Action = StringTable.ReadString(1822289),
    .KeyValue = "AAC_INV_STOCK_PICKING",
     .PendingText = "Stock Preparation"}
      form.Show()

  End Sub


End Class
End Namespace
