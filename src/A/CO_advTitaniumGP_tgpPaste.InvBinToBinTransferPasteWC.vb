' Shared handler with the standard sender and EventArgs signature that reports any caught
' exception, then passes it on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Dynamics = Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_InvBinToBinTransferPasteWC(ByVal sender As Object, ByVal e As EventArgs)
        Try
        Catch ex As Exception
            ExceptionReporter.ReportException(ex, sender, e)
            ' A bare Throw rethrows the same exception with its original stack trace after
            ' reporting.
            Throw
        End Try
    End Sub


End Class
End Namespace
