Namespace A
Partial Class CO_advTitaniumGP_frmSQLLibrary
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CO_SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_txtTGPEDescription As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtTGPEScript As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_txtSQLTitle As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtSPSearch As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnClear As System.Windows.Forms.Button
    Friend WithEvents CO_Button2 As System.Windows.Forms.Button
    Friend WithEvents CO_btnReload As System.Windows.Forms.Button
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
    Friend WithEvents CO_btnSave As System.Windows.Forms.Button
    Friend WithEvents CO_ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_btnShowScript As System.Windows.Forms.Button
    Friend WithEvents CO_Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CO_tabSQLProperties As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabProperties As System.Windows.Forms.TabPage
    Friend WithEvents CO_tvScripts As System.Windows.Forms.TreeView
    Friend WithEvents CO_tabAdd As System.Windows.Forms.TabPage
    Friend WithEvents CO_btnActivate As System.Windows.Forms.Button
End Class
End Namespace
