' Holds the per-script settings of a SQL script runner as a property bag, with each property
' tagged by System.ComponentModel attributes so a PropertyGrid can group, label, describe and edit
' it. Every value lives in a private backing field, and most setters also raise the shared
' CO__settingsChanged flag, so the owner can tell after editing whether anything needs saving. The
' flag goes back to False only through CO_SettingsChanged, which is hidden from the grid; nothing
' in this class clears it on its own. CO_DateCreated and CO_ScriptVersion are the exceptions:
' their setters change the value without raising the flag.
Imports System.ComponentModel

Namespace A
Public Class CO_advTitaniumGP_tgpAppSettings
#Region " Parameters "
    ''' <summary>
    ''' Backing fields start at their type defaults (False, 0, Nothing, DateTime.MinValue); the
    ''' DefaultValue attributes below only tell the grid which value counts as default for display
    ''' and reset, they do not initialize these fields.
    ''' </summary>
    Private CO__inAthread As Boolean
    Private CO__rollbackcheckbox As Boolean
    Private CO__timeout As Integer
    Private CO__runMaxEvery As Integer
    Private CO__notifyemail As String
    Private CO__enabled As Boolean
    Private CO__author As String
    Private CO__datecreated As DateTime
    Private CO__title As String
    Private CO__category As String
    Private CO__description As String
    Private CO__objectname As String
    Private CO__keywords As String
    Private CO__sqlObjectType As String
    Private CO__autosave As Boolean
    Private CO__includesqlscript As Boolean
    Private CO__multivalueparam As Boolean
    Private CO__path As String
#End Region

    ''' <summary>
    ''' Initialized to "2.5" to match DefaultValue("2.5") on CO_ScriptVersion, so a fresh instance
    ''' shows the version as unchanged in the grid.
    ''' </summary>
    Private CO__appVersion As String = "2.5"
    ''' <summary>
    ''' Dirty flag shared by nearly all setters; once True it stays True until something assigns
    ''' False through CO_SettingsChanged.
    ''' </summary>
    Private CO__settingsChanged As Boolean = False

    <DefaultValue(False), DisplayName("Separate Thread"), Description("Execute SQL Script in a separate Thread"), Category("Export")> _
    Public Property CO_SeparateThread() As Boolean
        Get
            Return CO__inAthread
        End Get
        Set(ByVal value As Boolean)
            ' Only this setter compares before flagging: assigning True when the field is already
            ' True leaves the flag alone, whereas assigning 30 to CO_Timeout when it already holds
            ' 30 still sets the flag.
            If CO__inAthread <> value Then
                CO__settingsChanged = True
            End If
            CO__inAthread = value
        End Set
    End Property

    <DisplayName("Check Rollback Checkbox"), DefaultValue(False), Description("Turn on Rollback Checkbox"), Category("Execution")> _
    Public Property CO_RollBackCheckbox() As Boolean
        Get
            Return CO__rollbackcheckbox
        End Get
        Set(ByVal value As Boolean)
            CO__rollbackcheckbox = value
            CO__settingsChanged = True
        End Set
    End Property

    <Description("Execution timeout in seconds (0-Unlimited)"), DefaultValue(0), Category("Execution")> _
    Public Property CO_Timeout() As Integer
        Get
            Return CO__timeout
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is stored, negatives included; the "0-Unlimited" meaning exists only in
            ' the Description text and is not checked here.
            CO__timeout = value
            CO__settingsChanged = True
        End Set
    End Property

    <Category("Execution"), Description("Dont let script run more than once in this number of minutes"), DisplayName("Minimum wait time"), DefaultValue(0)> _
    Public Property CO_RunMaxEvery() As Integer
        Get
            Return CO__runMaxEvery
        End Get
        Set(ByVal value As Integer)
            ' No range check either; a value of 0 or below is stored as given.
            CO__runMaxEvery = value
            CO__settingsChanged = True
        End Set
    End Property

    <DisplayName("Notify when Execute"), Description("eMail to be notified when this SP is executed, requires SQL Mail"), Category("Execution")> _
    Public Property CO_NotifyWhenExecute() As String
        Get
            Return CO__notifyemail
        End Get
        Set(ByVal value As String)
            CO__notifyemail = value
            CO__settingsChanged = True
        End Set
    End Property

    <Category("Execution"), Description("SQL object enabled in TGP?"), DefaultValue(False)> _
    Public Property CO_Enabled() As Boolean
        Get
            Return CO__enabled
        End Get
        Set(ByVal value As Boolean)
            CO__enabled = value
            CO__settingsChanged = True
        End Set
    End Property

    <Description("Author that created the script"), Category("Global Settings")> _
    Public Property CO_Author() As String
        Get
            Return CO__author
        End Get
        Set(ByVal value As String)
            CO__author = value
            CO__settingsChanged = True
        End Set
    End Property

    ''' <summary>
    ''' ReadOnly(True) only stops editing in the grid, code can still assign. Unlike most setters
    ''' this one does not raise the dirty flag, so filling in the creation date leaves
    ''' CO_SettingsChanged as it was.
    ''' </summary>
    <Description("Should this field be read only?"), Category("Global Settings"), [ReadOnly](True)> _
    Public Property CO_DateCreated() As DateTime
        Get
            Return CO__datecreated
        End Get
        Set(ByVal value As DateTime)
            CO__datecreated = value
        End Set
    End Property

    ''' <summary>
    ''' ReadOnly(True) applies to the grid only; assigning the title from code still marks the
    ''' settings as changed.
    ''' </summary>
    <Description("Friendly Name of this script"), [ReadOnly](True), Category("Global Settings")> _
    Public Property CO_Title() As String
        Get
            Return CO__title
        End Get
        Set(ByVal value As String)
            CO__title = value
            CO__settingsChanged = True
        End Set
    End Property

    <Category("Global Settings"), Description("Category for this Script (In Treeview)")> _
    Public Property CO_Category() As String
        Get
            Return CO__category
        End Get
        Set(ByVal value As String)
            CO__category = value
            CO__settingsChanged = True
        End Set
    End Property

    ''' <summary>
    ''' MultilineStringEditor gives the grid a multi-line text editor for this value; like the
    ''' title, assignment from code still raises the dirty flag.
    ''' </summary>
    <Category("Global Settings"), [ReadOnly](True), Description("Purpose and instructions for this script that the user should know"), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property CO_Description() As String
        Get
            Return CO__description
        End Get
        Set(ByVal value As String)
            CO__description = value
            CO__settingsChanged = True
        End Set
    End Property

    <Category("Global Settings"), Description("Name of this Object in SQL Server"), DisplayName("SQL Object name")> _
    Public Property CO_ObjectName() As String
        Get
            Return CO__objectname
        End Get
        Set(ByVal value As String)
            CO__objectname = value
            CO__settingsChanged = True
        End Set
    End Property

    <Description("Keywords for search"), DisplayName("Keywords"), Category("Global Settings")> _
    Public Property CO_Keywords() As String
        Get
            Return CO__keywords
        End Get
        Set(ByVal value As String)
            CO__keywords = value
            CO__settingsChanged = True
        End Set
    End Property

    <Category("Global Settings"), [ReadOnly](True), DisplayName("Object Type"), Description("SQL Object Type")> _
    Public Property CO_SQLObjectType() As String
        Get
            Return CO__sqlObjectType
        End Get
        Set(ByVal value As String)
            CO__sqlObjectType = value
            CO__settingsChanged = True
        End Set
    End Property


    <Category("Export"), DefaultValue(False), Description("Immediately Save to Excel when exporting"), DisplayName("Auto Save")> _
    Public Property CO_AutoSave() As Boolean
        Get
            Return CO__autosave
        End Get
        Set(ByVal value As Boolean)
            CO__autosave = value
            CO__settingsChanged = True
        End Set
    End Property

    <Category("Export"), DefaultValue(False), Description("Include SQL Script in Excel File as hidden tab"), DisplayName("Include SQL Script")> _
    Public Property CO_IncludeSQLScript() As Boolean
        Get
            Return CO__includesqlscript
        End Get
        Set(ByVal value As Boolean)
            CO__includesqlscript = value
            CO__settingsChanged = True
        End Set
    End Property

 

    ''' <summary>
    ''' This class only stores the switch; the conversion described in the Description text is not
    ''' performed by anything here.
    ''' </summary>
    <Category("Export"), DefaultValue(False), Description("Allow converstion to '','','' when pasting multiple lines if string parameter with more than 100 char, to be used with 'IN (@param)' form "), DisplayName("Multi Value Param")> _
    Public Property CO_MultiValueParam() As Boolean
        Get
            Return CO__multivalueparam
        End Get
        Set(ByVal value As Boolean)
            CO__multivalueparam = value
            CO__settingsChanged = True
        End Set
    End Property
    ''' <summary>
    ''' FolderNameEditor opens a folder browser, so a value picked in the grid is a folder path,
    ''' even though the Description speaks of an Excel file.
    ''' </summary>
    <Category("Export"), Description("Path of Excel File"), Editor(GetType(System.Windows.Forms.Design.FolderNameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property CO_Path() As String
        Get
            Return CO__path
        End Get
        Set(ByVal value As String)
            CO__path = value
            CO__settingsChanged = True

        End Set
    End Property
    ''' <summary>
    ''' This setter does not raise the dirty flag, so changing the version alone is not reported
    ''' through CO_SettingsChanged.
    ''' </summary>
    <Category("Version"), DefaultValue("2.5")> _
    Public Property CO_ScriptVersion() As String
        Get
            Return CO__appVersion
        End Get
        Set(ByVal value As String)
            CO__appVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps the flag out of the grid; assigning False is the only way this class
    ''' resets it, and assigning True marks the settings dirty directly.
    ''' </summary>
    <Browsable(False), DefaultValue(False)> _
    Public Property CO_SettingsChanged() As Boolean
        Get
            Return CO__settingsChanged
        End Get
        Set(ByVal value As Boolean)
            CO__settingsChanged = value
        End Set
    End Property


End Class
End Namespace
