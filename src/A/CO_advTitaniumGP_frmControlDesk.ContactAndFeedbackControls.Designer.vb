Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_advPnlCheckforUpdates As daltaDex.advPanel
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_advPnlPasswordReset As daltaDex.advPanel
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_btnPasswordResetTEST As System.Windows.Forms.Button
    Friend WithEvents CO_lblSecurityWarning1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label42 As System.Windows.Forms.Label
    Friend WithEvents CO_btnContactUs As System.Windows.Forms.Button
    Friend WithEvents CO_pnlContactUs As System.Windows.Forms.Panel
    Friend WithEvents CO_advPnlContactUs As daltaDex.advPanel
    Friend WithEvents CO_Label8 As System.Windows.Forms.Label
    Friend WithEvents CO_btnHome15 As System.Windows.Forms.Button
    Friend WithEvents CO_advPnlPartner As daltaDex.advPanel
    Friend WithEvents CO_Label12 As System.Windows.Forms.Label
    Friend WithEvents CO_txtSupportEmail As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtPartnerName As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label25 As System.Windows.Forms.Label
    Friend WithEvents CO_Label21 As System.Windows.Forms.Label
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_Label23 As System.Windows.Forms.Label
    Friend WithEvents CO_Label26 As System.Windows.Forms.Label
    Friend WithEvents CO_Label27 As System.Windows.Forms.Label
    Friend WithEvents CO_Label28 As System.Windows.Forms.Label
    Friend WithEvents CO_txtFeedbackSite As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtFeedbackEmail As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtFeedbackName As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label29 As System.Windows.Forms.Label
    Friend WithEvents CO_txtFeedbackComments As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnSendFeedback As System.Windows.Forms.Button
    Friend WithEvents CO_btn_P_Purchase As System.Windows.Forms.Button
    Friend WithEvents CO_lbl_P_Order As System.Windows.Forms.Label
    Friend WithEvents CO_chkStrandedSessions As System.Windows.Forms.CheckBox
End Class
End Namespace
