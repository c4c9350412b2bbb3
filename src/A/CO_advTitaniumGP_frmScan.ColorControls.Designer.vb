Namespace A
Partial Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private WithEvents CO_picboxPoint As System.Windows.Forms.PictureBox

    Private WithEvents CO_picboxCrop As System.Windows.Forms.PictureBox

    Private WithEvents CO_picboxHand As System.Windows.Forms.PictureBox

    Public WithEvents CO_groupBox1 As System.Windows.Forms.GroupBox

    Public WithEvents CO_tbxB As System.Windows.Forms.TextBox

    Public WithEvents CO_tbxG As System.Windows.Forms.TextBox

    Public WithEvents CO_tbxR As System.Windows.Forms.TextBox

    Public WithEvents CO_lbB As System.Windows.Forms.Label

    Public WithEvents CO_lbG As System.Windows.Forms.Label

    Public WithEvents CO_lbR As System.Windows.Forms.Label

    Public WithEvents CO_btnCancel As System.Windows.Forms.Button

    Public WithEvents CO_cbxInterPolation As System.Windows.Forms.ComboBox

    Public WithEvents CO_lbInterPolation As System.Windows.Forms.Label

    Public WithEvents CO_cbxKeepSize As System.Windows.Forms.CheckBox

    Public WithEvents CO_tbxAngle As System.Windows.Forms.TextBox

    Public WithEvents CO_lnAngle As System.Windows.Forms.Label

    Friend WithEvents CO_OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Friend WithEvents CO_SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    Friend WithEvents CO_picBoxSave As System.Windows.Forms.PictureBox

    Friend WithEvents CO_cmbSaveType As System.Windows.Forms.ComboBox

    Friend WithEvents CO_picScanBknd As System.Windows.Forms.PictureBox

    Private WithEvents CO_Label8 As System.Windows.Forms.Label

    Private WithEvents CO_label2 As System.Windows.Forms.Label

    Friend WithEvents CO_DynamicDotNetTwain1 As Dynamsoft.DotNet.TWAIN.DynamicDotNetTwain

    Private WithEvents CO_lbAnnotate As System.Windows.Forms.Label

    Private WithEvents CO_picboxText As System.Windows.Forms.PictureBox

End Class
End Namespace
