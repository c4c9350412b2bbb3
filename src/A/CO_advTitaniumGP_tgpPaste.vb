' Holds a shared CO_RECT field and an event-handler-shaped routine that reports any exception
' through ExceptionHandling and then rethrows it.
Option Explicit On 

Imports A.CO_advTitaniumGP_TitaniumGP.CO_RECT
Imports A.CO_advTitaniumGP_TitaniumGP

Imports System.Object
Imports Microsoft.Win32


Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Private Shared CO_r As CO_advTitaniumGP_TitaniumGP.CO_RECT

    Public Shared Sub CO_InternetAddressPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
        Catch x As Exception
            ExceptionHandling.HandleException(x, sender, e)
            ' A bare Throw rethrows the same exception with its original stack trace, so the
            ' caller still sees the failure after it is reported.
            Throw
        End Try
    End Sub

End Class
End Namespace
