' Stand-in for the ERP host's .NET API: the Manufacturing dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.ManufacturingDictionary
    Partial Public Class GraphicalBomEditForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GraphicalBomEdit")
        End Sub
        Public ReadOnly Property GraphicalBom As New GraphicalBomWindow(Me)
        Partial Public Class GraphicalBomWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GraphicalBom")
            End Sub
            Public ReadOnly Property AddButton As New ButtonField(Me, "AddButton")
            Public ReadOnly Property BomName As New FieldReadWrite(Of String)(Me, "BomName")
            Public ReadOnly Property IcSave As New ButtonField(Me, "IcSave")
            Public ReadOnly Property IcSaveRecord As New FieldReadWrite(Of String)(Me, "IcSaveRecord")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LocalAddComponentButton As New ButtonField(Me, "LocalAddComponentButton")
            Public ReadOnly Property LocalIcSaveRecordLocal As New FieldReadWrite(Of String)(Me, "LocalIcSaveRecordLocal")
            Public ReadOnly Property LocalRemoveComponentButton As New ButtonField(Me, "LocalRemoveComponentButton")
            Public ReadOnly Property LocalSaveWarning As New FieldReadWrite(Of String)(Me, "LocalSaveWarning")
            Public ReadOnly Property RevisionLevel As New FieldReadWrite(Of String)(Me, "RevisionLevel")
            Public ReadOnly Property RevisionLevelSequence As New FieldReadWrite(Of Integer)(Me, "RevisionLevelSequence")
        End Class
    End Class

    Partial Public Class GraphicalBomViewForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GraphicalBomView")
        End Sub
        Public ReadOnly Property GraphicalBomView As New GraphicalBomViewWindow(Me)
        Partial Public Class GraphicalBomViewWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GraphicalBomView")
            End Sub
            Public ReadOnly Property BomName As New FieldReadWrite(Of String)(Me, "BomName")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property RevisionLevel As New FieldReadWrite(Of String)(Me, "RevisionLevel")
            Public ReadOnly Property RevisionLevelSequence As New FieldReadWrite(Of Integer)(Me, "RevisionLevelSequence")
        End Class
    End Class

    Partial Public Class MopComponentTrxEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("MopComponentTrxEntry")
        End Sub
        Public ReadOnly Property ComponentTrxEntry As New ComponentTrxEntryWindow(Me)
        Partial Public Class ComponentTrxEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ComponentTrxEntry")
            End Sub
            Public ReadOnly Property PickNumber As New FieldReadWrite(Of String)(Me, "PickNumber")
        End Class
    End Class

    Partial Public Class MopReceiptEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("MopReceiptEntry")
        End Sub
        Public ReadOnly Property MopReceiptEntry As New MopReceiptEntryWindow(Me)
        Partial Public Class MopReceiptEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MopReceiptEntry")
            End Sub
            Public ReadOnly Property PostButton As New ButtonField(Me, "PostButton")
        End Class
    End Class

    Partial Public Class MopRequirementsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("MopRequirements")
        End Sub
        Public ReadOnly Property MopRequirements As New MopRequirementsWindow(Me)
        Partial Public Class MopRequirementsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MopRequirements")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ManufactureOrder As New FieldReadWrite(Of String)(Me, "ManufactureOrder")
            Public ReadOnly Property PicklistScroll As New PicklistScrollScroll(Form)
            Partial Public Class PicklistScrollScroll
                Inherits MopRequirementsForm.PicklistScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class PicklistScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PicklistScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class MrpItemForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("MrpItem")
        End Sub
        Public ReadOnly Property MrpItem As New MrpItemWindow(Me)
        Partial Public Class MrpItemWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MrpItem")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class MrpWorkBenchForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("MrpWorkBench")
        End Sub
        Public ReadOnly Property MrpWorkBench As New MrpWorkBenchWindow(Me)
        Partial Public Class MrpWorkBenchWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MrpWorkBench")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class WoEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("WoEntry")
        End Sub
        Public ReadOnly Property WoEntry As New WoEntryWindow(Me)
        Partial Public Class WoEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "WoEntry")
            End Sub
            Public ReadOnly Property EndDate As New FieldReadWrite(Of DateTime)(Me, "EndDate")
            Public ReadOnly Property IcDeleteT As New ButtonField(Me, "IcDeleteT")
            Public ReadOnly Property IcSaveT As New ButtonField(Me, "IcSaveT")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ManufactureOrder As New FieldReadWrite(Of String)(Me, "ManufactureOrder")
        End Class
    End Class

End Namespace
