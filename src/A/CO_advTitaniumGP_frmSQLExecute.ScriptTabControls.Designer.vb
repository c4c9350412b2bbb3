Namespace A
Partial Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_lblVersion As System.Windows.Forms.Label
    Friend WithEvents CO_tcExecute As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabScript As System.Windows.Forms.TabPage
    Friend WithEvents CO_btnEditName As System.Windows.Forms.Button
    Friend WithEvents CO_lblExecuteOn As System.Windows.Forms.Label
    Friend WithEvents CO_cmbSPName As System.Windows.Forms.ComboBox
    Friend WithEvents CO_lblSPDescription As System.Windows.Forms.Label
    Friend WithEvents CO_Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CO_tabResults As System.Windows.Forms.TabPage
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_btnClear As System.Windows.Forms.Button
    Friend WithEvents CO_btnExecute As System.Windows.Forms.Button
    Friend WithEvents CO_btnConfig As System.Windows.Forms.Button
    Friend WithEvents CO_tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents CO_dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents CO_btnRefreshHistory As System.Windows.Forms.Button
    Friend WithEvents CO_chkRollback As System.Windows.Forms.CheckBox
    Friend WithEvents CO_tabHidden As System.Windows.Forms.TabControl
    Friend WithEvents CO_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CO_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CO_lblSP As System.Windows.Forms.Label
    Friend WithEvents CO_Label6 As System.Windows.Forms.Label
    Friend WithEvents CO_splitCResults As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabPageResults1 As System.Windows.Forms.TabPage
    Friend WithEvents CO_Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CO_Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CO_rtResults As System.Windows.Forms.RichTextBox
End Class
End Namespace
