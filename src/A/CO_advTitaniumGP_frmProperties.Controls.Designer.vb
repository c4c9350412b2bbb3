Namespace A
Partial Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_txtPropFormName As System.Windows.Forms.TextBox
    Friend WithEvents CO_tcProperties As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabProperties As System.Windows.Forms.TabPage
    Friend WithEvents CO_propDynamics As System.Windows.Forms.PropertyGrid
    Friend WithEvents CO_tabData As System.Windows.Forms.TabPage
    Friend WithEvents CO_dgvFormData As System.Windows.Forms.DataGridView
    Friend WithEvents CO_txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnSearch As System.Windows.Forms.Button
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_tabTGPValidateSP As System.Windows.Forms.TabPage
    Friend WithEvents CO_rtfTGPValidate As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_lstWindows As System.Windows.Forms.ListBox
    Friend WithEvents CO_chkIncludeAllWindows As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnProcessTGPValidateSP As System.Windows.Forms.Button
    Friend WithEvents CO_Button2 As System.Windows.Forms.Button
    Friend WithEvents CO_tabElastic As System.Windows.Forms.TabPage
    Friend WithEvents CO_lstSpecs As System.Windows.Forms.ListView
    Friend WithEvents CO_Label5 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_lblEWKeys As System.Windows.Forms.Label
    Friend WithEvents CO_tabTGPValidateLine As System.Windows.Forms.TabPage
    Friend WithEvents CO_Label6 As System.Windows.Forms.Label
    Friend WithEvents CO_Button3 As System.Windows.Forms.Button
    Friend WithEvents CO_rtfTGPValidateLine As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_lblEWValues As System.Windows.Forms.Label
End Class
End Namespace
