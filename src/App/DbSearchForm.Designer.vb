Namespace App
Partial Class DbSearchForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGAutoFilterManager1 As TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
    Private WithEvents IGridTGPResources As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGAutoFilterManager2 As TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
    Friend WithEvents lstProducts As System.Windows.Forms.ListBox
    Friend WithEvents btnExtract As System.Windows.Forms.Button
    Friend WithEvents txtTimeLeft As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnFill As System.Windows.Forms.Button
    Friend WithEvents txtDictionaryInProcess As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTGPRMessage As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents webSQLView As System.Windows.Forms.WebBrowser
    Friend WithEvents btnSQLRecreate As System.Windows.Forms.Button
    Friend WithEvents chkIncSpaces As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncRTRIM As System.Windows.Forms.CheckBox
    Friend WithEvents lblGPRTable As System.Windows.Forms.Label
    Friend WithEvents btnCopySQLClipboard As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRowsSelect As System.Windows.Forms.TextBox
    Friend WithEvents btnExecSelect As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents IGridResults As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents btnTGPResourcesSetup As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents picSearch As System.Windows.Forms.PictureBox
    Friend WithEvents txtSearchGrid As System.Windows.Forms.TextBox
    Friend WithEvents chkIncAccounts As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncDateTimeToDate As System.Windows.Forms.CheckBox
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormFields As System.Windows.Forms.CheckBox
    Friend WithEvents chkForms As System.Windows.Forms.CheckBox
    Friend WithEvents chkTableFields As System.Windows.Forms.CheckBox
    Friend WithEvents chkTables As System.Windows.Forms.CheckBox
    Friend WithEvents pnlInitialize As System.Windows.Forms.Panel
End Class
End Namespace
