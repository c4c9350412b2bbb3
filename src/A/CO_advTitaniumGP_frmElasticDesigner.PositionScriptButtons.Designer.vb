Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_btnPosScriptNoRibbon As System.Windows.Forms.Button
    Friend WithEvents CO_btnPosScriptRibbon As System.Windows.Forms.Button
    Friend WithEvents CO_tsbRemoveElasticWindow As System.Windows.Forms.ToolStripButton
End Class
End Namespace
