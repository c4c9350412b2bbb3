Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing


Namespace A
Public Class CO_advTitaniumGP_AppSettings_GPWindow

    Private CO__settingsChanged As Boolean = (False)

    ''' <summary>
    ''' Starts as set here, not as the DefaultValueAttribute on CO_TGPVersion says, so the grid
    ''' shows it as differing from the default until it is assigned.
    ''' </summary>
    Private CO__appVersion As String = ("")

    Sub New()
    End Sub

    ''' <summary>
    ''' Point and Size are structures, so both start at zero and the getters return copies; changing
    ''' X or Width on a returned value leaves the field untouched, and a whole new value has to be
    ''' assigned.
    ''' </summary>
    Private CO__positionAdjustment As Point

    Private CO__sizeAdjustment As Size

    Private CO__pAdjustment As CO_advTitaniumGP_EWPosition


    ''' <summary>
    ''' No initializer, so this stays Nothing until something assigns it; the DefaultValueAttribute
    ''' below only tells the grid which value counts as default, and never sets the field.
    ''' </summary>
    Private CO__elasticWindowSize As String


    ''' <summary>
    ''' The dropdown values come from CO_advTitaniumGP_EWSizeConverter, and the default given here
    ''' marks which one the grid shows as unchanged.
    ''' </summary>
    <CategoryAttribute("Global Settings")> _
    <DescriptionAttribute("Case formatting")> _
    <TypeConverterAttribute(GetType(CO_advTitaniumGP_EWSizeConverter))> _
    <DefaultValueAttribute("220px - Small")> _
    Public Property CO_ElasticWindowSize() As String
        Get
            ' A Catch holding only Throw rethrows the same exception with its stack trace intact,
            ' so these Try blocks change no behaviour; the same holds for every accessor and
            ' converter method below.
            Try
                Return Me.CO__elasticWindowSize
            Catch
                Throw
            End Try
        End Get
        Set(ByVal value As String)
            Try
                Me.CO__elasticWindowSize = value
            Catch
                Throw
            End Try
        End Set
    End Property


    <CategoryAttribute("Global Settings")> _
    <DescriptionAttribute("Offset values to adjust the position of the Elastic Window")> _
    <DefaultValueAttribute(GetType(Point), "0, 0")> _
    Public Property CO_AdjustPosition() As Point
        Get
            Try
                Return Me.CO__positionAdjustment
            Catch
                Throw
            End Try
        End Get
        Set(ByVal value As Point)
            Try
                Me.CO__positionAdjustment = value
            Catch
                Throw
            End Try
        End Set

    End Property


    <CategoryAttribute("Global Settings")> _
    <DescriptionAttribute("Offset values to adjust the size of the Elastic Window ")> _
    <DefaultValueAttribute(GetType(Size), "0, 0")> _
    Public Property CO_AdjustSize() As Size
        Get
            Try
                Return Me.CO__sizeAdjustment
            Catch
                Throw
            End Try
        End Get
        Set(ByVal value As Size)
            Try
                Me.CO__sizeAdjustment = value
            Catch
                Throw
            End Try
        End Set

    End Property


    ''' <summary>
    ''' Hidden from the grid, so only code can read or set this flag.
    ''' </summary>
    <Browsable(False)> _
    <DefaultValueAttribute(False)> _
    Public Property CO_SettingsChanged() As Boolean
        Get
            Try
                Return Me.CO__settingsChanged
            Catch
                Throw
            End Try
        End Get
        Set(ByVal value As Boolean)
            Try
                Me.CO__settingsChanged = value
            Catch
                Throw
            End Try
        End Set

    End Property


    ''' <summary>
    ''' ReadOnly only stops editing in the property grid; code can still set the version through the
    ''' public setter.
    ''' </summary>
    <CategoryAttribute("Version")> _
    <ReadOnlyAttribute(True)> _
    <DefaultValueAttribute("2.6")> _
    Public Property CO_TGPVersion() As String
        Get
            Try
                Return Me.CO__appVersion
            Catch
                Throw
            End Try
        End Get
        Set(ByVal value As String)
            Try
                Me.CO__appVersion = value
            Catch
                Throw
            End Try
        End Set
    End Property
End Class


