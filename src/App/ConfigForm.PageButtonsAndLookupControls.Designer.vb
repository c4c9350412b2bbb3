Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_P_Features As Button
    Friend WithEvents btn_P_Dashboard As Button
    Friend WithEvents btn_P_Tools As Button
    Friend WithEvents btn_P_Search As Button
    Friend WithEvents btn_P_ElasticWindows As Button
    Friend WithEvents btn_P_GPadministrator As Button
    Friend WithEvents btn_P_TGPRemoteControl As Button
    Friend WithEvents btn_P_TGPPassword As Button
    Friend WithEvents btn_P_ContactUs As Button
    Friend WithEvents btn_P_CheckForUpdates As Button
    Friend WithEvents btn_P_EventLog As Button
    Friend WithEvents btn_P_SQLLibrary As Button
    Friend WithEvents btn_P_TGPExecute As Button
    Friend WithEvents btn_P_TGPLabeling As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents vData As DataGridViewTextBoxColumn
    Friend WithEvents vValue As DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Label69 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents nCharCount As NumericUpDown
    Friend WithEvents chkOnName As CheckBox
    Friend WithEvents lblMatch As Label
    Friend WithEvents tExcludeBefore As TextBox
    Friend WithEvents chkByClass As CheckBox
    Friend WithEvents tExcludeAfter As TextBox
    Friend WithEvents tClass As TextBox
    Friend WithEvents Label72 As Label
    Friend WithEvents btnLookup As Button
    Friend WithEvents Label73 As Label
    Friend WithEvents chkAgainst As CheckBox
    Friend WithEvents Label74 As Label
    Friend WithEvents nDigitCount As NumericUpDown
    Friend WithEvents Label75 As Label
    Friend WithEvents btn_P_FileAttachments As Button
    Friend WithEvents pnlHome As Panel
    Friend WithEvents btn_P_ElasticDesigner As Button
    Friend WithEvents btn_P_TheButton As Button
    Friend WithEvents Label78 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents btnSaveUserPreferences As Button

End Class
End Namespace
