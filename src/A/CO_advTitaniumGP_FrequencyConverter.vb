' Supplies the Daily/None/Weekly drop-down for a string property in a PropertyGrid. Because the
' list is exclusive, the grid accepts only these three values.
Imports System.ComponentModel
Namespace A
Public Class CO_advTitaniumGP_FrequencyConverter
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' String(2) is an upper bound, giving three elements, shown in this order.
        Return New TypeConverter.StandardValuesCollection(New String(2) {"Daily", "None", "Weekly"})
    End Function
End Class
End Namespace
