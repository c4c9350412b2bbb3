' Shared click handler that opens a key entry form, prefilled from the inventory transaction
' window's current document type and number.
Option Explicit On


Imports Dynamics
Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports Dynamics.Constants
Imports Microsoft.Dexterity.Shell
Imports System.Dynamic

Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ShowDocumentForm(ByVal sender As Object, ByVal e As EventArgs)

        ' Both window values are trimmed, so any leading or trailing padding is kept out of the
        ' form's key and pending text.
        Dim keyForm As New KeyEntryForm With {.Action = StringTable.ReadString(1052964), .KeyValue = DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString().Trim(), .PendingText = DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.Trim()}
        keyForm.Show()

    End Sub
End Class
End Namespace
