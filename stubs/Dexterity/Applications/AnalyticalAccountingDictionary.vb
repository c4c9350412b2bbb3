' Stand-in for the ERP host's .NET API: the AnalyticalAccounting dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.AnalyticalAccountingDictionary
    Partial Public Class AaTrxDimensionCodeMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("AaTrxDimensionCodeMnt")
        End Sub
        Public ReadOnly Property Main As New MainWindow(Me)
        Partial Public Class MainWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Main")
            End Sub
            Public ReadOnly Property AaTrxDim As New FieldReadWrite(Of String)(Me, "AaTrxDim")
            Public ReadOnly Property AaTrxDimCode As New FieldReadWrite(Of String)(Me, "AaTrxDimCode")
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of String)(Me, "SaveRecord")
        End Class
    End Class

End Namespace
