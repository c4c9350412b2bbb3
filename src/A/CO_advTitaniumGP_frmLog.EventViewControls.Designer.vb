Namespace A
Partial Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_tvLog As System.Windows.Forms.TreeView
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_btnRefresh As System.Windows.Forms.Button
    Friend WithEvents CO_tabEventInfo As System.Windows.Forms.TabControl
    Friend WithEvents CO_tabEvent As System.Windows.Forms.TabPage
    Friend WithEvents CO_tabAdditionalInfo As System.Windows.Forms.TabPage
    Friend WithEvents CO_dStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO_dEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_btnUp As System.Windows.Forms.Button
    Friend WithEvents CO_btnDown As System.Windows.Forms.Button
    Friend WithEvents CO_rbDate As System.Windows.Forms.RadioButton
    Friend WithEvents CO_rbGroup As System.Windows.Forms.RadioButton
    Friend WithEvents CO_SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_Label6 As System.Windows.Forms.Label
    Friend WithEvents CO_Label5 As System.Windows.Forms.Label
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_dgvUndoLog As System.Windows.Forms.DataGridView
    Friend WithEvents CO_rtbAdditionalInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_lblEventID As System.Windows.Forms.Label
    Friend WithEvents CO_lblTime As System.Windows.Forms.Label
    Friend WithEvents CO_lblDate As System.Windows.Forms.Label
    Friend WithEvents CO_lblUserID As System.Windows.Forms.Label
    Friend WithEvents CO_Label11 As System.Windows.Forms.Label
    Friend WithEvents CO_lblProcess As System.Windows.Forms.Label
    Friend WithEvents CO_lblTool As System.Windows.Forms.Label
    Friend WithEvents CO_Label8 As System.Windows.Forms.Label
    Friend WithEvents CO_ImageList1 As System.Windows.Forms.ImageList
End Class
End Namespace
