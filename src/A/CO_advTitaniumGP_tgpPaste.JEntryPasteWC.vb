Option Strict Off
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_JEntryPasteWC(ByVal e As Object, ByVal g As System.EventArgs)
        Try

        Catch ex As Exception
            TGPError(ex, e, g)
            ' Bare Throw rethrows the original exception, keeping its stack trace.
            Throw
        End Try
    End Sub

End Class
End Namespace
