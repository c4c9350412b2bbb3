Namespace App
Partial Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ilTabImages As System.Windows.Forms.ImageList
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsStatusBar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents grpGPWindowFields As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnBKImage As System.Windows.Forms.Button
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDrawing As System.Windows.Forms.Panel
    Friend WithEvents tabControlDemo As System.Windows.Forms.TabControl
    Friend WithEvents tabDesigner As System.Windows.Forms.TabPage
    Friend WithEvents panelDesigner As System.Windows.Forms.Panel
    Friend WithEvents lDescription As System.Windows.Forms.Label
    Friend WithEvents cmbControlName As System.Windows.Forms.ComboBox
    Friend WithEvents propGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents cmbTabImage As System.Windows.Forms.ComboBox
    Friend WithEvents imgListModules As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbElasticWindowSize As System.Windows.Forms.ComboBox
    Friend WithEvents btnPosScriptNoRibbon As System.Windows.Forms.Button
    Friend WithEvents btnPosScriptRibbon As System.Windows.Forms.Button
    Friend WithEvents chkAutoPosition As System.Windows.Forms.CheckBox
    Friend WithEvents lblMenuIndicator As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents btn_P_Feedback As System.Windows.Forms.Button
    Friend WithEvents btn_P_SystemConfig As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_P_Home As System.Windows.Forms.Button
    Friend WithEvents btn_P_Blank As System.Windows.Forms.Button
    Friend WithEvents btn_P_Edit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnl_ED_SelectNew As System.Windows.Forms.Panel
    Friend WithEvents pnl_ED_Designer As System.Windows.Forms.Panel
    Friend WithEvents pnl_ED_Library As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Library_Blank As System.Windows.Forms.Button
    Friend WithEvents btn_Library_2 As System.Windows.Forms.Button
    Friend WithEvents btn_Library_3 As System.Windows.Forms.Button
    Friend WithEvents btn_Library_4 As System.Windows.Forms.Button
End Class
End Namespace