''' <summary>
''' Holds a location offset and a size offset; the only constructor takes all four numbers, so there
''' is no parameterless way to create it.
''' </summary>
Public Class CO_advTitaniumGP_EWPosition

    Private CO__adjustLocation As Point
    Private CO__adjustSize As Size

    Public Sub New(ByVal CO_x As Integer, ByVal CO_y As Integer, ByVal CO_height As Integer, ByVal CO_width As Integer)
        Me.CO_AdjustLocation = New Point(CO_x, CO_y)
        ' The height comes before the width in the parameter order, the reverse of Size's, so
        ' callers must pass height before width.
        Me.CO_AdjustSize = New Size(CO_width, CO_height)
    End Sub

    <CategoryAttribute("Global Settings")> _
    <DescriptionAttribute("Left adjustment")> _
    <DefaultValueAttribute(0)> _
    Public Property CO_AdjustLocation() As Point
        Get
            Try
                Return Me.CO__adjustLocation
            Catch
                Throw
            End Try
        End Get
        Set(ByVal value As Point)
            Try
                Me.CO__adjustLocation = value
            Catch
                Throw
            End Try
        End Set
    End Property

    <CategoryAttribute("Global Settings")> _
    <DescriptionAttribute("Top adjustment")> _
    <DefaultValueAttribute(0)> _
    Public Property CO_AdjustSize() As Size
        Get
            Try
                Return Me.CO__adjustSize
            Catch
                Throw
            End Try
        End Get
        Set(ByVal value As Size)
            Try
                Me.CO__adjustSize = value
            Catch
                Throw
            End Try
        End Set
    End Property
End Class


''' <summary>
''' Dropdown choices for a string property; since the values are exclusive, the grid offers only
''' this list and accepts no free text.
''' </summary>
Public Class CO_advTitaniumGP_DataTypeTextConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            ' The bound 3 gives four slots, indexes 0 to 3, and every slot is filled.
            Dim LResult(3) As String
            LResult(0) = ("Text")
            LResult(1) = ("CurrentDateTime")
            LResult(2) = ("DefaultText")
            ' The empty string is a real choice in the list and is selected like any other entry.
            LResult(3) = ("")
            ' The collection keeps the array order, so the dropdown lists the entries in the order
            ' they are set here.
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try

    End Function

End Class


''' <summary>
''' Offers the empty string and DefaultText.
''' </summary>
Public Class CO_advTitaniumGP_DataTypeBlobTextConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            ' A Visual Basic array bound is the last index, so LResult(1) has two slots, and
            ' both are set before the array is passed to the collection.
            Dim LResult(1) As String
            LResult(0) = ""
            LResult(1) = ("DefaultText")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try

    End Function

End Class


''' <summary>
''' Offers Font, the empty string and Format, in that order.
''' </summary>
Public Class CO_advTitaniumGP_FormatTypeBlobTextConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            Dim LResult(2) As String
            LResult(0) = ("Font")
            LResult(1) = ("")
            LResult(2) = ("Format")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try

    End Function

End Class


''' <summary>
''' Offers the empty string, UpperCase and LowerCase as the only casing choices.
''' </summary>
Public Class CO_advTitaniumGP_CasingConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            Dim LResult(2) As String
            LResult(0) = ("")
            LResult(1) = ("UpperCase")
            LResult(2) = ("LowerCase")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try
    End Function
End Class


''' <summary>
''' Offers Number or the empty string.
''' </summary>
Public Class CO_advTitaniumGP_DataTypeNumericConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            Dim LResult(1) As String
            LResult(0) = ("Number")
            LResult(1) = ("")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try
    End Function
End Class


''' <summary>
''' Only one value, so the dropdown can hold nothing but Checkbox.
''' </summary>
Public Class CO_advTitaniumGP_DataTypeCheckBoxConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            ' A bound of 0 still gives one slot.
            Dim LResult(0) As String
            LResult(0) = ("Checkbox")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try

    End Function

End Class


''' <summary>
''' Offers Image or Text.
''' </summary>
Public Class CO_advTitaniumGP_DataTypeImageConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            Dim LResult(1) As String
            LResult(0) = ("Image")
            LResult(1) = ("Text")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try

    End Function

End Class


''' <summary>
''' Offers CurrentDate or DefaultDate, with no empty entry, so a blank value cannot be picked from
''' this list.
''' </summary>
Public Class CO_advTitaniumGP_DataTypeDateConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            Dim LResult(1) As String
            LResult(0) = ("CurrentDate")
            LResult(1) = ("DefaultDate")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try

    End Function

End Class


''' <summary>
''' Offers the empty string or InBytes.
''' </summary>
Public Class CO_advTitaniumGP_SizeFormatConverter


    Inherits System.ComponentModel.StringConverter

    'Set the string value of the dropdown to true for standard values
    Public Overrides Function GetStandardValuesSupported( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Restrict values to those available in the dropdown.
    Public Overrides Function GetStandardValuesExclusive( _
      ByVal context As ITypeDescriptorContext) As Boolean
        Try
            Return True
        Catch
            Throw
        End Try
    End Function

    'Define the values to display in the dropdown list.
    Public Overrides Function GetStandardValues( _
      ByVal context As ITypeDescriptorContext) _
      As System.ComponentModel.TypeConverter.StandardValuesCollection
        Try
            Dim LResult(1) As String
            LResult(0) = ("")
            LResult(1) = ("InBytes")
            Return New TypeConverter.StandardValuesCollection(LResult)
        Catch
            Throw
        End Try
    End Function
End Class
End Namespace
