' Closes this Dexterity shell form when CO_Button1 is clicked, and declares two more buttons
' WithEvents.
Namespace A
Partial Public Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' WithEvents lets these buttons' events be bound by Handles clauses.
    ''' </summary>
    Friend WithEvents CO_btn_TGPVal_Copy As System.Windows.Forms.Button
    Friend WithEvents CO_Button4 As System.Windows.Forms.Button

    Private Sub CO_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_Button1.Click
        Me.Close()
    End Sub

End Class
End Namespace
