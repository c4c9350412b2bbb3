' Holds the editable settings for a tree view control and describes them with
' System.ComponentModel attributes, so a property grid can group them under Version, Global
' Settings and Data Settings, show descriptions and lock read-only entries. It has the same
' general settings as the file settings class, and its grid also shows a maximum length, a casing
' choice and a multi-line SQL script. Starting values for version, data type and casing are read
' from App.StringTable.ReadString at construction, not from the DefaultValue attributes, which
' only guide how the grid marks values as modified and what Reset restores.
Imports System.ComponentModel
Imports System.ComponentModel.Design

Namespace daltaDex
Friend Class AppSettings_TreeView
    Private _saveOnClose As Boolean = True
    ''' <summary>
    ''' Hidden from the grid by Browsable(False); only code reads or sets this flag.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <DefaultValue(False)>
    Public Property SettingsChanged As Boolean = False

    Private _appVersion As String = App.StringTable.ReadString(3959442)
    ''' <summary>
    ''' Shown in the grid but not editable there; the setter still works from code.
    ''' </summary>
    <CategoryAttribute("Version"), [ReadOnly](True)>
    <DefaultValue("2.6")>
    Public Property TGPVersion As String
        Get
            Return _appVersion
        End Get
        Set(value As String)
            _appVersion = value
        End Set
    End Property

    Private _windowSize As Size = New Drawing.Size(100, 100)
    ''' <summary>
    ''' Starts at 100 by 100 pixels; any size is accepted.
    ''' </summary>
    <CategoryAttribute("Global Settings"), Description("The size in pixels for the control ")>
    Public Property Size() As Size
        Get
            Return _windowSize
        End Get
        Set(value As Size)
            _windowSize = value
        End Set
    End Property

    <CategoryAttribute("Global Settings")>
    <[ReadOnly](True)>
    Public Property ControlName As String

    <CategoryAttribute("Global Settings")>
    <Description("Tooltip for this control")>
    Public Property ToolTip As String = ""
    <CategoryAttribute("Global Settings")>
    <Description("Description for this control")>
    Public Property Description As String = ""


    <CategoryAttribute("Global Settings")>
    <Description("The position in pixels where the control should appear")>
    Public Property Location() As Drawing.Point

    Private _top As Integer
    Private _left As Integer
    ''' <summary>
    ''' The initial data type is read from a different string table entry than in the file settings
    ''' class, and DefaultValue("Varchar") does not assign it.
    ''' </summary>
    Private _dataType As String = App.StringTable.ReadString(3940631)
    <CategoryAttribute("Data Settings"), DefaultValue("Varchar")>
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

    ''' <summary>
    ''' Starts at 35, which matches DefaultValue(35), so a new instance shows as unmodified and
    ''' Reset sets it back to 35; the setter accepts any Integer, including zero or negatives.
    ''' </summary>
    Private _maxLength As Integer = 35
    <CategoryAttribute("Data Settings")>
    <[ReadOnly](False)>
    <Description("Length in characters that this field will allow")>
    <DefaultValue(35)>
    Public Property MaxLength() As Integer
        Get
            Return _maxLength
        End Get
        Set(value As Integer)
            _maxLength = value
        End Set
    End Property


    <CategoryAttribute("Data Settings")>
    <Description("This name will be used as a Label and Field name in the window and SQL Table")>
    Public Property FieldName As String

    Private _values() As String
    ''' <summary>
    ''' The True initializer matches DefaultValue(True), so an untouched value is not shown as
    ''' modified.
    ''' </summary>
    <CategoryAttribute("Global Settings")>
    <Description("Should this field be read only?")>
    <DefaultValue(True)>
    Public Property DisplayOnly As Boolean = True

    ''' <summary>
    ''' Casing is stored as text rather than an enum, and the grid uses App.CharacterCasing to
    ''' convert it; the starting text comes from the string table.
    ''' </summary>
    Private _characterCasing As String = App.StringTable.ReadString(12546)
    <CategoryAttribute("Global Settings")>
    <[ReadOnly](False)>
    <Description("Case formatting")>
    <DefaultValue("Upper Case")>
    <System.ComponentModel.TypeConverter(GetType(App.CharacterCasing))>
    Public Property Casing() As String
        Get
            Return _characterCasing
        End Get
        Set(value As String)
            _characterCasing = value
        End Set
    End Property

    ''' <summary>
    ''' MultilineStringEditor lets the grid open a multi-line text box, so SQL spanning several
    ''' lines can be entered; this class only stores the text.
    ''' </summary>
    <CategoryAttribute("Data Settings")>
    <Description("First field of this SQL Command will populate the Grid")>
    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property SQLScript As String = ""
End Class
End Namespace
