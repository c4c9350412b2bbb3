Namespace App
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkTGPValidate As CheckBox
    Friend WithEvents chkFreeVersion As CheckBox
    Friend WithEvents chkTGPRemember As CheckBox
    Friend WithEvents chkNextID As CheckBox
    Friend WithEvents chkSaveToExcel As CheckBox
    Friend WithEvents chkMenuCodeSearch As CheckBox
    Friend WithEvents chkCopyPaste As CheckBox
    Friend WithEvents chkElastic As CheckBox
    Friend WithEvents lblLicenseStatus As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtProductKey As TextBox
    Friend WithEvents btn_t_License As Button
    Friend WithEvents chkSelectAll As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents picSQLObjects As PictureBox
    Friend WithEvents pnlPurchase As daltaDex.advPanel
    Friend WithEvents btn_p_SaveRegistration As Button
    Friend WithEvents txtAccountNumber As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents picRegistrationStatus As PictureBox
    Friend WithEvents lblSQLServerVersion As Label
    Friend WithEvents pnlRegistration As daltaDex.advPanel
    Friend WithEvents Panel1 As daltaDex.advPanel
    Friend WithEvents pnlInstall As daltaDex.advPanel
    Friend WithEvents pnlLicense As daltaDex.advPanel
    Friend WithEvents pnlGroup As daltaDex.advPanel
    Friend WithEvents lblMessage As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents btn_t_Purchase As Button
    Friend WithEvents lblPurchaseOption As Label
    Friend WithEvents lbl_PurchaseMessage As Label
    Friend WithEvents lblPicInstructions As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chk_IL_Execute As CheckBox
    Friend WithEvents chk_IL_RemoteControl As CheckBox
    Friend WithEvents chk_IL_Validate As CheckBox
    Friend WithEvents chk_IL_FreeLicense As CheckBox
    Friend WithEvents chk_IL_Remember As CheckBox
    Friend WithEvents chk_IL_NextID As CheckBox
    Friend WithEvents chk_IL_SaveToExcel As CheckBox
    Friend WithEvents chk_IL_Search As CheckBox
    Friend WithEvents chk_IL_CopyPaste As CheckBox
    Friend WithEvents chk_IL_Elastic As CheckBox
    Friend WithEvents dgvLicenses As DataGridView
    Friend WithEvents picSSLSeal1 As PictureBox
    Friend WithEvents Label36 As Label
    Friend WithEvents tabPurchase As TabControl
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents btn_p_SubscriptionPortal As Button
    Friend WithEvents Label45 As Label
    Friend WithEvents Check1 As DataGridViewCheckBoxColumn
    Friend WithEvents InterID As DataGridViewTextBoxColumn
    Friend WithEvents Company As DataGridViewTextBoxColumn
    Friend WithEvents Status As DataGridViewTextBoxColumn
    Friend WithEvents Label46 As Label
End Class
End Namespace
