' Shared event handler with the standard sender and event-argument signature, which routes any
' exception to a common handler and then rethrows it.
Option Strict Off
Imports System
Imports Dynamics
Imports Microsoft.Dexterity.Bridge
Imports System.Windows.Forms
Imports Dynamics.ArithmeticHelper

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_PMManualPaymentsPasteWC(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As System.Exception
            ExceptionHandling.HandleException(ex, sender, e)
            ' A bare Throw keeps the original stack trace and still lets the caller see the
            ' failure.
            Throw
        End Try
    End Sub

End Class
End Namespace
