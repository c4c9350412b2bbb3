' Declares the state of the ConfigForm window, a partial Windows Forms class marked as
' designer-generated: one component container, a set of control fields, and private per-instance
' flags and references. The control fields are Friend and WithEvents, so any method of the class
' whose Handles clause names one of them is wired to whatever control is assigned to that field,
' and assigning a new control moves those handlers to it. Every member here is a declaration. Each
' field holds its default, Nothing or False, until some code of the class assigns it.
Namespace App
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class ConfigForm
        Inherits System.Windows.Forms.Form

        'Required by the Windows Form Designer
        Private _components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Because each control field is WithEvents, Visual Basic wraps it in a property. Reading
        ''' it costs a property call, and setting it to Nothing detaches every Handles-bound handler
        ''' for that field.
        ''' </summary>
        Friend WithEvents pnlCopyPaste As System.Windows.Forms.Panel
        ''' <summary>
        ''' This panel and advPnlBridge are typed as daltaDex.advPanel rather than a standard Panel,
        ''' so the form needs the assembly that defines that type at both compile time and run time.
        ''' </summary>
        Friend WithEvents advPnlCopyPaste As daltaDex.advPanel
        Friend WithEvents Label49 As System.Windows.Forms.Label
        Friend WithEvents tvCopyPaste As System.Windows.Forms.TreeView
        Friend WithEvents chkAAcounting As System.Windows.Forms.CheckBox
        Friend WithEvents chkMultidocument As System.Windows.Forms.CheckBox
        Friend WithEvents rbExtended As System.Windows.Forms.RadioButton
        Friend WithEvents rbRegular As System.Windows.Forms.RadioButton
        Friend WithEvents btnCopyTemplate As System.Windows.Forms.Button
        Friend WithEvents Label47 As System.Windows.Forms.Label
        Friend WithEvents btn_Remember_Query As System.Windows.Forms.Button
        Friend WithEvents chkTGPRemote_CloseRemoteDisconnectedSessions As System.Windows.Forms.CheckBox
        Friend WithEvents tvFormConfig As System.Windows.Forms.TreeView
        Friend WithEvents Label48 As System.Windows.Forms.Label
        Friend WithEvents chkFormProgressBar As System.Windows.Forms.CheckBox
        Friend WithEvents Label51 As System.Windows.Forms.Label
        Friend WithEvents chkTheButtonAutoRefresh As System.Windows.Forms.CheckBox
        Friend WithEvents btnTGPRememberUpgrade As System.Windows.Forms.Button
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
        Friend WithEvents Label52 As System.Windows.Forms.Label
        ''' <summary>
        ''' A TextBox holds its content as a String and, by default, accepts any characters. Code
        ''' reading this field as a number must convert it and must handle input that is empty or
        ''' not numeric.
        ''' </summary>
        Friend WithEvents txtSQLPasteTimeout As System.Windows.Forms.TextBox
        Friend WithEvents cmbSeriesFilter_Validate As System.Windows.Forms.ComboBox
        Friend WithEvents Label53 As System.Windows.Forms.Label
        Friend WithEvents btn_Val_Save As System.Windows.Forms.Button
        Friend WithEvents BridgePanel As System.Windows.Forms.Panel
        Friend WithEvents advPnlBridge As daltaDex.advPanel
        Friend WithEvents txtSQLLogin As System.Windows.Forms.TextBox
        Friend WithEvents btnTGPBridgeFolder As System.Windows.Forms.Button
        Friend WithEvents btnTGPBridgeActivate As System.Windows.Forms.Button
        Friend WithEvents txtTGPBridgeFolder As System.Windows.Forms.TextBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label54 As System.Windows.Forms.Label
        Friend WithEvents Label55 As System.Windows.Forms.Label
        Friend WithEvents txtSQLPassword As System.Windows.Forms.TextBox
        Friend WithEvents SqlPasswordLabel As System.Windows.Forms.Label
        Friend WithEvents lblSQLLogin As System.Windows.Forms.Label
        Friend WithEvents SqlDatabaseTextBox As System.Windows.Forms.TextBox
        Friend WithEvents txtSQLServer As System.Windows.Forms.TextBox
        ''' <summary>
        ''' RadioButtons are mutually exclusive only among siblings in the same parent container.
        ''' Checking this one clears rbSQLIntegAuth automatically only if both share a parent.
        ''' </summary>
        Friend WithEvents rbSQLAuth As System.Windows.Forms.RadioButton
        Friend WithEvents rbSQLIntegAuth As System.Windows.Forms.RadioButton
        Friend WithEvents Label56 As System.Windows.Forms.Label
        Friend WithEvents txtSQLCopyPasteScript As System.Windows.Forms.TextBox
        Friend WithEvents chkTGPCopyPasteEntity As System.Windows.Forms.CheckBox
        Friend WithEvents cmbCopyPasteEntities As System.Windows.Forms.ComboBox
        Friend WithEvents Label57 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents txtTGPBridgePostProc As System.Windows.Forms.TextBox
        Friend WithEvents txt_UP_ManagerEmail As System.Windows.Forms.TextBox
        Friend WithEvents txt_UP_JobTitle As System.Windows.Forms.TextBox
        Friend WithEvents Label76 As System.Windows.Forms.Label
        Friend WithEvents cmb_UP_Department As System.Windows.Forms.ComboBox
        Friend WithEvents btnNextIDSave As System.Windows.Forms.Button
        Friend WithEvents btnHelpControlDesk As System.Windows.Forms.Button
        Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
        ''' <summary>
        ''' A DataGridView cell value is an Object. A cell in a row that was never filled can be
        ''' Nothing or DBNull, so reads should test for both before converting.
        ''' </summary>
        Friend WithEvents dgv_UP_Unposted As System.Windows.Forms.DataGridView
        Friend WithEvents Label79 As System.Windows.Forms.Label
        Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
        Friend WithEvents pnl_TCD_Panel1 As System.Windows.Forms.Panel
        ''' <summary>
        ''' Chart comes from System.Windows.Forms.DataVisualization, so that assembly must be
        ''' referenced alongside Windows Forms.
        ''' </summary>
        Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
        Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
        Friend WithEvents Label80 As System.Windows.Forms.Label
        Friend WithEvents Panel4 As System.Windows.Forms.Panel
        Friend WithEvents Label81 As System.Windows.Forms.Label
        Friend WithEvents Label82 As System.Windows.Forms.Label
        Friend WithEvents Label83 As System.Windows.Forms.Label
        Friend WithEvents btnFontSmaller As System.Windows.Forms.Button
        Friend WithEvents btnFontBigger As System.Windows.Forms.Button
        Friend WithEvents lblVersion As System.Windows.Forms.Label
        Friend WithEvents dSeries As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dForm As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dTarget As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' Cells in a check box column return Object rather than Boolean. A new or unedited row may
        ''' yield Nothing, so a direct CBool on such a cell can fail.
        ''' </summary>
        Friend WithEvents dEnabled As System.Windows.Forms.DataGridViewCheckBoxColumn
        Friend WithEvents dAllWindows As System.Windows.Forms.DataGridViewCheckBoxColumn
        Friend WithEvents dNotify As System.Windows.Forms.DataGridViewCheckBoxColumn
        Friend WithEvents dStoredProc As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dPassword As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' A click on a button column cell does not raise an event on the column itself. It arrives
        ''' through the owning grid's CellContentClick or CellClick, with the column index in the
        ''' event arguments.
        ''' </summary>
        Friend WithEvents btnTGPValSPCreate As System.Windows.Forms.DataGridViewButtonColumn
        Friend WithEvents cEnableHTTP As System.Windows.Forms.DataGridViewCheckBoxColumn
        Friend WithEvents btn_TGPV_Rest As System.Windows.Forms.DataGridViewButtonColumn
        ''' <summary>
        ''' This field is not WithEvents, so no Handles clause can bind to it. Any event handling
        ''' for it must use AddHandler and should use a matching RemoveHandler.
        ''' </summary>
        Private _treeView As daltaDex.advTSTreeView
        ''' <summary>
        ''' Ping implements IDisposable. A single instance throws InvalidOperationException if a
        ''' second asynchronous send starts before the first completes.
        ''' </summary>
        Private _ping As Net.NetworkInformation.Ping
        ''' <summary>
        ''' A Dim field at class level is Private. Each of these Booleans starts False for every new
        ''' form instance, so a flag means "not yet" until code sets it.
        ''' </summary>
        Dim _isLoading As Boolean
        Dim _isFillingScreenSettings As Boolean
        Dim _isEncrypted As Boolean
        Dim _isChecking As Boolean
        Dim _configLoaded As Boolean
        Dim _isConnected As Boolean
        Dim _closeDisconnectedEnabled As Boolean
        Private _connectionInfo As DatabaseInstaller
        Private _columnInfo As DictionaryAddIn.WindowBounds
        ''' <summary>
        ''' Until assigned, this style reference is Nothing. Setting a member on it before creating
        ''' a DataGridViewCellStyle raises NullReferenceException.
        ''' </summary>
        Dim _cellStyle As DataGridViewCellStyle
        Dim _isEnabled As Boolean
        Dim _isVisible As Boolean
        Dim _isReadOnly As Boolean
        Dim _configInitialized As Boolean
        Dim _formsLoaded As Boolean
        Dim _isInitialized2 As Boolean
        Dim _isBusy As Boolean
        Dim _buttonLoaded As Boolean
        Dim _isPendingRefresh As Boolean
        Dim _isAutoSaved As Boolean
        Dim _isConfirmed As Boolean
        Dim _isLocked As Boolean
        Dim _isHidden As Boolean
        Dim _isFiltered As Boolean
        Dim _isSorted As Boolean
        Dim _isInitialized As Boolean
        Dim _isSubscribed As Boolean
        Dim _copyPasteInitialized As Boolean
        Dim _isRegistered As Boolean
        ''' <summary>
        ''' Starts as Nothing. The Visual Basic = operator treats Nothing as equal to an empty
        ''' string, but calling a String method on it throws NullReferenceException.
        ''' </summary>
        Dim _currentPage As String
    End Class
End Namespace
