Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_btnCleanSQLJob As System.Windows.Forms.Button
    Friend WithEvents CO_txtCleanQty As System.Windows.Forms.TextBox
    Friend WithEvents CO_chkCleanRemember As System.Windows.Forms.CheckBox
    Friend WithEvents CO_dgvDataSize As System.Windows.Forms.DataGridView
    Friend WithEvents CO_txtRememberTable As System.Windows.Forms.TextBox
    Friend WithEvents CO_lblTable As System.Windows.Forms.Label
    Friend WithEvents CO_btnActivate As System.Windows.Forms.Button
    Friend WithEvents CO_btnDeactiv As System.Windows.Forms.Button
    Friend WithEvents CO_Label5 As System.Windows.Forms.Label
    Friend WithEvents CO_btnCollapseAll As System.Windows.Forms.Button
    Friend WithEvents CO_btnExpandAll As System.Windows.Forms.Button
    Friend WithEvents CO_ImageListControlDesk As System.Windows.Forms.ImageList
    Friend WithEvents CO_chkDisableInterceptSystemMessages As System.Windows.Forms.CheckBox
    Friend WithEvents CO_lvConfig As System.Windows.Forms.ListView
    Friend WithEvents CO_Label10 As System.Windows.Forms.Label
    Friend WithEvents CO_txtSQLTimeout As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnDashboardRefresh As System.Windows.Forms.Button
    Friend WithEvents CO_lblMessageD As System.Windows.Forms.Label
    Friend WithEvents CO_TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CO_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CO_Label22 As System.Windows.Forms.Label
    Friend WithEvents CO_dgvActivity As System.Windows.Forms.DataGridView
    Friend WithEvents CO_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CO_dgvLockedDocs As System.Windows.Forms.DataGridView
    Friend WithEvents CO_TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CO_dgvLockedBatches As System.Windows.Forms.DataGridView
End Class
End Namespace
