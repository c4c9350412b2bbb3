Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_btnPurchase As System.Windows.Forms.Button
    Friend WithEvents CO_pnlPurchase As System.Windows.Forms.Panel
    Friend WithEvents CO_btnHome13 As System.Windows.Forms.Button
    Friend WithEvents CO_pnlPasswordReset As System.Windows.Forms.Panel
    Friend WithEvents CO_btnStartPasswordReset As System.Windows.Forms.Button
    Friend WithEvents CO_btnHome14 As System.Windows.Forms.Button
    Friend WithEvents CO_btnPasswordReset As System.Windows.Forms.Button
    Friend WithEvents CO_Label32 As System.Windows.Forms.Label
    Friend WithEvents CO_Label33 As System.Windows.Forms.Label
    Friend WithEvents CO_txtCopyRecipients As System.Windows.Forms.TextBox
    Friend WithEvents CO_TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabTGPEmail As System.Windows.Forms.TabPage
    Friend WithEvents CO_Label36 As System.Windows.Forms.Label
    Friend WithEvents CO_Label35 As System.Windows.Forms.Label
    Friend WithEvents CO_btnTestEmail1 As System.Windows.Forms.Button
    Friend WithEvents CO_txtTGPPwdResetEmailTest As System.Windows.Forms.TextBox
    Friend WithEvents CO_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CO_advPnlUserPreferences As daltaDex.advPanel
    Friend WithEvents CO_chkDisableGreetings As System.Windows.Forms.CheckBox
    Friend WithEvents CO_advPnlRemember As daltaDex.advPanel
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_StateImageList As System.Windows.Forms.ImageList
    Friend WithEvents CO_advPnlPurchase As daltaDex.advPanel
    Friend WithEvents CO_advPnlFormConfig As daltaDex.advPanel
    Friend WithEvents CO_Label37 As System.Windows.Forms.Label
    Friend WithEvents CO_advPnlSystemConfig As daltaDex.advPanel
    Friend WithEvents CO_Label38 As System.Windows.Forms.Label
    Friend WithEvents CO_lblPurchaseOption As System.Windows.Forms.Label
    Friend WithEvents CO_Label40 As System.Windows.Forms.Label
    Friend WithEvents CO_Label41 As System.Windows.Forms.Label
End Class
End Namespace
