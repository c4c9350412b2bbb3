Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnRegistration As System.Windows.Forms.Button
    Friend WithEvents pnlUser As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSince As System.Windows.Forms.TextBox
    Friend WithEvents txtSessionID As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents chkHideCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents pnlConfig As System.Windows.Forms.Panel
    Friend WithEvents btnExcelLocation As System.Windows.Forms.Button
    Friend WithEvents txtSaveToExcelLoc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSSQLObjects As System.Windows.Forms.Label
    Friend WithEvents btnReloadSQLObjects As System.Windows.Forms.Button
    Friend WithEvents chkTitaniumGP As System.Windows.Forms.CheckBox
    Friend WithEvents pnlForms As System.Windows.Forms.Panel
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents pnlNextID As System.Windows.Forms.Panel
    Friend WithEvents pnltheButton As System.Windows.Forms.Panel
    Friend WithEvents grpFormElastic As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkElasticNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkTGPRemember As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddressValidation As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTopPlus As System.Windows.Forms.TextBox
    Friend WithEvents cmbElasticSize As System.Windows.Forms.ComboBox
    Friend WithEvents chkDocktoParent As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents chkWindowProperties As System.Windows.Forms.CheckBox
    Friend WithEvents chkElasticDataForm As System.Windows.Forms.CheckBox
    Friend WithEvents lblSecurityWarning2 As System.Windows.Forms.Label
    Friend WithEvents chkEnableNextId As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableElastic As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableSaveToExcel As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnablePaste As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableCopy As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnNextIDItem As System.Windows.Forms.Button
    Friend WithEvents btnNextIDProspect As System.Windows.Forms.Button
    Friend WithEvents btnNextIDVendor As System.Windows.Forms.Button

End Class
End Namespace
