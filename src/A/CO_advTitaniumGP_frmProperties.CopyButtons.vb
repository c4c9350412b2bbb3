' Copies the plain text of one of two rich-text boxes to the clipboard when its button is clicked,
' leaving the clipboard unchanged if that box is empty.
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_btn_TGPVal_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btn_TGPVal_Copy.Click
        ' Clipboard.SetText throws on an empty string, so this guard skips the copy instead.
        If Not String.IsNullOrEmpty(CO_rtfTGPValidate.Text) Then
            Clipboard.SetText(CO_rtfTGPValidate.Text, TextDataFormat.Text)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same empty-text guard as the handler above.
    ''' </summary>
    Private Sub CO_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_Button4.Click
        If Not String.IsNullOrEmpty(CO_rtfTGPValidateLine.Text) Then
            Clipboard.SetText(CO_rtfTGPValidateLine.Text, TextDataFormat.Text)
        End If
    End Sub

End Class
End Namespace
