' Stand-in for the ERP host's .NET API: the FixedAssets dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.FixedAssetsDictionary
    Partial Public Class FaBookMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FaBookMaintenance")
        End Sub
        Public ReadOnly Property FaBookMaintenance As New FaBookMaintenanceWindow(Me)
        Partial Public Class FaBookMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FaBookMaintenance")
            End Sub
        End Class
    End Class

    Partial Public Class FaGeneralLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FaGeneralLookup")
        End Sub
        Public ReadOnly Property FaGeneralLookup As New FaGeneralLookupWindow(Me)
        Partial Public Class FaGeneralLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FaGeneralLookup")
            End Sub
            Public ReadOnly Property AssetDescription As New FieldReadWrite(Of String)(Me, "AssetDescription")
            Public ReadOnly Property AssetId As New FieldReadWrite(Of String)(Me, "AssetId")
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
            Public ReadOnly Property SortBy As New FieldReadWrite(Of Integer)(Me, "SortBy")
            Public ReadOnly Property FaGeneralLookupScroll As New FaGeneralLookupScrollScroll(Form)
            Partial Public Class FaGeneralLookupScrollScroll
                Inherits FaGeneralLookupForm.FaGeneralLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class FaGeneralLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FaGeneralLookupScroll")
            End Sub
            Public ReadOnly Property AssetId As New FieldReadWrite(Of String)(Me, "AssetId")
        End Class
    End Class

    Partial Public Class FaGeneralMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FaGeneralMaintenance")
        End Sub
        Public ReadOnly Property FaGeneralMaintenance As New FaGeneralMaintenanceWindow(Me)
        Partial Public Class FaGeneralMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FaGeneralMaintenance")
            End Sub
            Public ReadOnly Property AssetClassId As New FieldReadWrite(Of String)(Me, "AssetClassId")
            Public ReadOnly Property AssetId As New FieldReadWrite(Of String)(Me, "AssetId")
        End Class
    End Class

End Namespace
