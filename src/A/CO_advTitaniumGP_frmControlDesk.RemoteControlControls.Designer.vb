Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_advPnlRemoteControl As daltaDex.advPanel
    Friend WithEvents CO_btnRemoteControlActivate As System.Windows.Forms.Button
    Friend WithEvents CO_Label50 As System.Windows.Forms.Label
    Friend WithEvents CO_btnHome16 As System.Windows.Forms.Button
    Friend WithEvents CO_Label45 As System.Windows.Forms.Label
    Friend WithEvents CO_Label44 As System.Windows.Forms.Label
    Friend WithEvents CO_nudInactivity As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_nudMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_nudHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_chkTGPRemote_CloseInactiveSessions As System.Windows.Forms.CheckBox
    Friend WithEvents CO_picHelp_TGPRemoteControl As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnUnMarkAll As System.Windows.Forms.Button
    Friend WithEvents CO_btnRCMarkAll As System.Windows.Forms.Button
    Friend WithEvents CO_chkRCLastDayofMonth As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCSun As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCSat As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCFri As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCThu As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCWed As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCTue As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCMon As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRCFirst3DaysOfMonth As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkEnableRemoteControl As System.Windows.Forms.CheckBox
    Friend WithEvents CO_grpRemoteControlConfig As System.Windows.Forms.GroupBox
    Friend WithEvents CO_Label46 As System.Windows.Forms.Label
    Friend WithEvents CO_btnCopyPaste As System.Windows.Forms.Button
    Friend WithEvents CO_pnlCopyPaste As System.Windows.Forms.Panel
    Friend WithEvents CO_advPnlCopyPaste As daltaDex.advPanel
End Class
End Namespace
