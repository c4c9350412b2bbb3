' A shared handler with the standard sender and EventArgs signature, whose failures are reported
' and then rethrown.
Imports Dynamics
Imports System.Data.SqlClient
Imports System.Object
Imports System.String

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

#Region " Process InTransitTransfer Paste from External EXcel Detail Scrrn "

        Public Shared Sub CO_InTransitTransferPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

            Catch ex As Exception
                ' Passes sender and e along so the report carries the event context.
                ErrorReporter.ReportException(ex, sender, e)
                ' Bare Throw rethrows with the original stack trace intact.
                Throw
            End Try
        End Sub

#End Region

    End Class
End Namespace
