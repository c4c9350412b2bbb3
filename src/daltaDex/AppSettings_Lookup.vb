' Holds the design-time settings of one lookup field as properties edited in a PropertyGrid.
' Several settings are locked in the grid with ReadOnly(True): DataType stays "Char", MaxLength
' stays at 35 and Casing keeps its starting value. Code can still set each of these through its
' setter. GPLink and DataType are auto-implemented, and the other properties wrap private fields.
' No setter checks or converts its value.
Namespace daltaDex
Friend Class AppSettings_Lookup

    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    ''' <summary>
    ''' Starts at "2.6", the DefaultValue on TGPVersion.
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
    Private _middlePoint As Int32 = 0
    Private m_MultiLineProperty As String

    ''' <summary>
    ''' Auto-implemented, starting as "Char" to match its DefaultValue, and locked in the grid.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("The SQL Data type that will be used by this control"),
    System.ComponentModel.DefaultValue("Char"),
    System.ComponentModel.ReadOnly(True)>
    Public Property DataType() As String = "Char"

    ''' <summary>
    ''' Auto-implemented with no initial value, so it holds Nothing until set; the App.GPLinkType
    ''' converter shapes the grid's choices, but the setter stores any string.
    ''' </summary>
    <ComponentModel.Category("Dynamics GP Settings"),
    System.ComponentModel.DefaultValue(""),
    System.ComponentModel.Description("The GP Link that will be used by this control"),
    System.ComponentModel.TypeConverter(GetType(App.GPLinkType))>
    Public Property GPLink() As String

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
    ''' Starts at 35, the DefaultValue on MaxLength.
    ''' </summary>
    Private _maxLength As Int32 = 35
    ''' <summary>
    ''' Locked in the grid, so a user cannot change the 35-character length, though code still can.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.ReadOnly(True),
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

    Private _values As String()
    ''' <summary>
    ''' Any integer is stored, zero and negatives included.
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

    Private _characterCasing As String = "Normal"
    ''' <summary>
    ''' ReadOnly(True) keeps grid users from changing the casing, and the App.ControlCasingType
    ''' converter decides how the value is shown.
    ''' </summary>
    <ComponentModel.ReadOnly(True),
    ComponentModel.Category("Global Settings"),
    ComponentModel.TypeConverter(GetType(App.ControlCasingType)),
    System.ComponentModel.DefaultValue("Upper Case"),
    ComponentModel.Description("Case formatting")>
    Public Property Casing() As String
        Get
            Return _characterCasing
        End Get
        Set(ByVal value As String)
            _characterCasing = value
        End Set
    End Property

    Private _displayOnly As Boolean = True
    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.Description("Should this field be read only?"),
    System.ComponentModel.DefaultValue(False)>
    Public Property DisplayOnly() As Boolean
        Get
            Return _displayOnly
        End Get
        Set(ByVal value As Boolean)
            _displayOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Starts False, matching the DefaultValue on Required.
    ''' </summary>
    Private _required As Boolean = False
    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.Description("Should this field be required?"),
    System.ComponentModel.DefaultValue(False)>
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
            ' ReadOnly(True) limits only the grid; code still sets the name through this setter.
            _controlName = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid; no other setter in this class sets it, so it changes only by direct
    ''' assignment.
    ''' </summary>
    <ComponentModel.Browsable(False),
    System.ComponentModel.DefaultValue(False)>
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
            ' Locked under Version in the grid; code can still assign a new value.
            Return _appVersion
        End Get
        Set(ByVal value As String)
            _appVersion = value
        End Set
    End Property

End Class
End Namespace
