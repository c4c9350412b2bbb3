' Holds the editable settings for one control and describes them with System.ComponentModel
' attributes, so a property grid can group them under Version, Global Settings and Data Settings,
' show descriptions and lock read-only entries. Several backing fields take their starting text
' from App.StringTable.ReadString when an instance is built. DefaultValue attributes do not set
' these values; the grid only compares against them to decide whether to show a value as modified
' and whether Reset applies. The properties store whatever they are given, with no checks.
Imports System.ComponentModel

Namespace daltaDex
Friend Class AppSettings_Files
    Private _saveOnClose As Boolean = True
    ''' <summary>
    ''' Browsable(False) hides this flag from the grid, so it can only be read or set from code.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <DefaultValue(False)>
    Public Property SettingsChanged As Boolean = False

    ''' <summary>
    ''' The stored version comes from the string table at construction; the "2.6" DefaultValue only
    ''' affects how the grid marks the value.
    ''' </summary>
    Private _appVersion As String = App.StringTable.ReadString(3959442)
    <Category("Version")>
    <DefaultValue("2.6")>
    <[ReadOnly](True)>
    Public Property TGPVersion As String
        Get
            Return _appVersion
        End Get
        Set(value As String)
            _appVersion = value
        End Set
    End Property

    ''' <summary>
    ''' New instances start at 100 by 100 pixels; the setter takes any size without limits.
    ''' </summary>
    Private _windowSize As Size = New Drawing.Size(100, 100)
    <Category("Global Settings")>
    <Description("The size in pixels for the control ")>
    Public Property Size() As Size
        Get
            Return _windowSize
        End Get
        Set(value As Size)
            _windowSize = value
        End Set
    End Property
    ''' <summary>
    ''' ReadOnly(True) only stops editing in the grid; code can still assign the name.
    ''' </summary>
    <Category("Global Settings")>
    <[ReadOnly](True)>
    Public Property ControlName As String

    <Category("Global Settings")>
    <Description("Tooltip for this control")>
    Public Property ToolTip As String = ""
    <Category("Global Settings")>
    <Description("Description for this control")>
    Public Property Description As String = ""
    <Category("Global Settings")>
    <Description("The position in pixels where the control should appear")>
    Public Property Location() As Drawing.Point

    Private _top As Integer
    Private _left As Integer
    ''' <summary>
    ''' The grid uses App.SQliteDataTypes as this property's converter when showing and parsing the
    ''' text, while the initial value comes from the string table.
    ''' </summary>
    Private _dataType As String = App.StringTable.ReadString(791268)
    <Category("Data Settings")>
    <DefaultValue("Varchar")>
    <TypeConverter(GetType(App.SQliteDataTypes))>
    <Description("The SQL Data type that will be used by this control")>
    Public Property DataType() As String
        Get
            Return _dataType
        End Get
        Set(ByVal value As String)
            _dataType = value
        End Set
    End Property

    Private _maxLength As Integer = 35
    Private _values() As String
    <Category("Data Settings")>
    <Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property FieldName As String
    <Category("Global Settings")>
    <Description("Should this field be read only?")>
    <DefaultValue(False)>
    Public Property DisplayOnly As Boolean = True

    <Category("Global Settings")>
    <Description("Should this field be required?")>
    <DefaultValue(False)>
    Public Property Required As Boolean = False

    Private _characterCasing As String = App.StringTable.ReadString(12546)
    Private _sqlCommand As String
End Class
End Namespace
