Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form


    Friend WithEvents CO_cForm As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents CO_flpButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CO_btnTGPRemember As System.Windows.Forms.Button
    Friend WithEvents CO_btnTGPValidate As System.Windows.Forms.Button
    Friend WithEvents CO_btnTheButton As System.Windows.Forms.Button
    Friend WithEvents CO_btnCloud As System.Windows.Forms.Button
    Friend WithEvents CO_btnNextID As System.Windows.Forms.Button
    Friend WithEvents CO_btnSearch As System.Windows.Forms.Button
    Friend WithEvents CO_btnDash As System.Windows.Forms.Button
    Friend WithEvents CO_btnFormConfig As System.Windows.Forms.Button
    Friend WithEvents CO_btnSystemConfig As System.Windows.Forms.Button
    Friend WithEvents CO_btnUserPreferences As System.Windows.Forms.Button
    Friend WithEvents CO_btnElasticDesigner As System.Windows.Forms.Button
    Friend WithEvents CO_btnSQLLibrary As System.Windows.Forms.Button
    Friend WithEvents CO_btnTGPExecute As System.Windows.Forms.Button
    Friend WithEvents CO_dgvValidate As System.Windows.Forms.DataGridView
    Friend WithEvents CO_lblMessage2 As System.Windows.Forms.Label
    Friend WithEvents CO_Label6 As System.Windows.Forms.Label
    Friend WithEvents CO_btnEnableRemember As System.Windows.Forms.Button
    Friend WithEvents CO_lblRememberCount As System.Windows.Forms.Label
    Friend WithEvents CO_grpRememberJob As System.Windows.Forms.GroupBox
    Friend WithEvents CO_cmbCleanType As System.Windows.Forms.ComboBox
End Class
End Namespace
