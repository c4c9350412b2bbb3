' Declares the controls of a Windows form as WithEvents fields so that Handles clauses can bind to
' their events. The controls are split panes, a tree view, tab pages, date pickers, radio buttons,
' two data grids, buttons, labels, a property grid and rich text boxes. The constructor hands all
' setup to the component initialisation routine. Dispose releases the component container before
' letting the base form release its own resources.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Three split containers divide the form into resizable panes; as WithEvents fields their
    ''' splitter events can be handled directly.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvLog As System.Windows.Forms.TreeView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents tabEventInfo As System.Windows.Forms.TabControl
    Friend WithEvents tabEvent As System.Windows.Forms.TabPage
    Friend WithEvents tabAdditionalInfo As System.Windows.Forms.TabPage
    ''' <summary>
    ''' dStart and dEnd are paired date pickers, so any handler that reads them must cope with a
    ''' start that falls later than the end.
    ''' </summary>
    Friend WithEvents dStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    ''' <summary>
    ''' rbDate and rbGroup are radio buttons and share checked state only when they sit in the same
    ''' parent container.
    ''' </summary>
    Friend WithEvents rbDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroup As System.Windows.Forms.RadioButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' dgvUndoLog and dgvInputLog are separate grids on different tab pages, each with its own
    ''' label and Excel button.
    ''' </summary>
    Friend WithEvents dgvUndoLog As System.Windows.Forms.DataGridView
    Friend WithEvents rtbAdditionalInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents lblEventID As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblProcess As System.Windows.Forms.Label
    Friend WithEvents lblTool As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnExcel_U As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cLabel_U As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents tabC_Results As System.Windows.Forms.TabControl
    Friend WithEvents tabInput As System.Windows.Forms.TabPage
    Friend WithEvents dgvInputLog As System.Windows.Forms.DataGridView
    Friend WithEvents cLabel_I As System.Windows.Forms.Label
    Friend WithEvents btnExcel_I As System.Windows.Forms.Button
    Friend WithEvents tabUndo As System.Windows.Forms.TabPage
    Friend WithEvents txtTextFilter As System.Windows.Forms.TextBox
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' dtClearLog is a date picker of its own, apart from the start and end range pickers.
    ''' </summary>
    Friend WithEvents dtClearLog As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCollapse As System.Windows.Forms.Button
    Friend WithEvents btnExpand As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblAdditionalInfo As System.Windows.Forms.Label
    Friend WithEvents btnCleanSQLJob As System.Windows.Forms.Button
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents propertyLog As System.Windows.Forms.PropertyGrid
    ''' <summary>
    ''' This control's type comes from the daltaDex namespace, not from System.Windows.Forms.
    ''' </summary>
    Friend WithEvents rtbMessage As daltaDex.advRichTextBox
    Friend WithEvents btnSendMessage As System.Windows.Forms.Button

    ''' <summary>
    ''' Holds a CO_advTitaniumGP_tgpEventLog reference; the constructor does not assign it, so it is
    ''' Nothing until something sets it.
    ''' </summary>
    Private oEventLog As CO_advTitaniumGP_tgpEventLog

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' None of the control fields has an initializer, and this call is the constructor's only
        ' step.
        CO_InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the component container
        ' throws.
        Try
            ' When disposing is False (the finalizer path), the managed container is left alone;
            ' the Nothing check covers a form that never created one.
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
