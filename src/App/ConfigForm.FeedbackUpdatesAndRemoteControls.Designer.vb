Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtFeedbackSite As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedbackEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedbackName As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtFeedbackComments As System.Windows.Forms.TextBox
    Friend WithEvents btnSendFeedback As System.Windows.Forms.Button
    Friend WithEvents btn_P_Purchase As System.Windows.Forms.Button
    Friend WithEvents lbl_P_Order As System.Windows.Forms.Label
    Friend WithEvents chkStrandedSessions As System.Windows.Forms.CheckBox
    Friend WithEvents btndgvActivityFontSmaller As System.Windows.Forms.Button
    Friend WithEvents btndgvActivityFontBigger As System.Windows.Forms.Button
    Friend WithEvents rbSubscribe As System.Windows.Forms.RadioButton
    Friend WithEvents rbPurchase As System.Windows.Forms.RadioButton
    Friend WithEvents pic_Upd_SharedLocation As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Upd_Running As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Upd_AtTitaniumGP As System.Windows.Forms.PictureBox
    Friend WithEvents btn_Upd_SharedLocation As System.Windows.Forms.Button
    Friend WithEvents btn_Upd_ThisClient As System.Windows.Forms.Button
    Friend WithEvents lbl_Upd_SharedLocation As System.Windows.Forms.Label
    Friend WithEvents lbl_Upd_Running As System.Windows.Forms.Label
    Friend WithEvents lbl_Upd_AtTitaniumGP As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lbl_PurchaseMessage As System.Windows.Forms.Label
    Friend WithEvents btnRefreshPlans As System.Windows.Forms.Button
    Friend WithEvents lvProducts As System.Windows.Forms.ListView
    Friend WithEvents txtCoupon As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents btnDisableUsers As System.Windows.Forms.Button
    Friend WithEvents pnlRemoteControl As System.Windows.Forms.Panel
    Friend WithEvents advPnlRemoteControl As daltaDex.advPanel
    Friend WithEvents btnRemoteControlActivate As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents picHelp_TGPRemoteControl As System.Windows.Forms.PictureBox
    Friend WithEvents btnUnMarkAll As System.Windows.Forms.Button
    Friend WithEvents btnRCMarkAll As System.Windows.Forms.Button
    Friend WithEvents RemoteControlSundayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RemoteControlSaturdayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FridayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents RemoteControlThursdayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RemoteControlWednesdayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RemoteControlTuesdayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MondayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableRemoteControl As System.Windows.Forms.CheckBox
    Friend WithEvents grpRemoteControlConfig As System.Windows.Forms.GroupBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
End Class
End Namespace
