Namespace A
Partial Public Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private WithEvents CO_picboxEllipse As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxRectangle As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxLine As System.Windows.Forms.PictureBox
    Private WithEvents CO_chkShowUI As System.Windows.Forms.CheckBox
    Private WithEvents CO_rdbtnGray As System.Windows.Forms.RadioButton
    Private WithEvents CO_rdbtnBW As System.Windows.Forms.RadioButton
    Private WithEvents CO_rdbtnColor As System.Windows.Forms.RadioButton
    Private WithEvents CO_cbxSource As System.Windows.Forms.ComboBox
    Private WithEvents CO_lbSelectSource As System.Windows.Forms.Label
    Private WithEvents CO_chkDuplex As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnReturn As System.Windows.Forms.Button
    Friend WithEvents CO_TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabScan As System.Windows.Forms.TabPage
    Friend WithEvents CO_tabOCR As System.Windows.Forms.TabPage
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents CO_nudIncreaseTextBoxes As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents CO_txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnTextColor As System.Windows.Forms.Button
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_btnShowText As System.Windows.Forms.Button
    Friend WithEvents CO_btnClearRegion As System.Windows.Forms.Button
    Friend WithEvents CO_btnPasteImage As System.Windows.Forms.Button
    Friend WithEvents CO_btnClearText As System.Windows.Forms.Button
    Friend WithEvents CO_picIsRegion As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnSelectRegion As System.Windows.Forms.Button
    Friend WithEvents CO_picIsOCR As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnOCR As System.Windows.Forms.Button
    Friend WithEvents CO_ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CO_ColorDialog1 As System.Windows.Forms.ColorDialog

End Class
End Namespace
