Imports System.ComponentModel

Namespace App
''' <summary>
''' Settings shown in a property grid. The attributes set the category, description and visibility
''' of each property; DefaultValue does not set any field.
''' </summary>
Friend Class ElasticWindowSettings

    Private _hideFromDesigner As Boolean = False
    ''' <summary>
    ''' The starting version text is looked up from StringTable when the object is built, so it may
    ''' differ from the "2022.6" that the grid treats as the default.
    ''' </summary>
    Private _version As String = StringTable.ReadString(3959442)
    Private _positionOffset As Point
    Private _sizeOffset As System.Drawing.Size
    Private _offset As ElasticWindowOffset
    ''' <summary>
    ''' This is Nothing until it is assigned, so the grid sees it as different from its "330px -
    ''' Small" default at first.
    ''' </summary>
    Private _caseFormatting As String

    ''' <summary>
    ''' The named converter controls how the grid turns this text to and from what it shows and
    ''' edits.
    ''' </summary>
    <Category("Global Settings")>
    <Description("Case formatting")>
    <TypeConverter(GetType(daltaDex.ElasticWindowConverter_))>
    <DefaultValue("330px - Small")>
    Public Property CaseFormatting() As String
        Get
            Return _caseFormatting
        End Get
        Set(value As String)
            _caseFormatting = value
        End Set
    End Property

    ''' <summary>
    ''' Point is a structure, so the field starts at 0, 0 and matches the declared default until it
    ''' is changed.
    ''' </summary>
    <DefaultValue(GetType(Point), "0, 0")>
    <Description("Offset values to adjust the position of the Elastic Window")>
    <Category("Global Settings")>
    Public Property PositionOffset() As Point
        Get
            Return _positionOffset
        End Get
        Set(value As Point)
            _positionOffset = value
        End Set
    End Property

    ''' <summary>
    ''' Size is also a structure, so the field starts at 0, 0, which equals the declared default.
    ''' </summary>
    <DefaultValue(GetType(System.Drawing.Size), "0, 0")>
    <Category("Global Settings")>
    <Description("Offset values to adjust the size of the Elastic Window ")>
    Public Property SizeOffset() As System.Drawing.Size
        Get
            Return _sizeOffset
        End Get
        Set(value As System.Drawing.Size)
            _sizeOffset = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps this out of the grid, so only code can change it.
    ''' </summary>
    <DefaultValue(False)>
    <Browsable(False)>
    Public Property HideFromDesigner() As Boolean
        Get
            Return _hideFromDesigner
        End Get
        Set(value As Boolean)
            _hideFromDesigner = value
        End Set
    End Property

    ''' <summary>
    ''' This is read-only in the property grid only; the setter still works from code.
    ''' </summary>
    <[ReadOnly](True)>
    <DefaultValue("2022.6")>
    <Category("Version")>
    Public Property Version() As String
        Get
            Return _version
        End Get
        Set(value As String)
            _version = value
        End Set
    End Property

End Class
End Namespace
