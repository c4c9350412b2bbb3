Imports Microsoft.Dexterity.Bridge

Namespace VelveTia.TitaniumGP
Partial Public Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_btn_TGPVal_Copy As System.Windows.Forms.Button
    Friend WithEvents CO_Button4 As System.Windows.Forms.Button
    Friend WithEvents CO_rtfTGPValidate As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_rtfTGPValidateLine As System.Windows.Forms.RichTextBox

    Private Sub CO_btn_TGPVal_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btn_TGPVal_Copy.Click
        ' TextDataFormat.Text puts only plain text on the clipboard, so the box's rich-text
        ' formatting is not copied.
        Clipboard.SetText(CO_rtfTGPValidate.Text, TextDataFormat.Text)
    End Sub

    Private Sub CO_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_Button4.Click
        ' Copies the line-level results rather than the summary, also as plain text.
        Clipboard.SetText(CO_rtfTGPValidateLine.Text, TextDataFormat.Text)
    End Sub

End Class
End Namespace
