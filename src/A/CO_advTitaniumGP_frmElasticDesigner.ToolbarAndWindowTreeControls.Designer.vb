Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_ilTabImages As System.Windows.Forms.ImageList
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_tsElastic As System.Windows.Forms.ToolStrip
    Friend WithEvents CO_tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CO_tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsApplyProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_tvElasticWindows As System.Windows.Forms.TreeView
    Friend WithEvents CO_tsElasticControls As System.Windows.Forms.ToolStrip
    Friend WithEvents CO_ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CO_tsTextBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsNumericBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsCheckBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsPictureBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsComboBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsComments As System.Windows.Forms.ToolStripButton
End Class
End Namespace
