Namespace App
Partial Friend Class DetailsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents tcExecute As System.Windows.Forms.TabControl
    Friend WithEvents tabScript As System.Windows.Forms.TabPage
    Friend WithEvents btnEditName As System.Windows.Forms.Button
    Friend WithEvents lblExecuteOn As System.Windows.Forms.Label
    Friend WithEvents cmbSPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblSPDescription As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabResults As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents btnRefreshHistory As System.Windows.Forms.Button
    Friend WithEvents chkRollback As System.Windows.Forms.CheckBox
    Friend WithEvents tabHidden As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblSP As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents splitCResults As SplitContainer
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tabPageResults1 As TabPage
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents rtResults As RichTextBox
    Friend WithEvents btnExcel As Button
    Friend WithEvents btnShowSQL As Button
    Friend WithEvents ServiceProviderTree As TreeView
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txtSPName As TextBox
    Friend WithEvents picShowSPs As PictureBox
    Friend WithEvents ListAll As ListView
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents btnCancel As Button
End Class
End Namespace
