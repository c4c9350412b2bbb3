' Opens a KeyEntryForm from a click event, prefilled with the trimmed item number and currency ID
' of DictionaryAddIn's SopEntryWindow.
Option Strict Off
Option Explicit On

Imports Microsoft.Dexterity.Bridge


Namespace App
Partial Friend Class ClickHandlers

#Region "Window Events"

    Public Shared Sub ShowCurrencyForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The Action text comes from the string table, and trimming removes padding from both
        ' field values before the form gets them.
        Dim f1 As New KeyEntryForm With {.Action = StringTable.ReadString(3024244), .KeyValue = DictionaryAddIn.SopEntryWindow.ItemNumber.Value.Trim, .PendingText = DictionaryAddIn.SopEntryWindow.CurrencyId.Value.Trim}
        f1.Show()
    End Sub

#End Region

End Class
End Namespace
