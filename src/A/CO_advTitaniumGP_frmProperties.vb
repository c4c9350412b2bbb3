' Declares the controls and public state of a properties window hosted in Dexterity, which has
' tabs for a property grid, a data grid and other views. The constructor builds the controls.
' Dispose releases the component container before the base form cleans up.
Imports System.Math
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports System.Data.SqlClient
Imports System.ComponentModel


Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls' events. Friend scope exposes the
    ''' controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPropFormName As System.Windows.Forms.TextBox
    Friend WithEvents tcProperties As System.Windows.Forms.TabControl
    Friend WithEvents tabProperties As System.Windows.Forms.TabPage
    Friend WithEvents propDynamics As System.Windows.Forms.PropertyGrid
    Friend WithEvents tabData As System.Windows.Forms.TabPage
    Friend WithEvents dgvFormData As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tabTGPValidateSP As System.Windows.Forms.TabPage
    Friend WithEvents rtfTGPValidate As System.Windows.Forms.RichTextBox
    Friend WithEvents lstWindows As System.Windows.Forms.ListBox
    Friend WithEvents chkIncludeAllWindows As System.Windows.Forms.CheckBox
    Friend WithEvents btnProcessTGPValidateSP As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tabElastic As System.Windows.Forms.TabPage
    Friend WithEvents lstSpecs As System.Windows.Forms.ListView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblEWKeys As System.Windows.Forms.Label
    Friend WithEvents tabTGPValidateLine As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents rtfTGPValidateLine As System.Windows.Forms.RichTextBox
    Friend WithEvents lblEWValues As System.Windows.Forms.Label
    Friend WithEvents btn_TGPVal_Copy As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

    ''' <summary>
    ''' Both start as Nothing until something assigns a form or scrolling window.
    ''' </summary>
    Public CO_currForm As DictionaryForm
    Public CO_currLine As ScrollingWindow

    ''' <summary>
    ''' These start as empty strings rather than Nothing, so comparisons and concatenation on them
    ''' never meet a null.
    ''' </summary>
    Public CO_StartingPoint As String = ""

    Public CO_WindowTitle As String = ""

    Private CO_sCurrFormTitle As String = ""

    ''' <summary>
    ''' The lists are created along with the form and hold untyped Object entries, so readers must
    ''' cast. CO_SQLObjectVals is a single string, not a list.
    ''' </summary>
    Public CO_ElasticName As New ArrayList
    Public CO_SQLObjectName As New ArrayList
    Public CO_SQLObjectType As New ArrayList
    Public CO_SQLObjectKeys As New ArrayList
    Public CO_SQLObjectVals As String = ""

    Public Sub New()
        ' Every control field stays Nothing until this call creates it.
        CO_InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this designer method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' A disposing value of True means the call came from Dispose rather than a finalizer,
            ' so managed children may be released. The container may never have been created.
            If disposing Then
                If CO_components IsNot Nothing Then
                    CO_components.Dispose()
                End If
            End If
            ' The base form releases its own resources in both cases.
            MyBase.Dispose(disposing)
        Catch
            Throw
        End Try
    End Sub

End Class
End Namespace
