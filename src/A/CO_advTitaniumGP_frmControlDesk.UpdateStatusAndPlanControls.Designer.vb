Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_btndgvActivityFontSmaller As System.Windows.Forms.Button
    Friend WithEvents CO_btndgvActivityFontBigger As System.Windows.Forms.Button
    Friend WithEvents CO_btnSmallBoxes As System.Windows.Forms.Button
    Friend WithEvents CO_btnBigBoxes As System.Windows.Forms.Button
    Friend WithEvents CO_rbSubscribe As System.Windows.Forms.RadioButton
    Friend WithEvents CO_rbPurchase As System.Windows.Forms.RadioButton
    Friend WithEvents CO_pic_Upd_SharedLocation As System.Windows.Forms.PictureBox
    Friend WithEvents CO_pic_Upd_Running As System.Windows.Forms.PictureBox
    Friend WithEvents CO_pic_Upd_AtTitaniumGP As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btn_Upd_SharedLocation As System.Windows.Forms.Button
    Friend WithEvents CO_btn_Upd_ThisClient As System.Windows.Forms.Button
    Friend WithEvents CO_lbl_Upd_SharedLocation As System.Windows.Forms.Label
    Friend WithEvents CO_lbl_Upd_Running As System.Windows.Forms.Label
    Friend WithEvents CO_lbl_Upd_AtTitaniumGP As System.Windows.Forms.Label
    Friend WithEvents CO_Label39 As System.Windows.Forms.Label
    Friend WithEvents CO_Label34 As System.Windows.Forms.Label
    Friend WithEvents CO_Label31 As System.Windows.Forms.Label
    Friend WithEvents CO_Label30 As System.Windows.Forms.Label
    Friend WithEvents CO_Label16 As System.Windows.Forms.Label
    Friend WithEvents CO_lbl_PurchaseMessage As System.Windows.Forms.Label
    Friend WithEvents CO_btnRefreshPlans As System.Windows.Forms.Button
    Friend WithEvents CO_lvProducts As System.Windows.Forms.ListView
    Friend WithEvents CO_txtCoupon As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label43 As System.Windows.Forms.Label
    Friend WithEvents CO_btnDisableUsers As System.Windows.Forms.Button
    Friend WithEvents CO_btnTGPRemoteControl As System.Windows.Forms.Button
    Friend WithEvents CO_pnlRemoteControl As System.Windows.Forms.Panel
End Class
End Namespace
