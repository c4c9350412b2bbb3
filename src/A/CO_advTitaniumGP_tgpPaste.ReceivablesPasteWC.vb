' Shared event handler whose errors go to ExceptionHandling.HandleException and are then rethrown.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Bridge
Imports System.Security
Imports System.Security.Permissions
Imports System.Windows.Forms

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ReceivablesPasteWC(ByVal sender As Object, ByVal e As EventArgs)


        Try
        Catch ex As Exception
            ExceptionHandling.HandleException(ex, sender, e)
            ' Bare Throw keeps the original stack trace, so the caller still sees the failure.
            Throw
        End Try

    End Sub

End Class
End Namespace
