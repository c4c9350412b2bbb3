' Supplies the fixed Enabled/Disabled drop-down for a string property in a PropertyGrid. Because
' GetStandardValuesExclusive returns True, the grid will not accept typed text outside the list.
Imports System.ComponentModel
Namespace A
Public Class CO_advTitaniumGP_EnableDisableConverter
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' String(1) sets the upper bound, so the array holds two elements.
        Return New TypeConverter.StandardValuesCollection(New String(1) {"Enabled", "Disabled"})
    End Function
End Class
End Namespace
