Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label15 As System.Windows.Forms.Label
    Friend WithEvents CO_btnFileAttachments As System.Windows.Forms.Button
    Friend WithEvents CO_btnScreenshots As System.Windows.Forms.Button
    Friend WithEvents CO_pnlCheckUpdates As System.Windows.Forms.Panel
    Friend WithEvents CO_btn_Upd_AtTitaniumGP As System.Windows.Forms.Button
    Friend WithEvents CO_chkPerformUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnNewTGPFolder As System.Windows.Forms.Button
    Friend WithEvents CO_txtNewDLLLocation As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnHome11 As System.Windows.Forms.Button
    Friend WithEvents CO_FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CO_lblNewVersion As System.Windows.Forms.Label
    Friend WithEvents CO_btnTGPUpdate As System.Windows.Forms.Button
    Friend WithEvents CO_lblNewTGPMsg As System.Windows.Forms.Label
    Friend WithEvents CO_picNewTGP As System.Windows.Forms.PictureBox
    Friend WithEvents CO_pnlFileAttachments As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome12 As System.Windows.Forms.Button
    Friend WithEvents CO_btnGroupActivate As System.Windows.Forms.Button
    Friend WithEvents CO_vData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_vValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_Label13 As System.Windows.Forms.Label
    Friend WithEvents CO_chkIncReval As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkIncInvRecon As System.Windows.Forms.CheckBox
    Friend WithEvents CO_SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_tvwFreeSpace As System.Windows.Forms.TreeView
    Friend WithEvents CO_dgvLastBackup As System.Windows.Forms.DataGridView
End Class
End Namespace
