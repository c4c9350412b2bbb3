Namespace A
Partial Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_txt_Bill_Address1 As System.Windows.Forms.TextBox
    Friend WithEvents CO_txt_Bill_Company As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label26 As System.Windows.Forms.Label
    Friend WithEvents CO_Label27 As System.Windows.Forms.Label
    Friend WithEvents CO_tabPurchase As System.Windows.Forms.TabControl
    Friend WithEvents CO_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CO_btnPaySubscription As System.Windows.Forms.Button
    Friend WithEvents CO_TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CO_TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents CO_btn_p_SubscriptionPortal As System.Windows.Forms.Button
    Friend WithEvents CO_Label41 As System.Windows.Forms.Label
    Friend WithEvents CO_Label40 As System.Windows.Forms.Label
    Friend WithEvents CO_Label25 As System.Windows.Forms.Label
    Friend WithEvents CO_Label39 As System.Windows.Forms.Label
    Friend WithEvents CO_Label38 As System.Windows.Forms.Label
    Friend WithEvents CO_Label37 As System.Windows.Forms.Label
    Friend WithEvents CO_Label22 As System.Windows.Forms.Label
    Friend WithEvents CO_Label18 As System.Windows.Forms.Label
    Friend WithEvents CO_Label45 As System.Windows.Forms.Label
    Friend WithEvents CO_Check1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CO_InterID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_Company As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_btn_t_Splash As System.Windows.Forms.Button
    Friend WithEvents CO_Label46 As System.Windows.Forms.Label
    Friend WithEvents CO_TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CO_pnlSplash As System.Windows.Forms.Panel
    Friend WithEvents CO_btnCopyPaste As System.Windows.Forms.Button
    Friend WithEvents CO_btnNextID As System.Windows.Forms.Button
    Friend WithEvents CO_btnTGPExecute As System.Windows.Forms.Button
    Friend WithEvents CO_btnTGPValidate As System.Windows.Forms.Button
End Class
End Namespace
