Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Win32
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_ActMaintPasteWC(ByVal e As Object, ByVal g As EventArgs)
        Try


        Catch ex As Exception
            Call COMsgLog(ex, e, g)
            ' Bare Throw rethrows the same exception, keeping its original stack trace.
            Throw
        End Try
    End Sub


End Class
End Namespace
