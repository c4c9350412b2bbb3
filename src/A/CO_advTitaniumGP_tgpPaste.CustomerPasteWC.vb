' Shared event handler that hands any exception, with its sender and event arguments, to
' CO_advTitaniumGP_Error.Catching and then rethrows it.
Imports Dynamics
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Dynamics.Constants
Imports GPConnNet
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_CustomerPasteWC(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            CO_advTitaniumGP_Error.Catching(ex, sender, e)
            ' A bare Throw keeps the original stack trace, so the caller still receives the
            ' failure after it has been handed on.
            Throw
        End Try
    End Sub
End Class
End Namespace
