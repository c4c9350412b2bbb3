Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_Label49 As System.Windows.Forms.Label
    Friend WithEvents CO_btnHome17 As System.Windows.Forms.Button
    Friend WithEvents CO_tvCopyPaste As System.Windows.Forms.TreeView
    Friend WithEvents CO_chkAAcounting As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkMultidocument As System.Windows.Forms.CheckBox
    Friend WithEvents CO_rbExtended As System.Windows.Forms.RadioButton
    Friend WithEvents CO_rbRegular As System.Windows.Forms.RadioButton
    Friend WithEvents CO_btnCopyTemplate As System.Windows.Forms.Button
    Friend WithEvents CO_Label47 As System.Windows.Forms.Label
    Friend WithEvents CO_btn_Remember_Query As System.Windows.Forms.Button
    Friend WithEvents CO_chkTGPRemote_CloseRemoteDisconnectedSessions As System.Windows.Forms.CheckBox
    Friend WithEvents CO_tvFormConfig As System.Windows.Forms.TreeView
    Friend WithEvents CO_Label48 As System.Windows.Forms.Label
    Friend WithEvents CO_chkFormProgressBar As System.Windows.Forms.CheckBox
    Friend WithEvents CO_BtnEventLog As System.Windows.Forms.Button
    Friend WithEvents CO_Label51 As System.Windows.Forms.Label
    Friend WithEvents CO_chkTheButtonAutoRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnTGPRememberUpgrade As System.Windows.Forms.Button
    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
    Friend WithEvents CO_CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_Label52 As System.Windows.Forms.Label
    Friend WithEvents CO_txtSQLPasteTimeout As System.Windows.Forms.TextBox
    Friend WithEvents CO_cmbSeriesFilter_Validate As System.Windows.Forms.ComboBox
End Class
End Namespace
