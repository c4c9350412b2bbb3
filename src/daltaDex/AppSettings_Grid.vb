' Holds the design-time settings of one grid control as properties edited in a PropertyGrid.
' DataType, MaxLength, SQLScript and DisplayOnly are auto-implemented properties with
' compiler-made storage, while the rest wrap private fields. None of them check or convert values.
' MaxLength starts at 55 here, and SQLScript holds the query text for the grid.
Namespace daltaDex
Friend Class AppSettings_Grid

    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    ''' <summary>
    ''' Starts at "2.6", the DefaultValue declared on TGPVersion.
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
    Private _top As Int32
    Private _left As Int32
    Private _values As String()
    Private _characterCasing As String = "Normal"

    ''' <summary>
    ''' Auto-implemented and initialised to "Varchar", matching its DefaultValue; the App.TextType
    ''' converter shapes the grid's choices, but any string is stored.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("The SQL Data type that will be used by this control"),
    System.ComponentModel.DefaultValue("Varchar"),
    System.ComponentModel.TypeConverter(GetType(App.TextType))>
    Public Property DataType() As String = "Varchar"

    ''' <summary>
    ''' ReadOnly(False) keeps this editable in the grid; it starts at 55, matching its DefaultValue,
    ''' and any integer is stored.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.ReadOnly(False),
    System.ComponentModel.Description("Length in characters that this field will allow"),
    System.ComponentModel.DefaultValue(55)>
    Public Property MaxLength() As Integer = 55

    ''' <summary>
    ''' Auto-implemented with no initial value, so it is Nothing until set; the multi-line editor
    ''' allows line breaks, and the text is kept unparsed.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("First field of this SQL Command will populate the Grid"),
    System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property SQLScript() As String

    ''' <summary>
    ''' Starts as Nothing; no blank or duplicate check is made.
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

    <ComponentModel.Category("Global Settings"),
    System.ComponentModel.Description("Should this field be read only?"),
    System.ComponentModel.DefaultValue(False)>
    Public Property DisplayOnly() As Boolean = True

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
    ''' Returns a copy of the Size structure, so assign a new Size to change it.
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
            ' Locked in the grid by ReadOnly(True), but code can still assign it here.
            _controlName = value
        End Set
    End Property

    ''' <summary>
    ''' Not shown in the grid; no other setter in this class sets it.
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
            ' Read-only in the grid under Version; code may still replace it.
            Return _appVersion
        End Get
        Set(ByVal value As String)
            _appVersion = value
        End Set
    End Property

End Class
End Namespace
