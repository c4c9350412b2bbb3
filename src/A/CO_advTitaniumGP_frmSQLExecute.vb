' Holds the disposal logic and instance state of a Dexterity shell form: SQL command, reader,
' transaction, dataset, parameter-control and flag fields. The constructor calls
' CO_InitializeComponent, and Dispose releases the component container before the base form cleans
' up.
Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.ComponentModel
Imports System.Threading
Imports GP = Microsoft.Dexterity.Applications
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.Data.SqlClient


Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                ' The container is Nothing when the form holds no components needing it, so it is
                ' disposed only when one exists.
                If Not (CO_components Is Nothing) Then
                    CO_components.Dispose()
                End If
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer


#Region "Variable declarations"

    Public CO_SPProcessCompleted As Boolean = False
    Private CO_IsParameterChanged As Boolean = False
    Private CO_LoadingData As Boolean = False
    Private CO_IgnoreDropDown As Boolean = False
    Private CO_isSearching As Boolean = False
    ''' <summary>
    ''' Shared, so one value serves every instance of this form.
    ''' </summary>
    Private Shared CO_WM_PASTE As Integer
    Private CO_sTaskMessage As String = ""
    Private CO_sReaderResults As SqlDataReader
    Private CO_iResultSets As Integer = 0
    Private CO_cInfoMessage As String = ""
    ''' <summary>
    ''' Field initializers run for each new instance before the constructor body, so this value is
    ''' read once per form created.
    ''' </summary>
    Private CO_sMessage As String = SY03500.GetString
    Private CO_txtSearch
    Private CO_sCmd As New SqlCommand()
    Private CO_aTextBox As daltaDex.advTextBox
    Private CO_aDate As daltaDex.advDatePicker
    Private CO_aCheckBox As daltaDex.advCheckBox
    Private CO_aDataGridView As Windows.Forms.DataGridView
    Private CO_sParamValues As String
    Private CO_sParamOutput As String
    Private CO_sOwnScript As String
    ''' <summary>
    ''' Declared WithEvents, so any Handles clauses for this timer are attached as soon as the
    ''' initializer assigns it.
    ''' </summary>
    Friend WithEvents CO_tmrSQLExec As New System.Windows.Forms.Timer
    Private CO_SDataset As New DataSet
    Private CO_sTable As System.Data.DataTable
    Private CO_sTransaction As SqlTransaction
    Private CO_iTop As Integer
    Private CO_iErrors As Boolean = False
    Private CO_iRollback As Boolean = False
    Private CO_cmMenu As New ContextMenuStrip

#End Region

    Public Sub New()
        CO_InitializeComponent()
    End Sub

End Class
End Namespace
