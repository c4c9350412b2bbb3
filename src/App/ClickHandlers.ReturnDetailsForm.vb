' Opens a key-entry window filled with the return document id and return type currently shown in
' the RMA entry drop-down window.
Imports System.Data.SqlClient
Imports TenTec.Windows.iGridLib

Namespace App
Partial Friend Class ClickHandlers

#Region " Window Events."

    Public Shared Sub ShowReturnDetails(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim wForm As New KeyEntryForm With {.Action = StringTable.ReadString(1982300),
                                            .KeyValue = DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value.Trim,
                                            .PendingText = DictionaryAddIn.RmaEntryDropDownWindow.SvcReturnType.Value.Trim}
        ' Show opens the window without blocking, so the drop-down values are read only once, at
        ' the time of the click.
        wForm.Show()
    End Sub

    Public Shared Sub OnReturnEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


#End Region

End Class
End Namespace
