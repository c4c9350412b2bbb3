' Shared event handler for the partial class that reports any exception through TGPErrMsg, then
' rethrows it.
Imports Dynamics
Imports TGPResources
Imports VelveTia.TitaniumGP.Models

Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Bridge
Imports Dynamics.Forms.IV_Transfer_Entry
Imports Microsoft.Office.Interop


Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_InvTransferEntryPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            TGPErrMsg(ex, sender, e)
            ' Bare Throw keeps the original stack trace, so the caller still sees the failure
            ' after it is reported.
            Throw
        End Try

    End Sub

End Class
End Namespace
