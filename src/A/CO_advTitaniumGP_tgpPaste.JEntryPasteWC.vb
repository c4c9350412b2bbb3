' Shared event handler that passes any exception from its Try block to TGPError, then rethrows it.
Option Strict Off
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_JEntryPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            TGPError(ex, sender, e)
            ' A bare Throw keeps the original stack trace, so the caller still sees the failure.
            Throw
        End Try
    End Sub

End Class
End Namespace
