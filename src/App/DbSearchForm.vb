' Declares the fields of a partial Windows Forms form. These are its child controls (panels,
' labels, radio buttons, a status strip and an iGrid) and private state: search text, timing, row
' counts and three DataSet/SqlDataAdapter pairs. The constructor hands all setup to
' InitializeComponent2. Dispose releases the component container before the base form.
Imports System.Data.SqlClient
Imports TenTec.Windows.iGridLib
Imports TenTec.Windows.iGridLib.Filtering

Namespace App

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class DbSearchForm
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Setup is delegated to InitializeComponent2, the only call made here.
  ''' </summary>
  Public Sub New()
    InitializeComponent2()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the form
    ' itself is still released.
    Try
      ' Components are released only when disposing is True, meaning an explicit Dispose call and
      ' not finalization.
      If disposing Then
        ' _components may be Nothing, so it is checked before being disposed.
        If Not (_components Is Nothing) Then
          _components.Dispose()
        End If
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub
  Private _components As System.ComponentModel.IContainer
    Friend WithEvents pnlSQL As System.Windows.Forms.Panel
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents radSearchColumns As System.Windows.Forms.RadioButton
    Friend WithEvents radSearchTables As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents pnlMaster As Panel
    Friend WithEvents lblIncludeInSearch As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnShowSQL As System.Windows.Forms.Button
  Friend WithEvents btnBack As System.Windows.Forms.Button
  Friend WithEvents btnCreateView As System.Windows.Forms.Button
    Friend WithEvents chkIncNotes As System.Windows.Forms.CheckBox
    Friend WithEvents lblT_DexRowID As System.Windows.Forms.Label
    Friend WithEvents lblT_Indexes As System.Windows.Forms.Label
    Friend WithEvents lblT_TGPRemember As System.Windows.Forms.Label
    Friend WithEvents lblT_Triggers As System.Windows.Forms.Label
    Friend WithEvents lblT_Fields As System.Windows.Forms.Label
    Friend WithEvents lblT_Records As System.Windows.Forms.Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents IGrid1 As iGrid

    Private _isBusy As Boolean = False
    Private _deadline As DateTime
    Private _timeLimit As TimeSpan
    Private _currentTable As String
    Private _isPreviewEnabled As Boolean = False
    Private _columnNames As String()
    Private _cellStyles As iGCellStyle()
    Private _isFilling As Boolean = False
    Private _columnsLoaded As Boolean = False
    Private _searchText As String = ""
    Private _previousSql As String = ""
    Private _rowCount As Integer = 0
    ''' <summary>
    ''' The field initializer reads DictionaryAddIn.ServerName2 once, when each form instance is
    ''' created. Later changes to that value do not reach this field.
    ''' </summary>
    Private _connectionName As String = DictionaryAddIn.ServerName2
    ''' <summary>
    ''' Now is captured as local time at construction.
    ''' </summary>
    Private _loadedAt As DateTime = Now
    Private _lastTab As TabPage = Nothing
    Private _lastSearch As String = ""
    ''' <summary>
    ''' _isDirty is Friend, so other code in the assembly can read or set it, while the other state
    ''' fields are Private.
    ''' </summary>
    Friend _isDirty As Boolean = False
    Private _lastError As String = ""
    ''' <summary>
    ''' Each form gets its own two ColumnChooser instances. They are declared WithEvents so that
    ''' Handles clauses can attach to their events.
    ''' </summary>
    Private WithEvents fColumnChooser1 As ColumnChooser = New ColumnChooser()
    Private WithEvents fColumnChooser2 As ColumnChooser = New ColumnChooser()
    ''' <summary>
    ''' Being Shared, this helper and the one below hold a single value for all form instances.
    ''' </summary>
    Private Shared _resourcesGridClipboard As ClipboardHelper
    Private Shared _resultsGridClipboard As ClipboardHelper
    ''' <summary>
    ''' Each of the three DataSet/SqlDataAdapter pairs is created empty at construction and is
    ''' separate from the others.
    ''' </summary>
    Private _resultsDataSet As DataSet = New DataSet()
    Private _resultsAdapter As SqlDataAdapter = New SqlDataAdapter()
    Private _resultDataSet As DataSet = New DataSet()
    Private _dataAdapter As SqlDataAdapter = New SqlDataAdapter()
    Private _columnsDataSet As DataSet = New DataSet()
    Private _columnsAdapter As SqlDataAdapter = New SqlDataAdapter()
    Private _currentDatabase As String = ""
    ''' <summary>
    ''' These Shared handlers are created once, at the class's first use, and are shared by every
    ''' form.
    ''' </summary>
    Private Shared _defaultOptions1 As RowNumberingHandler = New RowNumberingHandler()
    Private Shared _defaultOptions2 As RowNumberingHandler = New RowNumberingHandler()
End Class

End Namespace
