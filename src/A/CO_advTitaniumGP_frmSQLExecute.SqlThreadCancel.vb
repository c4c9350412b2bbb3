' Cancels the form's SQL command held in CO_sCmd, reporting any error through ErrorReporter with
' the form and then rethrowing it.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "Calling form"
#End Region

#Region "SQL File Operations"

    Sub CO_SQLThread_Cancel()
        Try
            CO_sCmd.Cancel()
        Catch ex As Exception
            ErrorReporter.ReportException(ex, Me)
            ' Rethrowing after the report lets the caller still see the failed cancel.
            Throw
        End Try
    End Sub

    Private Sub CO_tmrSQLExec_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tmrSQLExec.Tick
        Try
        Catch ex As Exception
            ' The timer's sender and event args go into the report alongside the form.
            ErrorReporter.ReportException(ex, Me, sender, e)
            Throw
        End Try
    End Sub

#End Region

End Class
End Namespace
