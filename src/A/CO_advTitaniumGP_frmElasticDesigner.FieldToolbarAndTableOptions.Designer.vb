Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_tsLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsDate As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CO_ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CO_tsFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsLookup As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsTreeView As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents CO_tsbCollapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsbExpand As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsStatusBar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_btnAttach As System.Windows.Forms.Button
    Friend WithEvents CO_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CO_chkIndexes As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkRowID As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents CO_CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CO_CheckBox2 As System.Windows.Forms.CheckBox
End Class
End Namespace
