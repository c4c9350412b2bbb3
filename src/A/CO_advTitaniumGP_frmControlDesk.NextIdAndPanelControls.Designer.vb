Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_Label14 As System.Windows.Forms.Label
    Friend WithEvents CO_btnNextIDItem As System.Windows.Forms.Button
    Friend WithEvents CO_btnNextIDProspect As System.Windows.Forms.Button
    Friend WithEvents CO_btnNextIDVendor As System.Windows.Forms.Button
    Friend WithEvents CO_btnNextIDEmployee As System.Windows.Forms.Button
    Friend WithEvents CO_btnNextIDCustomer As System.Windows.Forms.Button
    Friend WithEvents CO_btnODRefresh As System.Windows.Forms.Button
    Friend WithEvents CO_lblMessage1 As System.Windows.Forms.Label
    Friend WithEvents CO_pnlRemember As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome10 As System.Windows.Forms.Button
    Friend WithEvents CO_pnlCloud As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome7 As System.Windows.Forms.Button
    Friend WithEvents CO_pnlValidate As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome9 As System.Windows.Forms.Button
    Friend WithEvents CO_DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CO_chkEnableSearch As System.Windows.Forms.CheckBox
    Friend WithEvents CO_Button5 As System.Windows.Forms.Button
    Friend WithEvents CO_btnComputerVision As System.Windows.Forms.Button
    Friend WithEvents CO_Label24 As System.Windows.Forms.Label
    Friend WithEvents CO_btnAddressValidation As System.Windows.Forms.Button
    Friend WithEvents CO_pnlDash As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome4 As System.Windows.Forms.Button
    Friend WithEvents CO_cTable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_cColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_cKey As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
