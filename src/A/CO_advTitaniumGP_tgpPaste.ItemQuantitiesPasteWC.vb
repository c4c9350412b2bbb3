' Shared event handler whose exceptions go to Trap, along with sender and arguments, before being
' rethrown.
Imports Microsoft.VisualBasic
Imports System
Imports System.Convert
Imports System.Net.Mail
Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    ' specific events' functions
    Public Shared Sub CO_ItemQuantitiesPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Trap(ex, sender, e)
            ' Bare Throw keeps the original stack trace.
            Throw
        End Try
    End Sub

End Class
End Namespace
