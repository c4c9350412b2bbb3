' Holds the settings of one exported SQL script and shows them in a property-grid editor through
' System.ComponentModel attributes. Category groups the properties and DisplayName and Description
' label them. DefaultValue decides which values the grid treats as unchanged, and Editor picks the
' dropdown or dialog used for editing. Each setter writes its backing field and raises IsDirty,
' the one shared flag telling the owner that a save is due. Nothing in the class clears IsDirty,
' so the code that saves must reset it afterwards. Code that loads the object through these
' setters must also reset it.
Imports System.ComponentModel

Namespace App
    Friend Class ScriptExportSettings
        ''' <summary>
        ''' Backing fields start at the type defaults (False, 0, Nothing). These agree with the
        ''' DefaultValue attributes on the matching properties, so a fresh instance shows those
        ''' properties as not modified.
        ''' </summary>
        Private m_SeparateThread As Boolean
        Private m_CheckRollbackCheckbox As Boolean
        Private m_ExecutionTimeout As Integer
        Private m_MinimumWaitTime As Integer
        Private m_NotifyOnExecute As String
        Private m_SqlObjectEnabled As Boolean
        Private m_Author As String
        Private m_FriendlyName As String
        Private m_TreeCategory As String
        Private m_Purpose As String
        Private m_SqlObjectName As String
        Private m_Keywords As String
        Private m_ObjectType As String
        Private m_AutoSave As Boolean
        Private m_IncludeSqlScript As Boolean
        Private m_MultiValueParam As Boolean
        Private m_ExcelFilePath As String

        '----------------------------------------------------------------------------------------------------------------
        <Category("Export"), DisplayName("Separate Thread"),
        Description("Execute SQL Script in a separate Thread"), DefaultValue(False)>
        Public Property SeparateThread() As Boolean
            Get
                Return m_SeparateThread
            End Get
            Set(value As Boolean)
                ' Unlike every other setter here, this one marks the settings dirty only on a real
                ' change. Assigning True when the field is already True leaves IsDirty as it was.
                ' The field is written either way, which has no effect when the values are equal.
                If m_SeparateThread <> value Then
                    IsDirty = True
                End If
                m_SeparateThread = value
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Execution"),
        Description("Turn on Rollback Checkbox"), DisplayName("Check Rollback Checkbox"), DefaultValue(False)>
        Public Property CheckRollbackCheckbox() As Boolean
            Get
                Return m_CheckRollbackCheckbox
            End Get
            Set(value As Boolean)
                ' Marks the settings dirty on every assignment, even when the value is unchanged.
                ' So re-applying a loaded value still flags the settings for saving.
                m_CheckRollbackCheckbox = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Execution"), DefaultValue(0),
        Description("Execution timeout in seconds (0-Unlimited)")>
        Public Property ExecutionTimeout() As Integer
            Get
                Return m_ExecutionTimeout
            End Get
            Set(value As Integer)
                ' No range check is made, so a negative number is stored as given. The grid's
                ' integer conversion rejects non-numeric text before this setter is reached.
                m_ExecutionTimeout = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Execution"), DefaultValue(0),
        Description("Dont let script run more than once in this number of minutes"), DisplayName("Minimum wait time")>
        Public Property MinimumWaitTime() As Integer
            Get
                Return m_MinimumWaitTime
            End Get
            Set(value As Integer)
                ' The value is a count of minutes, stored without validation. Like the timeout, it
                ' defaults to 0.
                m_MinimumWaitTime = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Execution"),
        Description("eMail to be notified when this SP is executed, requires SQL Mail"), DisplayName("Notify when Execute")>
        Public Property NotifyOnExecute() As String
            Get
                Return m_NotifyOnExecute
            End Get
            Set(value As String)
                ' Stored exactly as given, including Nothing or an empty string. No address format
                ' is checked here.
                m_NotifyOnExecute = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Execution"), DefaultValue(False),
        Description("SQL object enabled in TGP?")>
        Public Property SqlObjectEnabled() As Boolean
            Get
                Return m_SqlObjectEnabled
            End Get
            Set(value As Boolean)
                ' Marks the settings dirty on any assignment, like the other Execution settings
                ' apart from SeparateThread.
                m_SqlObjectEnabled = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"),
        Description("Author that created the script")>
        Public Property Author() As String
            Get
                Return m_Author
            End Get
            Set(value As String)
                ' No DefaultValue is declared, so a new instance holds Nothing until an author is
                ' assigned.
                m_Author = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"), [ReadOnly](True),
        Description("Should this field be read only?")>
        Public Property ScriptDate() As Date
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"), [ReadOnly](True),
        Description("Friendly Name of this script")>
        Public Property FriendlyName() As String
            Get
                Return m_FriendlyName
            End Get
            Set(value As String)
                ' ReadOnly(True) only stops editing in the grid. Code can still assign this
                ' property, and such an assignment marks the settings dirty.
                m_FriendlyName = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"),
        Description("Category for this Script (In Treeview)")>
        Public Property TreeCategory() As String
            Get
                Return m_TreeCategory
            End Get
            Set(value As String)
                ' Free text with no check. An empty or Nothing value is stored as is.
                m_TreeCategory = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"), [ReadOnly](True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor)),
        Description("Purpose and instructions for this script that the user should know")>
        Public Property Purpose() As String
            Get
                Return m_Purpose
            End Get
            Set(value As String)
                ' The MultilineStringEditor lets the grid show a multi-line text box. Because of
                ' ReadOnly(True), only code can change the value, and doing so still sets IsDirty.
                m_Purpose = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"), DisplayName("SQL Object name"),
        Description("Name of this Object in SQL Server")>
        Public Property SqlObjectName() As String
            Get
                Return m_SqlObjectName
            End Get
            Set(value As String)
                ' Stored without any check against the server. Changing it marks the settings
                ' dirty even when only the letter case differs.
                m_SqlObjectName = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"), DisplayName("Keywords"),
        Description("Keywords for search")>
        Public Property Keywords() As String
            Get
                Return m_Keywords
            End Get
            Set(value As String)
                ' Keywords are kept as one string. No splitting or trimming happens in this class.
                m_Keywords = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Global Settings"), [ReadOnly](True), DisplayName("Object Type"),
        Description("SQL Object Type")>
        Public Property ObjectType() As String
            Get
                Return m_ObjectType
            End Get
            Set(value As String)
                ' Read-only in the grid, like FriendlyName and Purpose, but writable from code.
                ' Writing it from code sets IsDirty.
                m_ObjectType = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Export"), DisplayName("Auto Save"), DefaultValue(False),
        Description("Immediately Save to Excel when exporting")>
        Public Property AutoSave() As Boolean
            Get
                Return m_AutoSave
            End Get
            Set(value As Boolean)
                ' Marks the settings dirty on every assignment, whether or not the value changes.
                m_AutoSave = value
                IsDirty = True
            End Set
        End Property
        ''' <summary>
        ''' This and the two properties below it mark the settings dirty on any assignment.
        ''' </summary>
        <Category("Export"), DisplayName("Include SQL Script"), DefaultValue(False),
        Description("Include SQL Script in Excel File as hidden tab")>
        Public Property IncludeSqlScript() As Boolean
            Get
                Return m_IncludeSqlScript
            End Get
            Set(value As Boolean)
                m_IncludeSqlScript = value
                IsDirty = True
            End Set
        End Property
        ''' <summary>
        ''' This class only stores the flag. Nothing here converts pasted lines or checks parameter
        ''' length.
        ''' </summary>
        <Category("Export"), DisplayName("Multi Value Param"), DefaultValue(False),
        Description("Allow converstion to '','','' when pasting multiple lines if string parameter with more than 100 char, to be used with 'IN (@param)' form ")>
        Public Property MultiValueParam() As Boolean
            Get
                Return m_MultiValueParam
            End Get
            Set(value As Boolean)
                m_MultiValueParam = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Export"), Editor(GetType(System.Windows.Forms.Design.FolderNameEditor), GetType(System.Drawing.Design.UITypeEditor)),
        Description("Path of Excel File")>
        Public Property ExcelFilePath() As String
            Get
                Return m_ExcelFilePath
            End Get
            Set(value As String)
                ' The FolderNameEditor opens a folder picker, so a value chosen in the grid is a
                ' folder path. Text typed directly, or Nothing, is stored unchecked.
                m_ExcelFilePath = value
                IsDirty = True
            End Set
        End Property
        '----------------------------------------------------------------------------------------------------------------
        <Category("Version"), DefaultValue("2.5")>
        Public Property ScriptVersion() As String = "2.5"
        '----------------------------------------------------------------------------------------------------------------
        'Identify if UP settings have changed and should be saved
        <Browsable(False), DefaultValue(False)>
        Public Property IsDirty() As Boolean = False
        '----------------------------------------------------------------------------------------------------------------
    End Class
End Namespace
