Imports System.ComponentModel
Imports System.Reflection

Namespace daltaDex
''' <summary>
''' Settings for one elastic window tab, edited in a property grid. Category groups the entries and
''' Description is their help text. ReadOnly(True) only blocks editing in the grid, so code can
''' still assign every property here.
''' </summary>
Friend Class AppSettings_ElasticWindow

#Region "Declarations"
    Private _saveOnClose As Boolean = True
    ''' <summary>
    ''' Starts False, and only the SettingsChanged setter changes it. Assigning any other property
    ''' of the tab leaves it False.
    ''' </summary>
    Private _settingsChanged As Boolean = False
    ''' <summary>
    ''' The same string-table entry seeds the version in all five settings classes, so they all
    ''' report the same version until code assigns another.
    ''' </summary>
    Private _appVersion As String = App.StringTable.ReadString(3959442)
    Private _windowSize As Size = New Size(100, 100)
    ''' <summary>
    ''' The tab's control name starts from a string-table entry, so ControlName has text before any
    ''' assignment. The control names in the field settings classes below start as Nothing.
    ''' </summary>
    Private _controlName As String = App.StringTable.ReadString(3939722)
    ''' <summary>
    ''' Nothing until assigned, so TabName returns Nothing rather than an empty string before then.
    ''' </summary>
    Private _tabName As String
    ''' <summary>
    ''' Starts True while Inquiry_Window declares DefaultValue(False). The grid therefore shows a
    ''' new tab's value in bold as changed, and Reset in the grid writes False.
    ''' </summary>
    Private _inquiryWindow As Boolean = True
    ''' <summary>
    ''' Description and ToolTip start as empty strings, so reading them before assignment gives ""
    ''' rather than Nothing. Only an explicit assignment of Nothing makes them Nothing.
    ''' </summary>
    Private _description As String = ""
    Private _toolTip As String = ""
    Private _location As Point
    ''' <summary>
    ''' The record count is kept as text (see Records), so numeric use needs parsing.
    ''' </summary>
    Private _records As String = App.StringTable.ReadString(13378)
    ''' <summary>
    ''' The text box uses this same starting data type. The numeric box, check box and picture box
    ''' each start from their own entry.
    ''' </summary>
    Private _dataType As String = App.StringTable.ReadString(3940631)
    Private _maxLength As Integer = 35
    Private _values() As String
    Private _displayOnly As Boolean = True
    ''' <summary>
    ''' The same entry seeds Casing in the text box and numeric box and Format in the picture box,
    ''' so they all start from the same text.
    ''' </summary>
    Private _characterCasing As String = App.StringTable.ReadString(12546)
    Private _createindexes As Boolean = True
    ''' <summary>
    ''' TableName reads this field, so it returns an empty string until code fills in the table
    ''' name. Code that tests for "no table yet" should test for empty, not for Nothing.
    ''' </summary>
    Private _SQLTableName As String = ""

    ''' <summary>
    ''' The timestamp, identity and remember flags all start True, but their properties declare
    ''' DefaultValue(False). A new tab shows all three as changed in the grid, and Reset clears each
    ''' one to False.
    ''' </summary>
    Private _rowTS As Boolean = True
    Private _rowID As Boolean = True
    Private _tgpRemember As Boolean = True
    ''' <summary>
    ''' Nothing means no colour has been chosen. Callers check HasValue before using the value.
    ''' </summary>
    Private _Backcolor As Color?

    Private testImg As Image
    ''' <summary>
    ''' Changes at run time whether the property grid lets a property of this class be edited. The
    ''' flag is changed on the ReadOnlyAttribute held by the type's property descriptor, not on this
    ''' object, so every AppSettings_ElasticWindow shown afterwards sees it until it is set again.
    ''' </summary>
    Public Sub SetReadOnlyProperty(ByVal propertyName As String, ByVal readOnlyValue As Boolean)
        ' The attribute is looked up first and its hidden field written second, because the write
        ' must reach the exact instance the grid later reads for that property. For example,
        ' calling with "TabName" and True locks the name in the grid, and calling again with
        ' "TabName" and False unlocks it.
        Dim readOnlyPropertyDescriptor As ReadOnlyAttribute

        ' propertyName must match a public property name exactly. An unknown name makes the
        ' descriptor lookup return Nothing, and this line then throws NullReferenceException.
        readOnlyPropertyDescriptor = TypeDescriptor.GetProperties(Me.GetType)(propertyName).Attributes(GetType(ReadOnlyAttribute))
        ' ReadOnlyAttribute has no public setter, so its non-public instance field is written
        ' through reflection. The field name read from the string table must match that field, or
        ' GetField returns Nothing and SetValue throws.
        readOnlyPropertyDescriptor.GetType().GetField(App.StringTable.ReadString(3934465), BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(readOnlyPropertyDescriptor, readOnlyValue)

    End Sub
#End Region

    ''' <summary>
    ''' Keep this explicit ReadOnly(False). It is the attribute SetReadOnlyProperty finds and flips
    ''' to lock or unlock the tab name in the grid.
    ''' </summary>
    <System.ComponentModel.ReadOnly(False)>
    <System.ComponentModel.Category("TitaniumGP Elastic Windows")>
    <System.ComponentModel.Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property TabName() As String
        Get
            ' Returns the stored reference unchanged. Callers that build a label or a column name
            ' from it get Nothing when no name was assigned.
            Return _tabName
        End Get
        Set(ByVal Value As String)
            ' Stored exactly as given, with no trimming, case change or character check, so an
            ' empty or Nothing name passes through.
            _tabName = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _displayOnly, which starts True. A new tab therefore reports read-only until code
    ''' or the grid sets this to False, and the grid marks True as differing from the declared
    ''' default.
    ''' </summary>
    <System.ComponentModel.Category("TitaniumGP Elastic Windows")>
    <System.ComponentModel.Description("Should this field be read only?")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property Display_Only() As Boolean
        Get
            Return _displayOnly
        End Get
        Set(ByVal Value As Boolean)
            _displayOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Only records whether a RowTS column is wanted. Nothing in this class creates the column.
    ''' </summary>
    <System.ComponentModel.Category("SQL Object Properties")>
    <System.ComponentModel.Description("Create Timestamp field RowTS")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property Create_TimeStamp() As Boolean
        Get
            Return _rowTS
        End Get
        Set(ByVal Value As Boolean)
            _rowTS = Value
        End Set
    End Property

    ''' <summary>
    ''' Only records whether a RowID column is wanted, in the same way as Create_TimeStamp. Both
    ''' flags start True.
    ''' </summary>
    <System.ComponentModel.Category("SQL Object Properties")>
    <System.ComponentModel.Description("Create Identity field RowID")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property Create_Identity() As Boolean
        Get
            Return _rowID
        End Get
        Set(ByVal Value As Boolean)
            _rowID = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _tgpRemember, which starts True, so a new tab asks for it until the flag is
    ''' cleared.
    ''' </summary>
    <System.ComponentModel.Category("TitaniumGP Elastic Windows")>
    <System.ComponentModel.Description("Add TGPRemember to this table")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property Create_TGPRemember() As Boolean
        Get
            Return _tgpRemember
        End Get
        Set(ByVal Value As Boolean)
            _tgpRemember = Value
        End Set
    End Property


    ''' <summary>
    ''' The grid cannot edit the table name; only code fills it in.
    ''' </summary>
    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Category("SQL Object Properties")>
    <System.ComponentModel.Description("SQL Table Name")>
    Public Property TableName() As String
        Get
            Return _SQLTableName
        End Get
        Set(ByVal Value As String)
            _SQLTableName = Value
        End Set
    End Property


    ''' <summary>
    ''' Backed by _inquiryWindow, which starts True. A new tab asks for the inquiry view until this
    ''' is set False.
    ''' </summary>
    <System.ComponentModel.Category("TitaniumGP Elastic Windows")>
    <System.ComponentModel.Description("Create a view version in the Inquiry Window")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property Inquiry_Window() As Boolean
        Get
            Return _inquiryWindow
        End Get
        Set(ByVal Value As Boolean)
            _inquiryWindow = Value
        End Set
    End Property

    ''' <summary>
    ''' This ReadOnly(True) is a separate attribute instance from the one on TabName.
    ''' SetReadOnlyProperty called with "ControlName" flips this one and leaves TabName unchanged.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Name for this tab")>
    <System.ComponentModel.DefaultValue("Normal")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property ControlName() As String
        Get
            Return _controlName
        End Get
        Set(ByVal Value As String)
            _controlName = Value
        End Set
    End Property

    ''' <summary>
    ''' The multi-line editor lets the grid take line breaks in the text, and the stored string
    ''' keeps them as typed.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Description for this Elastic Window")>
    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared nullable so that "no colour chosen" can be told apart from any real colour. The
    ''' ColorEditor lets the grid pick one.
    ''' </summary>
    <System.ComponentModel.Category("TitaniumGP Elastic Windows")>
    <System.ComponentModel.Description("Backcolor of this tab, Original is 'Control'")>
    <System.ComponentModel.DefaultValue("Control")>
    <System.ComponentModel.Editor(GetType(System.Drawing.Design.ColorEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Backcolor As Color?
        Get
            Return _Backcolor
        End Get
        Set(ByVal value As Color?)
            ' Once assigned, any Color counts as chosen, Color.Empty included. Only assigning
            ' Nothing returns the tab to "no colour".
            _Backcolor = value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Select the color for the tab")>
    Public Property ToolTip() As String
        Get
            Return _toolTip
        End Get
        Set(ByVal Value As String)
            _toolTip = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid, and no setter in this class touches it. Code that changes settings
    ''' must set it itself.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(False)>
    Public Property SettingsChanged() As Boolean
        Get
            ' Returns the flag as it was last set. This class never clears it, so code that saves
            ' the settings has to reset it itself.
            Return _settingsChanged
        End Get
        Set(ByVal Value As Boolean)
            _settingsChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only in the grid. Code sets the count as a string, not a number.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Current count of records in this table")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property Records() As String
        Get
            Return _records
        End Get
        Set(ByVal Value As String)
            ' Accepts any string, including text that is not a number, because nothing is parsed
            ' when the value is assigned.
            _records = Value
        End Set
    End Property

    ''' <summary>
    ''' Listed under the Version category but not editable there. DefaultValue("2.6") only changes
    ''' how the grid marks the value; it does not change what is stored.
    ''' </summary>
    <System.ComponentModel.Category("Version")>
    <System.ComponentModel.DefaultValue("2.6")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property TGPVersion() As String
        Get
            Return _appVersion
        End Get
        Set(ByVal Value As String)
            _appVersion = Value
        End Set
    End Property

End Class

''' <summary>
''' Settings for one text box field on an elastic window tab. It uses the same attribute rules as
''' the tab settings above.
''' </summary>
Friend Class AppSettings_Textbox

#Region "Declarations"
    Private _saveOnClose As Boolean = True
    ''' <summary>
    ''' Changes only through SettingsChanged. Editing FieldName, Size or any other property leaves
    ''' it False.
    ''' </summary>
    Private _settingsChanged As Boolean = False
    Private _appVersion As String = App.StringTable.ReadString(3959442)
    ''' <summary>
    ''' A new control is 100 x 100 pixels until Size is assigned.
    ''' </summary>
    Private _windowSize As Size = New Size(100, 100)
    Private _locationAdjusted As Boolean = True
    ''' <summary>
    ''' Nothing until assigned. ControlName is read-only in the grid, so only code sets it.
    ''' </summary>
    Private _controlName As String
    ''' <summary>
    ''' Starts as Nothing even though ControlType declares DefaultValue("TextBox"). The attribute
    ''' only guides the grid and never fills this field.
    ''' </summary>
    Private _controlType As String
    ''' <summary>
    ''' Nothing until assigned. Code that builds the label or the SQL column from this must handle
    ''' Nothing.
    ''' </summary>
    Private _fieldName As String
    ''' <summary>
    ''' The default value and the SQL script both start as Nothing, so code reading them must treat
    ''' Nothing as "not given".
    ''' </summary>
    Private _defaultValue As String
    ''' <summary>
    ''' Starts False, which matches Required's DefaultValue(False), so a new field shows Required as
    ''' unchanged in the grid.
    ''' </summary>
    Private _required As Boolean = False
    Private _SQLScript As String
    Private _toolTip As String = ""
    Private _description As String = ""
    ''' <summary>
    ''' Starts at (0, 0) until Location is assigned.
    ''' </summary>
    Private _location As Point
    Private _middlePoint As Integer = 0
    Private _dataType As String = App.StringTable.ReadString(3940631)
    ''' <summary>
    ''' Starts at 35, the same number as MaxLength's DefaultValue(35), so the grid shows the length
    ''' as unchanged until it is edited.
    ''' </summary>
    Private _maxLength As Integer = 35
    Private _values() As String
    ''' <summary>
    ''' Starts True while DisplayOnly declares DefaultValue(False). A new text box is read-only
    ''' until this is set False, and the grid shows True as changed.
    ''' </summary>
    Private _displayOnly As Boolean = True
    Private _characterCasing As String = App.StringTable.ReadString(12546)
    Private m_MultiLineProperty As String
#End Region

    ''' <summary>
    ''' Edited through App.DataTypeConverter. The choice is stored as plain text, not as a type.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("The SQL Data type that will be used by this control")>
    <System.ComponentModel.DefaultValue("Varchar")>
    <System.ComponentModel.TypeConverter(GetType(App.DataTypeConverter))>
    Public Property DataType() As String
        Get
            ' Returns the converter's choice as plain text. Code comparing it must compare
            ' strings, because no SQL type object is built here.
            Return _dataType
        End Get
        Set(ByVal value As String)
            ' The grid passes in the text the converter offered, but code may assign any string.
            ' Nothing here checks it against the converter's list.
            _dataType = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property FieldName() As String
        Get
            Return _fieldName
        End Get
        Set(ByVal Value As String)
            ' Stored as given. There is no trimming, case change or check for characters that a
            ' column name cannot hold.
            _fieldName = Value
        End Set
    End Property

    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("Default value when record does not exist")>
    Public Property DefaultValue() As String
        Get
            Return _defaultValue
        End Get
        Set(ByVal Value As String)
            _defaultValue = Value
        End Set
    End Property

    ''' <summary>
    ''' The multi-line editor lets a script span several lines in the grid.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Description("SQL Script that returns the default value when record does not exist")>
    Public Property SQLScript() As String
        Get
            Return _SQLScript
        End Get
        Set(ByVal Value As String)
            ' The script text is only stored, never run here. It is kept exactly as typed, line
            ' breaks included.
            _SQLScript = Value
        End Set
    End Property

    ''' <summary>
    ''' Not range-checked here; any integer, including a negative one, is stored as given.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("Middle Position of the control")>
    <System.ComponentModel.DefaultValue(0)>
    Public Property MiddlePoint() As Integer
        Get
            Return _middlePoint
        End Get
        Set(ByVal Value As Integer)
            _middlePoint = Value
        End Set
    End Property

    ''' <summary>
    ''' Not range-checked here; zero or a negative length is stored as given.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("Length in characters that this field will allow")>
    <System.ComponentModel.DefaultValue(35)>
    Public Property MaxLength As Integer
        Get
            Return _maxLength
        End Get
        Set(value As Integer)
            _maxLength = value
        End Set
    End Property

    ''' <summary>
    ''' Starts from the string-table text in _characterCasing, and App.CaseConverter supplies the
    ''' grid's choices. The pick is kept as text, so applying it needs a string comparison.
    ''' </summary>
    <System.ComponentModel.Description("Case formatting")>
    <System.ComponentModel.DefaultValue("Normal")>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.TypeConverter(GetType(App.CaseConverter))>
    Public Property Casing() As String
        Get
            Return _characterCasing
        End Get
        Set(ByVal Value As String)
            _characterCasing = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Should this field be a required field?")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property Required() As Boolean
        Get
            Return _required
        End Get
        Set(ByVal Value As Boolean)
            _required = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    <System.ComponentModel.Description("Should this field be read only?")>
    <System.ComponentModel.Category("Global Settings")>
    Public Property DisplayOnly() As Boolean
        Get
            Return _displayOnly
        End Get
        Set(ByVal Value As Boolean)
            _displayOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Point is a structure, so the getter returns a copy. Changing X on the returned value leaves
    ''' the stored location unchanged; assign a whole new Point instead.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The position in pixels where the control should appear")>
    Public Property Location() As Point
        Get
            Return _location
        End Get
        Set(ByVal Value As Point)
            _location = Value
        End Set
    End Property

    ''' <summary>
    ''' Size is a structure too, so the getter returns a copy. To change the width or the height,
    ''' assign a new Size.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The size in pixels for the control ")>
    Public Property Size() As Size
        Get
            Return _windowSize
        End Get
        Set(ByVal Value As Size)
            _windowSize = Value
        End Set
    End Property

    ''' <summary>
    ''' An auto-property whose hidden field starts as an empty string. This class only stores the
    ''' pattern and never tests any text against it.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("Regular expression the entered text must match; empty for any text")>
    Public Property RegEx() As String = ""

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Tooltip for this control")>
    Public Property ToolTip() As String
        Get
            Return _toolTip
        End Get
        Set(ByVal Value As String)
            _toolTip = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Description for this control")>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until code assigns it, and the grid cannot edit it.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.DefaultValue("TextBox")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property ControlType() As String
        Get
            Return _controlType
        End Get
        Set(ByVal Value As String)
            _controlType = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property ControlName() As String
        Get
            ' Read-only in the grid, so this setter is the only way the name changes. The value is
            ' Nothing until then.
            Return _controlName
        End Get
        Set(ByVal Value As String)
            _controlName = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(False)>
    Public Property SettingsChanged() As Boolean
        Get
            Return _settingsChanged
        End Get
        Set(ByVal Value As Boolean)
            _settingsChanged = Value
        End Set
    End Property

    <System.ComponentModel.Category("Version")>
    <System.ComponentModel.DefaultValue("2.6")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property TGPVersion() As String
        Get
            Return _appVersion
        End Get
        Set(ByVal Value As String)
            _appVersion = Value
        End Set
    End Property

End Class


''' <summary>
''' Settings for one numeric field. It has the same shape as the text box settings, but there is no
''' Casing entry in the grid and its data type choices come from App.NumericDataTypeConverter.
''' </summary>
Friend Class AppSettings_NumericBox

#Region "Declarations"
    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    Private _appVersion As String = App.StringTable.ReadString(3959442)
    Private _windowSize As Size = New Size(100, 100)
    ''' <summary>
    ''' The control name, field name, default value and script start as Nothing here, as in the text
    ''' box settings.
    ''' </summary>
    Private _controlName As String
    Private _fieldName As String
    Private _defaultValue As String
    Private _SQLScript As String
    Private _toolTip As String = ""
    Private _description As String = ""
    Private _middlePoint As Integer = 0
    Private _location As Point
    ''' <summary>
    ''' Starts from a different string-table entry than the text box data type.
    ''' </summary>
    Private _dataType As String = App.StringTable.ReadString(3940646)
    Private _maxLength As Integer = 35
    Private _values() As String
    Private _displayOnly As Boolean = True
    ''' <summary>
    ''' Starts False, which matches Required's DefaultValue(False).
    ''' </summary>
    Private _required As Boolean = False
    Private _characterCasing As String = App.StringTable.ReadString(12546)

#End Region

    ''' <summary>
    ''' App.NumericDataTypeConverter supplies a separate list of choices from the text box's
    ''' converter. The grid compares the stored text with "Decimal (18,5)" to decide whether to mark
    ''' it as changed, and Reset writes that text.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("The SQL Data type that will be used by this control")>
    <System.ComponentModel.DefaultValue("Decimal (18,5)")>
    <System.ComponentModel.TypeConverter(GetType(App.NumericDataTypeConverter))> Public Property DataType() As String
        Get
            Return _dataType
        End Get
        Set(ByVal value As String)
            ' The converter's list is not enforced here, so code can still assign any type name.
            _dataType = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property FieldName() As String
        Get
            Return _fieldName
        End Get
        Set(ByVal Value As String)
            _fieldName = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, not as a number. A numeric default such as 0.5 is stored as "0.5" and has to
    ''' be parsed wherever it is used.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("Default value when record does not exist")>
    Public Property DefaultValue() As String
        Get
            Return _defaultValue
        End Get
        Set(ByVal Value As String)
            _defaultValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the text box version, this has no multi-line editor, so the grid edits the script on
    ''' one line.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("SQL Script that returns the default value when record does not exist")>
    Public Property SQLScript() As String
        Get
            Return _SQLScript
        End Get
        Set(ByVal Value As String)
            _SQLScript = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _displayOnly, which starts True, unlike the declared DefaultValue(False), so a new
    ''' numeric field starts read-only.
    ''' </summary>
    <System.ComponentModel.Description("Should this field be read only?")>
    <System.ComponentModel.DefaultValue(False)>
    <System.ComponentModel.Category("Global Settings")>
    Public Property DisplayOnly() As Boolean
        Get
            Return _displayOnly
        End Get
        Set(ByVal Value As Boolean)
            _displayOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a stored flag. Nothing in this class stops an empty value when it is True.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.DefaultValue(False)>
    <System.ComponentModel.Description("Should this field be required? (Only presents a red asterisk, use TGP Validate to define as a required field)")>
    Public Property Required() As Boolean
        Get
            Return _required
        End Get
        Set(ByVal Value As Boolean)
            _required = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The position in pixels where the control should appear")>
    Public Property Location() As Point
        Get
            Return _location
        End Get
        Set(ByVal Value As Point)
            _location = Value
        End Set
    End Property

    <System.ComponentModel.Description("Middle Position of the control")>
    <System.ComponentModel.DefaultValue(0)>
    <System.ComponentModel.Category("Data Settings")>
    Public Property MiddlePoint() As Integer
        Get
            Return _middlePoint
        End Get
        Set(ByVal Value As Integer)
            _middlePoint = Value
        End Set
    End Property

    ''' <summary>
    ''' Size is a structure, so changing the returned copy has no effect. Assign a new Size to
    ''' resize.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The size in pixels for the control ")>
    Public Property Size() As Size
        Get
            Return _windowSize
        End Get
        Set(ByVal Value As Size)
            _windowSize = Value
        End Set
    End Property

    <System.ComponentModel.Description("Tooltip for this control")>
    <System.ComponentModel.Category("Global Settings")>
    Public Property ToolTip() As String
        Get
            Return _toolTip
        End Get
        Set(ByVal Value As String)
            _toolTip = Value
        End Set
    End Property

    <System.ComponentModel.Description("Description for this control")>
    <System.ComponentModel.Category("Global Settings")>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only in the grid and Nothing until code assigns it, the same as in the other field
    ''' classes.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property ControlName() As String
        Get
            Return _controlName
        End Get
        Set(ByVal Value As String)
            _controlName = Value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides this flag from the grid, and only this setter changes it.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(False)>
    Public Property SettingsChanged() As Boolean
        Get
            Return _settingsChanged
        End Get
        Set(ByVal Value As Boolean)
            _settingsChanged = Value
        End Set
    End Property

    <System.ComponentModel.Category("Version")>
    <System.ComponentModel.DefaultValue("2.6")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property TGPVersion() As String
        Get
            Return _appVersion
        End Get
        Set(ByVal Value As String)
            _appVersion = Value
        End Set
    End Property

End Class

''' <summary>
''' Settings for one check box field. It has no length, default value or SQL script settings.
''' </summary>
Friend Class AppSettings_CheckBox

#Region "Declarations"
    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    Private _appVersion As String = App.StringTable.ReadString(3959442)
    Private _windowSize As Size = New Size(100, 100)
    ''' <summary>
    ''' The control name and field name start as Nothing until code assigns them.
    ''' </summary>
    Private _controlName As String
    Private _fieldName As String
    Private _toolTip As String = ""
    Private _description As String = ""
    Private _location As Point
    Private _middlePoint As Integer = 0
    ''' <summary>
    ''' Seeded from its own string-table entry, separate from the entries for the text, numeric and
    ''' picture data types.
    ''' </summary>
    Private _dataType As String = App.StringTable.ReadString(3940675)
    ''' <summary>
    ''' Starts True, unlike DisplayOnly's DefaultValue(False), so a new check box starts read-only.
    ''' </summary>
    Private _displayOnly As Boolean = True
#End Region

    ''' <summary>
    ''' Read-only in the grid, so the data type stays at its initial string-table value unless code
    ''' assigns another.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("The SQL Data type that will be used by this control")>
    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.TypeConverter(GetType(App.BitDataTypeConverter))>
    <System.ComponentModel.DefaultValue("Bit")>
    Public Property DataType() As String
        Get
            Return _dataType
        End Get
        Set(ByVal value As String)
            ' The grid blocks editing, but code can still assign any text here.
            ' App.BitDataTypeConverter's choices are not enforced by this setter.
            _dataType = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property FieldName() As String
        Get
            Return _fieldName
        End Get
        Set(ByVal Value As String)
            ' Stored as given. There is no trimming or check, and an unassigned name stays
            ' Nothing.
            _fieldName = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Should this field be read only?")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property DisplayOnly() As Boolean
        Get
            Return _displayOnly
        End Get
        Set(ByVal Value As Boolean)
            _displayOnly = Value
        End Set
    End Property

    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("Middle Position of the control")>
    <System.ComponentModel.DefaultValue(0)>
    Public Property MiddlePoint() As Integer
        Get
            Return _middlePoint
        End Get
        Set(ByVal Value As Integer)
            _middlePoint = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The position in pixels where the control should appear")>
    Public Property Location() As Point
        Get
            ' Returns a copy of the Point structure. Assign a new Point to move the control.
            Return _location
        End Get
        Set(ByVal Value As Point)
            _location = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The size in pixels for the control ")>
    Public Property Size() As Size
        Get
            Return _windowSize
        End Get
        Set(ByVal Value As Size)
            _windowSize = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Tooltip for this control")>
    Public Property ToolTip() As String
        Get
            Return _toolTip
        End Get
        Set(ByVal Value As String)
            _toolTip = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Description for this control")>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property ControlName() As String
        Get
            ' Read-only in the grid, so only code sets the name, and it starts as Nothing.
            Return _controlName
        End Get
        Set(ByVal Value As String)
            _controlName = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(False)>
    Public Property SettingsChanged() As Boolean
        Get
            ' The grid never shows this flag, and no other property setter in this class raises
            ' it.
            Return _settingsChanged
        End Get
        Set(ByVal Value As Boolean)
            _settingsChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts from the shared version entry. ReadOnly(True) keeps the grid from changing it, but
    ''' code can still assign it.
    ''' </summary>
    <System.ComponentModel.Category("Version")>
    <System.ComponentModel.DefaultValue("2.6")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property TGPVersion() As String
        Get
            Return _appVersion
        End Get
        Set(ByVal Value As String)
            _appVersion = Value
        End Set
    End Property

End Class

''' <summary>
''' Settings for one picture field. It adds the scanner button and the picture size format.
''' </summary>
Friend Class AppSettings_PictureBox

#Region "Declarations"
    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    Private _appVersion As String = App.StringTable.ReadString(3959442)
    Private _windowSize As Size = New Size(100, 100)
    ''' <summary>
    ''' The control name and field name start as Nothing, the same as in the check box settings.
    ''' </summary>
    Private _controlName As String
    Private _fieldName As String
    Private _toolTip As String = ""
    Private _description As String = ""
    Private _location As Point
    Private _middlePoint As Integer = 0
    ''' <summary>
    ''' Seeded from its own string-table entry, so a new picture field does not share the text box's
    ''' starting data type.
    ''' </summary>
    Private _dataType As String = App.StringTable.ReadString(12566)
    Private _displayOnly As Boolean = True
    ''' <summary>
    ''' Starts True.
    ''' </summary>
    Private _drequired As Boolean = True
    ''' <summary>
    ''' Starts False, which matches ShowScanner's DefaultValue(False), so ShowScanner reads False
    ''' for a new picture field.
    ''' </summary>
    Private _Scanner As Boolean = False
    Private _format As String = App.StringTable.ReadString(12546)
#End Region

    ''' <summary>
    ''' App.PictureDataTypeConverter supplies the choices, but the pick is stored only as text. This
    ''' class does not load or check any picture or address.
    ''' </summary>
    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("The SQL Data type that will be used by this control, If Varchar selected, the control expects URL of the picture at run time")>
    <System.ComponentModel.DefaultValue("Image")>
    <System.ComponentModel.TypeConverter(GetType(App.PictureDataTypeConverter))>
    Public Property DataType() As String
        Get
            Return _dataType
        End Get
        Set(ByVal value As String)
            _dataType = value
        End Set
    End Property

    <System.ComponentModel.Category("Data Settings")>
    <System.ComponentModel.Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property FieldName() As String
        Get
            Return _fieldName
        End Get
        Set(ByVal Value As String)
            _fieldName = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Enable the scanner button")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ShowScanner() As Boolean
        Get
            Return _Scanner
        End Get
        Set(ByVal Value As Boolean)
            _Scanner = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Should this field be read only?")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property DisplayOnly() As Boolean
        Get
            Return _displayOnly
        End Get
        Set(ByVal Value As Boolean)
            _displayOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _drequired, which starts True while the attribute says False. A new picture field
    ''' therefore reports Required as True, and the grid marks that as changed.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Should this field be required?")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property Required() As Boolean
        Get
            Return _drequired
        End Get
        Set(ByVal Value As Boolean)
            _drequired = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The position in pixels where the control should appear")>
    Public Property Location() As Point
        Get
            Return _location
        End Get
        Set(ByVal Value As Point)
            _location = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("The size in pixels for the control ")>
    Public Property Size() As Size
        Get
            ' Size is a structure, so assign a new Size rather than changing the returned copy.
            Return _windowSize
        End Get
        Set(ByVal Value As Size)
            _windowSize = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Tooltip for this control")>
    Public Property ToolTip() As String
        Get
            Return _toolTip
        End Get
        Set(ByVal Value As String)
            _toolTip = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Description for this control")>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property

    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property ControlName() As String
        Get
            ' Read-only in the grid, so only code sets this name. It is Nothing before then.
            Return _controlName
        End Get
        Set(ByVal Value As String)
            _controlName = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(False)>
    Public Property SettingsChanged() As Boolean
        Get
            ' Changes only through this property. Editing the picture settings leaves it as it
            ' was.
            Return _settingsChanged
        End Get
        Set(ByVal Value As Boolean)
            _settingsChanged = Value
        End Set
    End Property

    <System.ComponentModel.Category("Version")>
    <System.ComponentModel.DefaultValue("2.6")>
    <System.ComponentModel.ReadOnly(True)>
    Public Property TGPVersion() As String
        Get
            Return _appVersion
        End Get
        Set(ByVal Value As String)
            _appVersion = Value
        End Set
    End Property

    ''' <summary>
    ''' Edited through App.PicSize. It starts from the same string-table entry as Casing in the text
    ''' box.
    ''' </summary>
    <System.ComponentModel.Category("Global Settings")>
    <System.ComponentModel.Description("Size Format of the picture control")>
    <System.ComponentModel.DefaultValue("Normal")>
    <System.ComponentModel.TypeConverter(GetType(App.PicSize))>
    Public Property Format() As String
        Get
            ' Returns the chosen size format as text, so code applying it compares strings.
            Return _format
        End Get
        Set(ByVal Value As String)
            ' Any text is accepted, because the App.PicSize choices are not enforced on
            ' assignment.
            _format = Value
        End Set
    End Property

End Class
End Namespace
