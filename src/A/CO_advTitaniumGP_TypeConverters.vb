' Two string converters supply fixed drop-down lists for string properties edited in a designer or
' property grid. Each one tells the editor that standard values exist and that only those values
' are allowed, then returns a constant list. Neither converter reads the context argument, so
' every component and property using one of them gets the same choices.
Imports System.ComponentModel

Namespace A

    Public Class CO_advTitaniumGP_EWSizeConverter
        Inherits StringConverter
        ''' <summary>
        ''' Returning True tells the property editor to show the list from GetStandardValues instead
        ''' of a plain text box.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(ByVal context As ComponentModel.ITypeDescriptorContext) As Boolean
            Try
                GetStandardValuesSupported = True
            Catch ex As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' True makes the list exclusive, so only these strings are valid and free text is not.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As ComponentModel.ITypeDescriptorContext) As Boolean
            Try
                GetStandardValuesExclusive = True
            Catch ex As System.Exception
                Throw
            End Try
        End Function

        Public Overloads Overrides Function GetStandardValues(ByVal context As ComponentModel.ITypeDescriptorContext) As ComponentModel.TypeConverter.StandardValuesCollection
            Try
                ' A VB array bound is the upper index, so s(2) holds three entries (0 to 2), shown
                ' in this order.
                Dim s(2) As String
                s(0) = "Column Width"
                s(1) = "Autofit Server"
                s(2) = "Autofit"
                GetStandardValues = New StandardValuesCollection(s)
            Catch ex As System.Exception
                Throw
            End Try
        End Function

    End Class


    ''' <summary>
    ''' Follows the same pattern as the converter above, with its own fixed list.
    ''' </summary>
    Public Class CO_advTitaniumGP_GPLinkConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(ByVal context As ComponentModel.ITypeDescriptorContext) As Boolean
            Try
                GetStandardValuesSupported = True
            Catch ex As System.Exception
                Throw
            End Try
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ComponentModel.ITypeDescriptorContext) As Boolean
            Try
                GetStandardValuesExclusive = True
            Catch ex As System.Exception
                Throw
            End Try
        End Function

        Public Overloads Overrides Function GetStandardValues(ByVal context As ComponentModel.ITypeDescriptorContext) As ComponentModel.TypeConverter.StandardValuesCollection
            Try
                ' s(3) gives four slots (0 to 3), one for each option below.
                Dim s(3) As String
                s(0) = "Text"
                s(1) = "Link"
                s(2) = "JSON"
                s(3) = "XML"
                GetStandardValues = New StandardValuesCollection(s)
            Catch ex As System.Exception
                Throw
            End Try
        End Function
    End Class

End Namespace
