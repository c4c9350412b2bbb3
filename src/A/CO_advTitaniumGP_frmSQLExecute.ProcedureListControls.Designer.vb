Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_btnExcel As System.Windows.Forms.Button
    Friend WithEvents CO_btnShowSQL As System.Windows.Forms.Button
    Friend WithEvents CO_tvSPs As System.Windows.Forms.TreeView
    Friend WithEvents CO_Panel4 As System.Windows.Forms.Panel
    Friend WithEvents CO_txtSPName As System.Windows.Forms.TextBox
    Friend WithEvents CO_picShowSPs As System.Windows.Forms.PictureBox
    Friend WithEvents CO_ListAll As System.Windows.Forms.ListView
    Friend WithEvents CO_ListView1 As System.Windows.Forms.ListView
    Friend WithEvents CO_ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
End Class
End Namespace
