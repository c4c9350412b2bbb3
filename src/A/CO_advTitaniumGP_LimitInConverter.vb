' Supplies the Days/KB drop-down for a string property in a PropertyGrid. The list is exclusive,
' so the grid rejects any other typed text.
Imports System.ComponentModel
Namespace A
Public Class CO_advTitaniumGP_LimitInConverter
    Inherits StringConverter

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' String(1) gives two elements.
        Return New TypeConverter.StandardValuesCollection(New String(1) {"Days", "KB"})
    End Function
End Class
End Namespace
