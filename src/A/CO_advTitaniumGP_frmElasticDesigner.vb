' Declares the designer half of a partial Windows Forms class: the control fields, a few
' form-level state variables, the constructor and the disposal override. Controls are held in
' Friend WithEvents fields, so any Handles clause in the class follows whichever control instance
' is currently assigned to the field. The constructor calls CO_InitializeComponent and nothing
' else, so the form's setup depends entirely on that call. Disposal releases the components
' container first and then always hands off to the base Form.
Imports System.Windows.Forms
Imports System.IO
Imports System.Data.SqlClient
Imports TGP.GeneralQueries
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math
Imports System.Collections.Generic
Imports System.Linq
Imports System.Configuration 'for the app.Config File

Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so assigning a new control to a field detaches
    ''' Handles-bound methods from the old instance and attaches them to the new one. A control
    ''' created into a local variable and never stored in its field gets none of those handlers.
    ''' </summary>
    Friend WithEvents ilTabImages As System.Windows.Forms.ImageList
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsElastic As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsApplyProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tvElasticWindows As System.Windows.Forms.TreeView
    Friend WithEvents tsElasticControls As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsTextBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNumericBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCheckBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPictureBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsComboBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsComments As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsLookup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsTreeView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbCollapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExpand As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsStatusBar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIndexes As System.Windows.Forms.CheckBox
    Friend WithEvents chkRowID As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeStamp As System.Windows.Forms.CheckBox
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
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmbControlName As System.Windows.Forms.ComboBox
    Friend WithEvents propGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents cmbTabImage As System.Windows.Forms.ComboBox
    Friend WithEvents tsArrangeIcons As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsClearWindow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsShowSQL As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCreateElasticWindow As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbElasticWindowSize As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPosScriptNoRibbon As System.Windows.Forms.Button
    Friend WithEvents btnPosScriptRibbon As System.Windows.Forms.Button
    Friend WithEvents tsbRemoveElasticWindow As System.Windows.Forms.ToolStripButton

#Region "Declarations"
    ''' <summary>
    ''' It is Public and starts as an empty string rather than Nothing, so comparisons on a fresh
    ''' form need no null check until some code assigns Nothing to it.
    ''' </summary>
    Public ElasticWindow As String = "" 'the name of the current window

    Dim KeyName1 As String
    Dim KeyName2 As String
    Dim KeyName3 As String
    Dim KeyName4 As String
    Dim KeyName5 As String
    Dim KeyName6 As String

    ''' <summary>
    ''' This is an instance field, so each open designer form keeps its own flag, and every new form
    ''' starts it at False.
    ''' </summary>
    Dim ElasticObjectExists As Boolean = False
    Dim aControlSelected As String

    ''' <summary>
    ''' sSQL starts as Nothing, not an empty string, so concatenating onto it works but calling a
    ''' method on it before assignment throws NullReferenceException.
    ''' </summary>
    Dim sSQL As String
    Dim sSQLExtended As String 'we need another SQL variable to read in data from all the tables including link tables
    Dim sTableType As String
    ''' <summary>
    ''' This field holds a reference to an existing ControlCollection rather than a copy. It starts
    ''' as Nothing, so any member access before assignment throws NullReferenceException.
    ''' </summary>
    Dim pgControls As Control.ControlCollection

    Dim InSystemDB As Boolean = False

    ''' <summary>
    ''' Both fields start at False and 0 on each new form instance. They are not reset by any line
    ''' shown here, so they keep their last values for the life of the form.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    Dim iLastTop As Integer = 0

#End Region

    ''' <summary>
    ''' The constructor does nothing but call CO_InitializeComponent, so any setup the form needs
    ''' before it is shown must happen inside that call or after construction.
    ''' </summary>
    Public Sub New()
        CO_InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees MyBase.Dispose runs even when releasing the components
        ' throws. Without it, the base Form's own cleanup would be skipped.
        Try
            ' AndAlso short-circuits, so components is only touched when disposing is True. For
            ' example, a call of Dispose(False) skips straight to the base call without touching
            ' managed components. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso Not components Is Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Form Properties"


#End Region

#Region "Load"


#End Region

#Region "Standard Event Handlers"


#End Region

End Class
End Namespace
