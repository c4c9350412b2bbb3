Namespace A
Partial Public Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private WithEvents CO_picboxDeleteAll As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxDelete As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxZoomOut As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxResample As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxZoomIn As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxZoom As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxFlip As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxRotateLeft As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxMirror As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxRotateRight As System.Windows.Forms.PictureBox
    Private WithEvents CO_picboxRotate As System.Windows.Forms.PictureBox

End Class
End Namespace
