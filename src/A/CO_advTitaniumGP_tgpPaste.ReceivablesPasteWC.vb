Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Bridge
Imports System.Security
Imports System.Security.Permissions
Imports System.Windows.Forms

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ReceivablesPasteWC(ByVal e As Object, ByVal g As EventArgs)


        Try
        Catch ex As Exception
            ExceptionHandling.HandleException(ex, e, g)
            ' Bare Throw rethrows the same exception with its original stack trace, after logging.
            Throw
        End Try

    End Sub

End Class
End Namespace
