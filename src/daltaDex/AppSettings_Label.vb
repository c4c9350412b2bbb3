' Holds the design-time settings of one label as properties edited in a PropertyGrid. Besides
' FieldName and a DataType that the grid keeps at "Varchar", it offers only layout, help text and
' bookkeeping settings. Every accessor reads or writes a single piece of storage, with no checks
' or side effects.
Namespace daltaDex
Friend Class AppSettings_Label

    Private _saveOnClose As Boolean = True
    Private _settingsChanged As Boolean = False
    ''' <summary>
    ''' Starts at "2.6", the DefaultValue declared on TGPVersion.
    ''' </summary>
    Private _appVersion As String = "2.6"
    ''' <summary>
    ''' Backs Size; new labels start at 100 by 100 pixels.
    ''' </summary>
    Private _windowSize As New System.Drawing.Size(100, 100)

    Private _controlName As String
    '********************************

    Private _fieldName As String

    Private _toolTip As String = ""
    Private _description As String = ""

    Private _location As System.Drawing.Point
    Private _middlePoint As Int32 = 0

    ''' <summary>
    ''' Auto-implemented and initialised to "Varchar"; ReadOnly(True) stops grid edits, though code
    ''' can still assign another value.
    ''' </summary>
    <ComponentModel.Category("Data Settings"),
    System.ComponentModel.Description("The SQL Data type that will be used by this control"),
    System.ComponentModel.DefaultValue("Varchar"),
    System.ComponentModel.ReadOnly(True)>
    Public Property DataType() As String = "Varchar"

    ''' <summary>
    ''' Starts as Nothing; the name is stored without any blank or duplicate check.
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

    Private _maxLength As Int32 = 35

    Private _values As String()

    Private _displayOnly As Boolean = True

    Private _characterCasing As String = "Normal"
    Private m_MultiLineProperty As String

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
    ''' Returns a copy of the Size structure; change it by assigning a whole new Size.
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
            ' ReadOnly(True) limits only the grid; code still sets the name through here.
            _controlName = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid; no other setter in this class sets it, so it changes only when
    ''' assigned directly.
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
            ' Read-only under Version in the grid, yet assignable from code.
            Return _appVersion
        End Get
        Set(ByVal value As String)
            _appVersion = value
        End Set
    End Property

End Class
End Namespace
