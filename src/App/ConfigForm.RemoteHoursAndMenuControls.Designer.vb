Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTGPBridgePreProc As TextBox
    Friend WithEvents chkTGPFileAttachments As CheckBox
    Friend WithEvents nudTGPRemote_IddleMinutesAftersHours As NumericUpDown
    Friend WithEvents nudTGPRemote_IddleMinutesBusinessHours As NumericUpDown
    Friend WithEvents Label45 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents chkTGPRemote_ActiveAfterHours As CheckBox
    Friend WithEvents chkTGPRemote_ActiveInBusinessHours As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents dtTGPRemote_BusHrsEnd As DateTimePicker
    Friend WithEvents dtTGPRemote_BusHrsStart As DateTimePicker
    Friend WithEvents chkFormCreateViews As CheckBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnTGPRemoteControlUserConfiguration As Button
    Friend WithEvents Label65 As Label
    Friend WithEvents txtPasswordExpiresIn As TextBox
    Friend WithEvents Label64 As Label
    Friend WithEvents txtPasswordLastChange As TextBox
    Friend WithEvents txt_UP_UserEmail As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents btnEnabledAdLogin As Button
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents Label66 As Label
    Friend WithEvents txtTGPBridgeErrorProc As TextBox
    Friend WithEvents cmbTGPBridgeEntryIndex As ComboBox
    Friend WithEvents lblMenuIndicator As Label
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents Label67 As Label
    Friend WithEvents btn_P_UserPreferences As Button
    Friend WithEvents btn_P_SystemConfig As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btn_P_CopyPaste As Button
    Friend WithEvents btn_P_NextID As Button
    Friend WithEvents btn_P_TGPBridge As Button
    Friend WithEvents btn_P_TGPResources As Button
    Friend WithEvents btn_P_TGPValidate As Button
    Friend WithEvents btn_P_TGPRemember As Button
    Friend WithEvents btn_P_TGPSafe As Button
    Friend WithEvents btn_P_TGPImages As Button
    Friend WithEvents pnlBase As Panel
    Friend WithEvents Label68 As Label
End Class
End Namespace
