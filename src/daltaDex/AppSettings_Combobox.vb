' Holds the design-time settings of one combo box field as plain properties that a PropertyGrid
' shows and edits under the Data Settings, Global Settings and Version headings. Every property
' directly reads and writes its own private field, with no checks, conversions or side effects. A
' fresh instance therefore shows the initial field values below. The combo list can come from two
' sources held side by side: ComboValues as typed lines and SQLScript as a query. Nothing in this
' class chooses between them or keeps them consistent. The SettingsChanged flag is hidden from the
' grid, and no other setter here raises it.
Namespace daltaDex
Friend Class AppSettings_ComboBox

    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    ''' <summary>
    ''' Starts at "2.6", the same text as the DefaultValue on TGPVersion, so an untouched instance
    ''' matches that default in the grid.
    ''' </summary>
    Private _appVersion As String = "2.6"
    ''' <summary>
    ''' Backs Size; every new instance starts at 100 by 100 pixels until a caller assigns another
    ''' size.
    ''' </summary>
    Private _windowSize As New System.Drawing.Size(100, 100)

    Private _controlName As String
    '********************************

    Private _fieldName As String
    Private _extend As Boolean = True
    Private _toolTip As String = ""
    Private _description As String = ""
    Private _defaultValue As String = ""

    ''' <summary>
    ''' Point is a structure, so this starts at 0,0 rather than Nothing.
    ''' </summary>
    Private _location As System.Drawing.Point
    Private _middlePoint As Int32 = 0

    ''' <summary>
    ''' Starts as "Varchar", matching the DefaultValue declared on DataType.
    ''' </summary>
    Private _dataType As String = "Varchar"
    ''' <summary>
    ''' Starts at 35, matching the DefaultValue on MaxLength.
    ''' </summary>
    Private _maxLength As Int32 = 35

    ''' <summary>
    ''' Backs ComboValues and holds the whole item list as one string, line breaks included; Nothing
    ''' until first set.
    ''' </summary>
    Private _items As String

    Private _displayOnly As Boolean = True
    Private _required As Boolean = False

    Private _characterCasing As String = "Normal"
    Private _sqlScript As String
    Private m_MultiLineProperty As String

    ''' <summary>
    ''' App.TextType is the converter the grid uses for this text, but the setter itself takes any
    ''' string, so code can store a name that converter would not offer.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("The SQL Data type that will be used by this control"),
    System.ComponentModel.DefaultValue("Varchar"),
    System.ComponentModel.TypeConverter(GetType(App.TextType))>
    Public Property DataType() As String
        Get
            Return _dataType
        End Get
        Set(ByVal value As String)
            ' Value and value are the same setter parameter, since names in VB are not case
            ' sensitive.
            _dataType = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Nothing; blank or repeated names are stored without any check here.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property FieldName() As String
        Get
            Return _fieldName
        End Get
        Set(ByVal value As String)
            _fieldName = value
        End Set
    End Property

    <ComponentModel.Category("Data Settings"),
    ComponentModel.DefaultValue(True),
    System.ComponentModel.Description("Show an extension icon to add items")>
    Public Property Extend() As Boolean
        Get
            Return _extend
        End Get
        Set(ByVal value As Boolean)
            _extend = value
        End Set
    End Property

    ''' <summary>
    ''' The multi-line editor lets the grid edit the script with line breaks, and the text is stored
    ''' exactly as typed, with no parsing.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("Use this SQL script to populate the ComboBox (Items or SQL Script)"),
    System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property SQLScript() As String
        Get
            Return _sqlScript
        End Get
        Set(ByVal value As String)
            _sqlScript = Value
        End Set
    End Property

    ''' <summary>
    ''' Any integer is kept, including zero or negatives; no range is enforced.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.DefaultValue(0),
    System.ComponentModel.Description("Middle Position of the control")>
    Public Property MiddlePoint() As Integer
        Get
            Return _middlePoint
        End Get
        Set(ByVal value As Integer)
            _middlePoint = value
        End Set
    End Property

    ''' <summary>
    ''' No check ties the length to DataType, and zero or negative lengths are stored unchanged.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("Length in characters that this field will allow"),
    System.ComponentModel.DefaultValue(35)>
    Public Property MaxLength() As Integer
        Get
            Return _maxLength
        End Get
        Set(ByVal value As Integer)
            _maxLength = value
        End Set
    End Property

    <ComponentModel.Category("Global Settings"),
    ComponentModel.TypeConverter(GetType(App.ControlCasingType)),
    System.ComponentModel.DefaultValue("Normal"),
    System.ComponentModel.Description("Case formatting")>
    Public Property Casing() As String
        Get
            Return _characterCasing
        End Get
        Set(ByVal value As String)
            _characterCasing = value
        End Set
    End Property

    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.DefaultValue(False),
    System.ComponentModel.Description("Should this field be read only?")>
    Public Property DisplayOnly() As Boolean
        Get
            Return _displayOnly
        End Get
        Set(ByVal value As Boolean)
            _displayOnly = value
        End Set
    End Property

    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.DefaultValue(False),
    System.ComponentModel.Description("Should this field be required?")>
    Public Property Required() As Boolean
        Get
            Return _required
        End Get
        Set(ByVal value As Boolean)
            _required = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as plain text whatever DataType says, so a value longer than MaxLength or of the wrong
    ''' type is still accepted.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("Default value when record does not exist")>
    Public Property DefaultValue() As String
        Get
            Return _defaultValue
        End Get
        Set(ByVal value As String)
            _defaultValue = value
        End Set
    End Property

    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.Description("The position in pixels where the control should appear")>
    Public Property Location() As System.Drawing.Point
        Get
            Return _location
        End Get
        Set(ByVal value As System.Drawing.Point)
            _location = value
        End Set
    End Property

    ''' <summary>
    ''' Size is a structure and the getter hands back a copy, so changing one dimension means
    ''' assigning a whole new Size.
    ''' </summary>
    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.Description("The size in pixels for the control ")>
    Public Property Size() As System.Drawing.Size
        Get
            Return _windowSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            _windowSize = value
        End Set
    End Property

    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.Description("Description for this control")>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property

    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.Description("Tooltip for this control")>
    Public Property ToolTip() As String
        Get
            Return _toolTip
        End Get
        Set(ByVal value As String)
            _toolTip = value
        End Set
    End Property

    '********************************
    <ComponentModel.Category("Global Settings"),
        System.ComponentModel.ReadOnly(True)>
    Public Property ControlName() As String
        Get
            Return _controlName
        End Get
        Set(ByVal value As String)
            ' ReadOnly(True) only stops editing in the grid; this public setter still lets code
            ' assign the name.
            _controlName = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides this flag from the grid; no other setter in this class sets it, so it
    ''' changes only when code assigns it directly.
    ''' </summary>
    <ComponentModel.DefaultValue(False),
        System.ComponentModel.Browsable(False)>
    Public Property SettingsChanged() As Boolean
        Get
            Return _settingsChanged
        End Get
        Set(ByVal value As Boolean)
            _settingsChanged = value
        End Set
    End Property

    '*********************************

    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("One item per line to populate the combo box"),
    System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property ComboValues() As String
        Get
            ' Returns the list text as entered, one item per line, or Nothing if never assigned.
            Return _items
        End Get
        Set(ByVal value As String)
            _items = value
        End Set
    End Property

    ''' <summary>
    ''' Shown under Version but locked in the grid; code can still change it through the setter.
    ''' </summary>
    <ComponentModel.Category("Version"),
        System.ComponentModel.DefaultValue("2.6"),
        System.ComponentModel.ReadOnly(True)>
    Public Property TGPVersion() As String
        Get
            Return _appVersion
        End Get
        Set(ByVal value As String)
            _appVersion = value
        End Set
    End Property

End Class
End Namespace
