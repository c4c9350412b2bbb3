Namespace A
Partial Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_btnExcel_U As System.Windows.Forms.Button
    Friend WithEvents CO_ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_cLabel_U As System.Windows.Forms.Label
    Friend WithEvents CO_Label9 As System.Windows.Forms.Label
    Friend WithEvents CO_lblProgram As System.Windows.Forms.Label
    Friend WithEvents CO_tabC_Results As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabInput As System.Windows.Forms.TabPage
    Friend WithEvents CO_dgvInputLog As System.Windows.Forms.DataGridView
    Friend WithEvents CO_cLabel_I As System.Windows.Forms.Label
    Friend WithEvents CO_btnExcel_I As System.Windows.Forms.Button
    Friend WithEvents CO_tabUndo As System.Windows.Forms.TabPage
    Friend WithEvents CO_txtTextFilter As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnClearLog As System.Windows.Forms.Button
    Friend WithEvents CO_Label7 As System.Windows.Forms.Label
    Friend WithEvents CO_dtClearLog As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO_btnCollapse As System.Windows.Forms.Button
    Friend WithEvents CO_btnExpand As System.Windows.Forms.Button
    Friend WithEvents CO_Label10 As System.Windows.Forms.Label
    Friend WithEvents CO_Label12 As System.Windows.Forms.Label
    Friend WithEvents CO_lblAdditionalInfo As System.Windows.Forms.Label
    Friend WithEvents CO_btnCleanSQLJob As System.Windows.Forms.Button
    Friend WithEvents CO_SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_propertyLog As System.Windows.Forms.PropertyGrid
    Friend WithEvents CO_rtbMessage As daltaDex.advRichTextBox
    Friend WithEvents CO_btnSendMessage As System.Windows.Forms.Button
End Class
End Namespace
