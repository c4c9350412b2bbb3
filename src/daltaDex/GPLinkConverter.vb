' Supplies a fixed drop-down of string choices for a property edited through a TypeConverter, such
' as in a property grid. GetStandardValues returns the list, and the two flag overrides make the
' editor show it and refuse any value typed outside it.
Imports System.ComponentModel

Namespace daltaDex
Friend Class GPLinkConverter
    Inherits StringConverter
    ''' <summary>
    ''' Returning True tells the editor that a standard list exists; if this returned False, the
    ''' editor would show no drop-down.
    ''' </summary>
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ' Will not allow users to type in their own value. 
    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        ' Return False to allow typing in of items not in list
        Return True
    End Function
    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

        ' The fourteen entries appear in this order in the drop-down. A new choice must be added
        ' here, because the exclusive setting rejects any string that is not listed.
        Return New StandardValuesCollection(New String() {   _
                                "advEmailFunctions", _
                                "advTaskPane",
                                "advExcelFX",
                                "advAddMultComments",
                                "advInvoicesWO",
                                "advItemsPriceEstimate",
                                "advOrganizerPad",
                                "advUpdateExtensions",
                                "velveTiaGPtoXL",
                                "advSmartListReports",
                                "velveTiaGPtoExcel",
                                "advRemoveReportOptions",
                                "advPrnNotSent",
                                "advFontSize"
                                })
    End Function
End Class
End Namespace
