' Closes the grid form whenever it loses focus, unless less than a second has passed since
' CO_tStartTime, and sets a reposition flag before closing.
#Region " Imports "

Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary

#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_frmGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_frmGrid_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Dim ts As TimeSpan = Now() - CO_tStartTime

        ' Deactivation within 1000 ms is ignored, so a focus loss 800 ms after CO_tStartTime
        ' leaves the form open, while one at 1500 ms closes it.
        If ts.TotalMilliseconds > 1000 Then

            ' The flag is raised before Close runs.
            CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = True


            Me.Close()

        End If
    End Sub

End Class
End Namespace
