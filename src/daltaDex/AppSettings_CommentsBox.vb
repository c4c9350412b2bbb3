' Holds the design-time settings of one comments field as plain properties for a PropertyGrid,
' grouped under Data Settings, Global Settings and Version. Each property reads and writes its own
' storage with no checks or side effects, so a fresh instance shows the initial values below.
' DataType and Format both start as "Text", but they live in separate fields and are offered
' through different converters, App.LongTextType and App.TextFormatType. Setting one therefore
' never changes the other. RegEx is the one auto-implemented property, and all the others wrap
' private fields.
Namespace daltaDex
Friend Class AppSettings_CommentsBox

    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    ''' <summary>
    ''' Starts at "2.6", equal to the DefaultValue on TGPVersion.
    ''' </summary>
    Private _appVersion As String = "2.6"
    ''' <summary>
    ''' Backs Size, starting at 100 by 100 pixels.
    ''' </summary>
    Private _windowSize As New System.Drawing.Size(100, 100)

    Private _controlName As String
    '********************************

    Private _fieldName As String

    Private _toolTip As String = ""
    Private _description As String = ""

    Private _location As System.Drawing.Point
    ''' <summary>
    ''' Starts as "Text", the same as the DefaultValue declared on Format.
    ''' </summary>
    Private _format As String = "Text"
    Private _middlePoint As Int32 = 0

    ''' <summary>
    ''' Also starts as "Text", matching the DefaultValue on DataType, but it is stored apart from
    ''' _format.
    ''' </summary>
    Private _dataType As String = "Text"
    ''' <summary>
    ''' Starts at 35, the DefaultValue declared on MaxLength.
    ''' </summary>
    Private _maxLength As Int32 = 35
    Private _values As String()

    Private _displayOnly As Boolean = True
    Private _required As Boolean = False

    Private _characterCasing As String = "Normal"
    Private m_MultiLineProperty As String

    ''' <summary>
    ''' The App.LongTextType converter supplies what the grid shows for this value, but the setter
    ''' stores any string it is given.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("The SQL Data type that will be used by this control"),
    System.ComponentModel.DefaultValue("Text"),
    System.ComponentModel.TypeConverter(GetType(App.LongTextType))>
    Public Property DataType() As String
        Get
            Return _dataType
        End Get
        Set(ByVal value As String)
            _dataType = value
        End Set
    End Property

    ''' <summary>
    ''' Text format and SQL data type are separate settings; this setter touches only _format.
    ''' </summary>
    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.DefaultValue("Text"),
    System.ComponentModel.Description("The Text fornat type that will be used by this control"),
    System.ComponentModel.TypeConverter(GetType(App.TextFormatType))>
    Public Property Format() As String
        Get
            Return _format
        End Get
        Set(ByVal value As String)
            _format = value
        End Set
    End Property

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

    ''' <summary>
    ''' No limit or sign check is made, so 0 or a negative length is stored as given.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.DefaultValue(35),
    System.ComponentModel.Description("Length in characters that this field will allow")>
    Public Property MaxLength() As Integer
        Get
            Return _maxLength
        End Get
        Set(ByVal value As Integer)
            _maxLength = value
        End Set
    End Property

    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.DefaultValue("Normal"),
    ComponentModel.TypeConverter(GetType(App.ControlCasingType)),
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
    ''' Returns a copy of the Size structure; assign a whole new Size to change it.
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

    ''' <summary>
    ''' Auto-implemented with a compiler-made backing field that starts as an empty string. The
    ''' pattern is kept as text only and nothing in this class compiles or tests it, so an invalid
    ''' expression is stored unchanged.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("Regular expression the entered text must match; empty for any text")>
    Public Property RegEx() As String = ""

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

    '********************************
    <ComponentModel.Category("Global Settings"),
        System.ComponentModel.ReadOnly(True)>
    Public Property ControlName() As String
        Get
            Return _controlName
        End Get
        Set(ByVal value As String)
            ' The grid cannot edit this because of ReadOnly(True), yet code may still set it here.
            _controlName = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid; no other setter in this class raises it, so callers must set it
    ''' themselves.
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

    <ComponentModel.Category("Version"),
        System.ComponentModel.DefaultValue("2.6"),
        System.ComponentModel.ReadOnly(True)>
    Public Property TGPVersion() As String
        Get
            ' Locked in the grid under the Version heading, though code can still assign a new
            ' value.
            Return _appVersion
        End Get
        Set(ByVal value As String)
            _appVersion = value
        End Set
    End Property

End Class
End Namespace
