Namespace A
Partial Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_lbl_PurchaseMessage As System.Windows.Forms.Label
    Friend WithEvents CO_Label23 As System.Windows.Forms.Label
    Friend WithEvents CO_Label24 As System.Windows.Forms.Label
    Friend WithEvents CO_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CO_chk_IL_Execute As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_RemoteControl As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_Validate As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_FreeLicense As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_Remember As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_NextID As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_SaveToExcel As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_Search As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_CopyPaste As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chk_IL_Elastic As System.Windows.Forms.CheckBox
    Friend WithEvents CO_dgvLicenses As System.Windows.Forms.DataGridView
    Friend WithEvents CO_picSSLSeal1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_Label36 As System.Windows.Forms.Label
    Friend WithEvents CO_txt_Bill_Email As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label35 As System.Windows.Forms.Label
    Friend WithEvents CO_txt_Bill_Phone As System.Windows.Forms.TextBox
    Friend WithEvents CO_txt_Bill_Country As System.Windows.Forms.TextBox
    Friend WithEvents CO_txt_Bill_Postal As System.Windows.Forms.TextBox
    Friend WithEvents CO_txt_Bill_State As System.Windows.Forms.TextBox
    Friend WithEvents CO_txt_Bill_City As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label30 As System.Windows.Forms.Label
    Friend WithEvents CO_Label31 As System.Windows.Forms.Label
    Friend WithEvents CO_Label32 As System.Windows.Forms.Label
    Friend WithEvents CO_Label33 As System.Windows.Forms.Label
    Friend WithEvents CO_Label34 As System.Windows.Forms.Label
    Friend WithEvents CO_txt_Bill_LastName As System.Windows.Forms.TextBox
    Friend WithEvents CO_txt_Bill_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label28 As System.Windows.Forms.Label
    Friend WithEvents CO_Label29 As System.Windows.Forms.Label
End Class
End Namespace
