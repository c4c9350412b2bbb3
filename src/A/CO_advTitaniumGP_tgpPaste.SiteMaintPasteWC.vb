Imports System.Data.SqlClient
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_SiteMaintPasteWC(ByVal e As Object, ByVal g As System.EventArgs)
        Try
        Catch err As Exception
            ErrorReporter.ReportException(err, e, g)
            ' Bare Throw keeps the original stack trace for the caller.
            Throw 'Bubble up
        End Try
    End Sub

End Class
End Namespace
