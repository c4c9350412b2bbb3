' Shared event handler that passes any exception to COMsgLog with its sender and event arguments,
' then rethrows it.
Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Win32
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_ActMaintPasteWC(ByVal sender As Object, ByVal e As EventArgs)
        Try


        Catch ex As Exception
            Call COMsgLog(ex, sender, e)
            ' A bare Throw keeps the original stack trace, so callers still see the failure after
            ' it is logged.
            Throw
        End Try
    End Sub


End Class
End Namespace
