' Provides a shared event handler that passes any exception, with its sender and event arguments,
' to AddAdvException and then rethrows it.
Option Strict Off
Option Explicit On

Imports System.Data.SqlTypes
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

Namespace VelveTia
Partial Public Class CO_advTitaniumGP_tgpPaste


    Public Shared Sub CO_CustomerAddressPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As System.Exception
            VelveTia.CO.CO_App.AddAdvException(ex, sender, e)
            ' A bare Throw keeps the original stack trace, so callers still receive the failure.
            Throw
        End Try
    End Sub

End Class
End Namespace
