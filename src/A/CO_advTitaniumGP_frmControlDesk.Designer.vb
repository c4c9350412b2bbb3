Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_pnlHome As System.Windows.Forms.Panel
    Friend WithEvents CO_lblVersion As System.Windows.Forms.Label
    Friend WithEvents CO_btnRegistration As System.Windows.Forms.Button
    Friend WithEvents CO_pnlUser As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome1 As System.Windows.Forms.Button
    Friend WithEvents CO_Label20 As System.Windows.Forms.Label
    Friend WithEvents CO_txtSince As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtSessionID As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label19 As System.Windows.Forms.Label
    Friend WithEvents CO_Label18 As System.Windows.Forms.Label
    Friend WithEvents CO_Label17 As System.Windows.Forms.Label
    Friend WithEvents CO_txtName As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents CO_chkHideCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CO_pnlConfig As System.Windows.Forms.Panel
    Friend WithEvents CO_btnExcelLocation As System.Windows.Forms.Button
    Friend WithEvents CO_txtSaveToExcelLoc As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label7 As System.Windows.Forms.Label
    Friend WithEvents CO_lblSSQLObjects As System.Windows.Forms.Label
    Friend WithEvents CO_btnReloadSQLObjects As System.Windows.Forms.Button
    Friend WithEvents CO_chkTitaniumGP As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnHome2 As System.Windows.Forms.Button
    Friend WithEvents CO_pnlForms As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome3 As System.Windows.Forms.Button
    Friend WithEvents CO_pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome5 As System.Windows.Forms.Button
    Friend WithEvents CO_pnlNextID As System.Windows.Forms.Panel
End Class
End Namespace
