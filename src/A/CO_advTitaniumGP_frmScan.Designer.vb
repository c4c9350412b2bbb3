Namespace A
Partial Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private WithEvents CO_panelSource As System.Windows.Forms.Panel
    Private WithEvents CO_lbSaveImageType As System.Windows.Forms.Label
    Private WithEvents CO_tbxSaveFileName As System.Windows.Forms.TextBox
    Private WithEvents CO_lbFileName As System.Windows.Forms.Label
    Private WithEvents CO_chkMultiPage As System.Windows.Forms.CheckBox
    Private WithEvents CO_lbPixelType As System.Windows.Forms.Label
    Private WithEvents CO_lbTWAINSourceBar As System.Windows.Forms.Label
    Private WithEvents CO_cbxResolution As System.Windows.Forms.ComboBox
    Private WithEvents CO_lbResolution As System.Windows.Forms.Label
    Private WithEvents CO_chkADF As System.Windows.Forms.CheckBox
    Private WithEvents CO_tbxCurrentImageIndex As System.Windows.Forms.TextBox
    Private WithEvents CO_tbxTotalImageNum As System.Windows.Forms.TextBox
    Private WithEvents CO_lbDiv As System.Windows.Forms.Label
    Private WithEvents CO_cbxViewMode As System.Windows.Forms.ComboBox
    Private WithEvents CO_picboxPrevious As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxNext As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxLast As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxFirst As System.Windows.Forms.PictureBox
    Private WithEvents CO_picBoxScan As System.Windows.Forms.PictureBox
    Private WithEvents CO_Label6 As System.Windows.Forms.Label
    Private WithEvents CO_Label7 As System.Windows.Forms.Label
    Private WithEvents CO_lbReshape As System.Windows.Forms.Label
    Private WithEvents CO_lbGeneral As System.Windows.Forms.Label
End Class
End Namespace
