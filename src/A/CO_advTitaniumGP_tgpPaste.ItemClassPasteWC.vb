' Shared event handler with the standard sender and EventArgs signature; any exception it catches
' is reported along with those arguments, then rethrown.
Option Strict Off
Option Explicit On
Imports System
Imports Dynamics
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Namespace A
Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ItemClassPasteWC(ByVal sender As Object, ByVal e As EventArgs)
        Try

        Catch myException As Exception
            ErrorReporter.ReportException(myException, sender, e)
            ' A bare Throw keeps the original stack trace, so the caller still sees the failure
            ' after it has been reported.
            Throw
        End Try
    End Sub

End Class
End Namespace
