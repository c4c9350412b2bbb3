Namespace App
Partial Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_D_Label As System.Windows.Forms.Button
    Friend WithEvents btn_D_TextBox As System.Windows.Forms.Button
    Friend WithEvents btn_D_NumericBox As System.Windows.Forms.Button
    Friend WithEvents btn_D_CheckBox As System.Windows.Forms.Button
    Friend WithEvents btn_D_Date As System.Windows.Forms.Button
    Friend WithEvents btn_D_Comments As System.Windows.Forms.Button
    Friend WithEvents btn_D_Files As System.Windows.Forms.Button
    Friend WithEvents btn_D_Picture As System.Windows.Forms.Button
    Friend WithEvents btn_D_Grid As System.Windows.Forms.Button
    Friend WithEvents btn_D_Lookup As System.Windows.Forms.Button
    Friend WithEvents btn_D_TreeView As System.Windows.Forms.Button
    Friend WithEvents flpWindowNames As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpGPModules As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GpModules1 As daltaDex.landeNoModules
    Friend WithEvents GpModules2 As daltaDex.landeNoModules
    Friend WithEvents GpModules3 As daltaDex.landeNoModules
    Friend WithEvents GpModules4 As daltaDex.landeNoModules
    Friend WithEvents GpModules5 As daltaDex.landeNoModules
    Friend WithEvents GpModules6 As daltaDex.landeNoModules
    Friend WithEvents GpModules7 As daltaDex.landeNoModules
    Friend WithEvents GpModules8 As daltaDex.landeNoModules
    Friend WithEvents lblFields As System.Windows.Forms.Label
    Friend WithEvents GpModules9 As daltaDex.landeNoModules
    Friend WithEvents pnl_ED_Start As System.Windows.Forms.Panel
    Friend WithEvents btn_EW_Library As System.Windows.Forms.Button
    Friend WithEvents pnl_Sel_EditWindow As System.Windows.Forms.Panel
    Friend WithEvents pic_Sel_EditWindow As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Sel_Edit1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Sel_Edit2 As System.Windows.Forms.Label
    Friend WithEvents btn_EW_EditWindow As System.Windows.Forms.Button
    Friend WithEvents pic_Sel_Blank As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Sel_Blank1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Sel_Blank2 As System.Windows.Forms.Label
    Friend WithEvents btn_EW_Blank As System.Windows.Forms.Button
    Friend WithEvents pic_Sel_Library As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Sel_Library1 As System.Windows.Forms.Label
End Class
End Namespace
