Imports System.ComponentModel

''' <summary>
''' Drop-down lists of the designer property grid (AppSettings* classes): each converter offers a
''' fixed list of choices, and only those, for a String property.
''' </summary>
Namespace App

    Public MustInherit Class ChoiceConverter
        Inherits StringConverter

        Protected MustOverride ReadOnly Property Choices As String()

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
            Return New TypeConverter.StandardValuesCollection(Choices)
        End Function
    End Class

    ''' <summary>SQL types of a text box's column.</summary>
    Public Class DataTypeConverter
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Varchar", "Char", "NVarchar"}
            End Get
        End Property
    End Class

    ''' <summary>SQL types of a drop-down or grid column.</summary>
    Public Class TextType
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Varchar", "Char", "NVarchar"}
            End Get
        End Property
    End Class

    ''' <summary>SQL types of a comments column.</summary>
    Public Class LongTextType
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Text", "Varchar(Max)", "NVarchar(Max)"}
            End Get
        End Property
    End Class

    ''' <summary>How a comments box keeps its text.</summary>
    Public Class TextFormatType
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Text", "RTF", "HTML"}
            End Get
        End Property
    End Class

    Public Class DateTimeType
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"DateTime", "Date", "SmallDateTime"}
            End Get
        End Property
    End Class

    Public Class NumericDataTypeConverter
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Decimal (18,5)", "Decimal (19,2)", "Integer", "Money"}
            End Get
        End Property
    End Class

    Public Class BitDataTypeConverter
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Bit"}
            End Get
        End Property
    End Class

    ''' <summary>Image keeps the picture in the column; Varchar keeps its URL.</summary>
    Public Class PictureDataTypeConverter
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Image", "Varchar"}
            End Get
        End Property
    End Class

    ''' <summary>Picture sizing, the names of PictureBoxSizeMode.</summary>
    Public Class PicSize
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return [Enum].GetNames(GetType(System.Windows.Forms.PictureBoxSizeMode))
            End Get
        End Property
    End Class

    ''' <summary>Column types of the local (SQLite) tables.</summary>
    Public Class SQliteDataTypes
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Varchar", "Integer", "Real", "Text", "Blob"}
            End Get
        End Property
    End Class

    Public Class GPLinkType
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"", "Customer", "Vendor", "GL Account", "Item"}
            End Get
        End Property
    End Class

    Public Class CaseConverter
        Inherits ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"Normal", "Upper Case", "Lower Case"}
            End Get
        End Property
    End Class

    Public Class ControlCasingType
        Inherits CaseConverter
    End Class

    Public Class CharacterCasing
        Inherits CaseConverter
    End Class

End Namespace

Namespace daltaDex

    ''' <summary>Widths of an extension window.</summary>
    Public Class ElasticWindowConverter_
        Inherits App.ChoiceConverter
        Protected Overrides ReadOnly Property Choices As String()
            Get
                Return {"220px - Small", "320px - Medium", "420px - Large"}
            End Get
        End Property
    End Class

End Namespace
