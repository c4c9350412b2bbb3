Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pnlCheckUpdates As System.Windows.Forms.Panel
    Friend WithEvents btn_Upd_AtTitaniumGP As System.Windows.Forms.Button
    Friend WithEvents chkPerformUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents btnNewTGPFolder As System.Windows.Forms.Button
    Friend WithEvents txtNewDLLLocation As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblNewVersion As System.Windows.Forms.Label
    Friend WithEvents NewFolderMessageLabel As System.Windows.Forms.Label
    Friend WithEvents NewFolderPicture As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFileAttachments As System.Windows.Forms.Panel
    Friend WithEvents btnGroupActivate As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkIncReval As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncInvRecon As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvwFreeSpace As System.Windows.Forms.TreeView
    Friend WithEvents dgvLastBackup As System.Windows.Forms.DataGridView
    Friend WithEvents pnlPurchase As System.Windows.Forms.Panel
    Friend WithEvents pnlPasswordReset As System.Windows.Forms.Panel
    Friend WithEvents btnStartPasswordReset As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCopyRecipients As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tabTGPEmail As System.Windows.Forms.TabPage
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents btnTestEmail1 As System.Windows.Forms.Button
    Friend WithEvents txtTGPPwdResetEmailTest As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents advPnlUserPreferences As daltaDex.advPanel
    Friend WithEvents chkDisableGreetings As System.Windows.Forms.CheckBox
    Friend WithEvents advPnlRemember As daltaDex.advPanel
    Friend WithEvents StateImageList As System.Windows.Forms.ImageList
    Friend WithEvents advPnlPurchase As daltaDex.advPanel
    Friend WithEvents advPnlFormConfig As daltaDex.advPanel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents advPnlSystemConfig As daltaDex.advPanel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseOption As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents advPnlCheckforUpdates As daltaDex.advPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents advPnlPasswordReset As daltaDex.advPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPasswordResetTEST As System.Windows.Forms.Button
    Friend WithEvents lblSecurityWarning1 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents pnlContactUs As System.Windows.Forms.Panel
    Friend WithEvents advPnlContactUs As daltaDex.advPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents advPnlPartner As daltaDex.advPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSupportEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPartnerName As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As Label
End Class
End Namespace
