' Holds settings for an elastic window in a form a property grid can edit: attributes group the
' properties under Version and Global Settings, give descriptions and defaults, and lock or hide
' some entries. Each property only reads and writes its own private field, with no checks. Nothing
' here sets SettingsChanged, so the code using this object decides when to raise that flag.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications


Namespace daltaDex
Public Class AppSettings_GPWindow


    Sub New()

    End Sub
    Private _settingsChanged As Boolean = False
    ''' <summary>
    ''' The initializer supplies the starting value, because DefaultValue attributes only mark a
    ''' value as unmodified in a grid and never assign fields.
    ''' </summary>
    Private _appVersion As String = "2.6"

    ''' <summary>
    ''' ReadOnly blocks editing in a property grid, but code can still call the setter.
    ''' </summary>
    <DefaultValue("2.6")> _
     <[ReadOnly](True)> _
     <Category("Version")> _
     Public Property TGPVersion() As String
        Get
            Return _appVersion
        End Get
        Set(ByVal value As String)
            _appVersion = value
        End Set
    End Property
#Region "Global Settings"
    Private _positionAdjustment As Point
    Private _sizeAdjustment As Size
    ''' <summary>
    ''' Starts as Nothing, not the attribute's default text.
    ''' </summary>
    Private _elasticWindowSize As String
    <DefaultValue("220px - Small")> _
    <Category("Global Settings")> _
    <Description("Case formatting")> _
    <TypeConverter(GetType(ElasticWindowConverter_))> _
    Public Property ElasticWindowSize() As String
        Get
            Return _elasticWindowSize
        End Get
        Set(ByVal value As String)
            _elasticWindowSize = value
        End Set
    End Property

    <DefaultValue(GetType(Point), "0, 0")> _
    <Category("Global Settings")> _
    <Description("Offset values to adjust the position of the Elastic Window")> _
    Public Property AdjustPosition() As Point
        Get
            Return _positionAdjustment
        End Get
        Set(ByVal value As Point)
            _positionAdjustment = value
        End Set
    End Property
    <DefaultValue(GetType(Size), "0, 0")> _
    <Category("Global Settings")> _
    <Description("Offset values to adjust the size of the Elastic Window ")> _
    Public Property AdjustSize() As Size
        Get
            Return _sizeAdjustment
        End Get
        Set(ByVal value As Size)
            _sizeAdjustment = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Browsable False keeps this flag out of the property grid.
    ''' </summary>
    <Browsable(False)> _
     <DefaultValue(False)> _
    Public Property SettingsChanged() As Boolean
        Get
            Return _settingsChanged
        End Get
        Set(ByVal value As Boolean)
            _settingsChanged = value
        End Set
    End Property

End Class
End Namespace
