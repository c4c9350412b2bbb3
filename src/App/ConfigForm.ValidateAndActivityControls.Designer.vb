Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnNextIDEmployee As System.Windows.Forms.Button
    Friend WithEvents btnNextIDCustomer As System.Windows.Forms.Button
    Friend WithEvents btnODRefresh As System.Windows.Forms.Button
    Friend WithEvents lblMessage1 As System.Windows.Forms.Label
    Friend WithEvents pnlRemember As System.Windows.Forms.Panel
    Friend WithEvents pnlCloud As System.Windows.Forms.Panel
    Friend WithEvents pnlValidate As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents chkEnableSearch As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnComputerVision As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnAddressValidation As System.Windows.Forms.Button
    Friend WithEvents pnlDash As System.Windows.Forms.Panel
    Friend WithEvents cTable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cForm As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgvValidate As System.Windows.Forms.DataGridView
    Friend WithEvents lblMessage2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnEnableRemember As System.Windows.Forms.Button
    Friend WithEvents cmbCleanType As ComboBox
    Friend WithEvents btnCleanSQLJob As Button
    Friend WithEvents txtCleanQty As TextBox
    Friend WithEvents dgvDataSize As DataGridView
    Friend WithEvents txtRememberTable As TextBox
    Friend WithEvents lblTable As Label
    Friend WithEvents btnActivate As Button
    Friend WithEvents btnDeactiv As Button
    Friend WithEvents btnCollapseAll As Button
    Friend WithEvents btnExpandAll As Button
    Friend WithEvents ImageListControlDesk As ImageList
    Friend WithEvents chkDisableInterceptSystemMessages As CheckBox
    Friend WithEvents lvConfig As ListView
    Friend WithEvents Label10 As Label
    Friend WithEvents txtSQLTimeout As TextBox
    Friend WithEvents btnDashboardRefresh As Button
    Friend WithEvents lblMessageD As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label22 As Label
    Friend WithEvents dgvActivity As DataGridView
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents dgvLockedDocs As DataGridView
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents dgvLockedBatches As DataGridView
    Friend WithEvents Label1 As Label
End Class
End Namespace
