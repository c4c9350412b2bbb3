Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_btnBKImage As System.Windows.Forms.Button
    Friend WithEvents CO_SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_pnlDrawing As System.Windows.Forms.Panel
    Friend WithEvents CO_tabControlDemo As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabDesigner As System.Windows.Forms.TabPage
    Friend WithEvents CO_panelDesigner As System.Windows.Forms.Panel
    Friend WithEvents CO_lDescription As System.Windows.Forms.Label
    Friend WithEvents CO_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CO_cmbControlName As System.Windows.Forms.ComboBox
    Friend WithEvents CO_propGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents CO_cmbTabImage As System.Windows.Forms.ComboBox
    Friend WithEvents CO_tsArrangeIcons As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsClearWindow As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CO_ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CO_tsShowSQL As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsCreateElasticWindow As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CO_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_cmbElasticWindowSize As System.Windows.Forms.ComboBox
End Class
End Namespace
