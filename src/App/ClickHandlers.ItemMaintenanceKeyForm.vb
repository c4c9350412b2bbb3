' Click handler that opens a key entry form without blocking, seeded with the item maintenance
' window's current item number.
Imports Dynamics
Imports System.Windows.Forms
Imports GPConnNet
Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ShowItemLookup(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim pFrm As New KeyEntryForm
        pFrm.Action = StringTable.ReadString(3650764)
        ' Surrounding spaces are trimmed from the field value before it becomes the key.
        pFrm.KeyValue = DictionaryAddIn.ItemMaintenanceWindow.ItemNumber.Value.Trim
        pFrm.PendingText = ""
        pFrm.Show()
    End Sub

End Class
End Namespace
