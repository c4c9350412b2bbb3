' Shared event handler that passes any exception, with its sender and event arguments, to
' ExceptionHandling.HandleException and then rethrows it to the caller.
Imports Microsoft.Win32
Imports Dynamics
Imports System
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ReceivingsEntryPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            ExceptionHandling.HandleException(ex, sender, e)
            ' A bare Throw rethrows the same exception with its original stack trace once
            ' HandleException returns.
            Throw
        End Try
    End Sub


End Class
End Namespace
