Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_btnHome6 As System.Windows.Forms.Button
    Friend WithEvents CO_pnltheButton As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome8 As System.Windows.Forms.Button
    Friend WithEvents CO_grpFormElastic As System.Windows.Forms.GroupBox
    Friend WithEvents CO_Label11 As System.Windows.Forms.Label
    Friend WithEvents CO_chkElasticNotes As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkTGPRemember As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkAddressValidation As System.Windows.Forms.CheckBox
    Friend WithEvents CO_Label9 As System.Windows.Forms.Label
    Friend WithEvents CO_txtTopPlus As System.Windows.Forms.TextBox
    Friend WithEvents CO_cmbElasticSize As System.Windows.Forms.ComboBox
    Friend WithEvents CO_chkDocktoParent As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkAutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkWindowProperties As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkElasticDataForm As System.Windows.Forms.CheckBox
    Friend WithEvents CO_lblSecurityWarning2 As System.Windows.Forms.Label
    Friend WithEvents CO_chkEnableNextId As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkEnableElastic As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkEnableSaveToExcel As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkEnablePaste As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkEnableCopy As System.Windows.Forms.CheckBox
End Class
End Namespace
