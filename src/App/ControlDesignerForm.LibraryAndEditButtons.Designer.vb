Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl_Sel_Library2 As System.Windows.Forms.Label
    Friend WithEvents ll_EW_Library As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNotFinding As System.Windows.Forms.Label
    Friend WithEvents lbl_Instructions As System.Windows.Forms.Label
    Friend WithEvents btn_D_ComboBox As System.Windows.Forms.Button
    Friend WithEvents pnl_Sel_Blank As System.Windows.Forms.Panel
    Friend WithEvents pnl_Sel_Library As System.Windows.Forms.Panel
    Friend WithEvents flpElasticWindows As System.Windows.Forms.FlowLayoutPanel

    Friend WithEvents btn_Library_5 As System.Windows.Forms.Button
    Friend WithEvents pnl_Instruction As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblCurrentObject As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblChanged As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnEDT_CreateElasticWindow As System.Windows.Forms.Button
    Friend WithEvents btnEDT_SaveChanges As System.Windows.Forms.Button
    Friend WithEvents btnEDT_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnEDT_Edit As System.Windows.Forms.Button
    Friend WithEvents btnEDT_Remove As System.Windows.Forms.Button
    Friend WithEvents btnEDT_Refresh As System.Windows.Forms.Button
    Friend WithEvents btnEDT_ShowSQL As System.Windows.Forms.Button
    Friend WithEvents btn_P_Spacing As System.Windows.Forms.Button
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents btn_D_Space1 As System.Windows.Forms.Button
    Friend WithEvents btn_D_Space2 As System.Windows.Forms.Button
    Friend WithEvents btnResetPosition As System.Windows.Forms.Button
    Friend WithEvents GPModules10 As daltaDex.landeNoModules
End Class
End Namespace
