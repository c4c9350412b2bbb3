' Declares a form that keeps the state for running SQL commands and showing their results, with
' the status flags, command, reader, transaction and result data set held as fields. The
' constructor runs InitializeComponent before anything else. Dispose releases the component
' container and then hands disposal to the base form.
Imports System.Data.SqlClient

Namespace App
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class DetailsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#Region "Variables"
    Public IsExecuting As Boolean = False
    Private _isInitialized As Boolean = False
    Private _isHistoryLoaded As Boolean = False
    Private _isRefreshing As Boolean = False
    Private _isCancelRequested As Boolean = False
    Private _executionTask As Task
    Private Const ResultCode As Integer = 770
    Private _selectedProcedure As String = ""
    Private _reader As SqlDataReader
    Private _selectedIndex As Integer = 0
    Private _currentSql As String = ""
    ''' <summary>
    ''' Field initializers such as this string-table lookup run when the form is constructed, before
    ''' InitializeComponent is called in New.
    ''' </summary>
    Private _windowCaption As String = StringTable.ReadString(18808)
    Private _lastSelection As Object
    ''' <summary>
    ''' A single command object is created with each form instance.
    ''' </summary>
    Private _command As SqlCommand = New SqlCommand()
    Private _valueTextBox As daltaDex.advTextBox
    Private _dateFilterPicker As daltaDex.advDatePicker
    Private _includeFlagBox As daltaDex.advCheckBox
    Private _parametersGrid As System.Windows.Forms.DataGridView
    Private _procedureName As String
    Private _procedureNotes As String
    Private _executionSummary As String
    Public WithEvents tmrSQLExec As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Private _resultDataSet As System.Data.DataSet = New System.Data.DataSet
    Private _resultTable As System.Data.DataTable
    Private _transaction As SqlTransaction
    Private _executionCount As Integer
    Private _isRollbackEnabled As Boolean = False
    Private _isHistoryDirty As Boolean = False

    'Right click
    Private _gridContextMenu As New ContextMenuStrip()
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's disposal run even if disposing the components throws.
        Try
            ' The component container is released only on explicit disposal, not when Dispose is
            ' reached from finalization.
            If disposing Then
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
