Namespace A
    Partial Public Class CO_advTitaniumGP_frmRegistration
        Inherits Microsoft.Dexterity.Shell.DexUIForm

        Friend WithEvents CO_chkSaveToExcel As System.Windows.Forms.CheckBox
        Friend WithEvents CO_chkMenuCodeSearch As System.Windows.Forms.CheckBox
        Friend WithEvents CO_chkCopyPaste As System.Windows.Forms.CheckBox
        Friend WithEvents CO_chkElastic As System.Windows.Forms.CheckBox
        Friend WithEvents CO_lblLicenseStatus As System.Windows.Forms.Label
        Friend WithEvents CO_Label2 As System.Windows.Forms.Label
        Friend WithEvents CO_txtProductKey As System.Windows.Forms.TextBox
        Friend WithEvents CO_btn_t_License As System.Windows.Forms.Button
        Friend WithEvents CO_chkSelectAll As System.Windows.Forms.CheckBox
        Friend WithEvents CO_Label10 As System.Windows.Forms.Label
        Friend WithEvents CO_picSQLObjects As System.Windows.Forms.PictureBox
        Friend WithEvents CO_pnlPurchase As daltaDex.advPanel
        Friend WithEvents CO_btn_p_SaveRegistration As System.Windows.Forms.Button
        Friend WithEvents CO_txtAccountNumber As System.Windows.Forms.TextBox
        Friend WithEvents CO_Label20 As System.Windows.Forms.Label
        Friend WithEvents CO_picRegistrationStatus As System.Windows.Forms.PictureBox
        Friend WithEvents CO_lblSQLServerVersion As System.Windows.Forms.Label
        Friend WithEvents CO_pnlRegistration As daltaDex.advPanel
        Friend WithEvents CO_Panel1 As daltaDex.advPanel
        Friend WithEvents CO_pnlInstall As daltaDex.advPanel
        Friend WithEvents CO_pnlLicense As daltaDex.advPanel
        Friend WithEvents CO_pnlGroup As daltaDex.advPanel
        Friend WithEvents CO_lblMessage As System.Windows.Forms.Label
        Friend WithEvents CO_lblVersion As System.Windows.Forms.Label
        Friend WithEvents CO_btn_t_Purchase As System.Windows.Forms.Button
        Friend WithEvents CO_lblPurchaseOption As System.Windows.Forms.Label
        Friend WithEvents CO_lvProducts As System.Windows.Forms.ListView
    End Class

End Namespace
