' Stand-in for the ERP host's .NET API: the SmartList dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.SmartListDictionary
    Partial Public Class AccountLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("AccountLookup")
        End Sub
        Public ReadOnly Property LocalAccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "LocalAccountNumber")
        Public ReadOnly Property AccountLookup As New AccountLookupWindow(Me)
        Public ReadOnly Property AccountScroll As New AccountScrollWindow(Me)
        Partial Public Class AccountLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AccountLookup")
            End Sub
            Public ReadOnly Property AccountScroll As New AccountScrollScroll(Form)
            Partial Public Class AccountScrollScroll
                Inherits AccountLookupForm.AccountScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class AccountScrollWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AccountScroll")
            End Sub
            Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
        End Class
        Partial Public Class AccountScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AccountScroll")
            End Sub
            Public ReadOnly Property AccountIndex As New FieldReadWrite(Of Integer)(Me, "AccountIndex")
            Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
            Public ReadOnly Property SequenceLine As New FieldReadWrite(Of Decimal)(Me, "SequenceLine")
        End Class
    End Class

    Partial Public Class AsiExplorerForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("AsiExplorer")
        End Sub
        Public ReadOnly Property Procedures As New FormProcedures
        Partial Public Class FormProcedures
            Public ReadOnly Property OpenWithShortcut As New OpenWithShortcutProcedure
        End Class
        Partial Public Class OpenWithShortcutProcedure
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("OpenWithShortcut")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
    End Class

    Partial Public Class CustomerClassLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CustomerClassLookup")
        End Sub
        Public ReadOnly Property ClassLookup As New ClassLookupWindow(Me)
        Public ReadOnly Property Procedures As New FormProcedures
        Partial Public Class FormProcedures
            Public ReadOnly Property Initialize As New InitializeProcedure
        End Class
        Partial Public Class InitializeProcedure
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("Initialize")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class ClassLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ClassLookup")
            End Sub
            Public ReadOnly Property ClassLookupScroll As New ClassLookupScrollScroll(Form)
            Partial Public Class ClassLookupScrollScroll
                Inherits CustomerClassLookupForm.ClassLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class ClassLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ClassLookupScroll")
            End Sub
            Public ReadOnly Property ClassId As New FieldReadWrite(Of String)(Me, "ClassId")
        End Class
    End Class

    Partial Public Class EmployeeClassLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("EmployeeClassLookup")
        End Sub
        Public ReadOnly Property EmployeeClassLookup As New EmployeeClassLookupWindow(Me)
        Partial Public Class EmployeeClassLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "EmployeeClassLookup")
            End Sub
            Public ReadOnly Property EmployeeClassLookupScroll As New EmployeeClassLookupScrollScroll(Form)
            Partial Public Class EmployeeClassLookupScrollScroll
                Inherits EmployeeClassLookupForm.EmployeeClassLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class EmployeeClassLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "EmployeeClassLookupScroll")
            End Sub
            Public ReadOnly Property EmployeeClass As New FieldReadWrite(Of String)(Me, "EmployeeClass")
        End Class
    End Class

    Partial Public Class IvItemClassLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemClassLookup")
        End Sub
        Public ReadOnly Property IvItemClassLookup As New IvItemClassLookupWindow(Me)
        Partial Public Class IvItemClassLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemClassLookup")
            End Sub
            Public ReadOnly Property ItemClassScroll As New ItemClassScrollScroll(Form)
            Partial Public Class ItemClassScrollScroll
                Inherits IvItemClassLookupForm.ItemClassScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class ItemClassScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ItemClassScroll")
            End Sub
            Public ReadOnly Property ItemClassCode As New FieldReadWrite(Of String)(Me, "ItemClassCode")
        End Class
    End Class

    Partial Public Class IvItemNumberLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemNumberLookup")
        End Sub
        Public ReadOnly Property ItemClassCode As New FieldReadWrite(Of String)(Me, "ItemClassCode")
        Public ReadOnly Property ItemDescription As New FieldReadWrite(Of String)(Me, "ItemDescription")
        Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        Public ReadOnly Property ItemShortName As New FieldReadWrite(Of String)(Me, "ItemShortName")
        Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
        Public ReadOnly Property SortByIvItems As New FieldReadWrite(Of Integer)(Me, "SortByIvItems")
        Public ReadOnly Property IvItemNumberLookup As New IvItemNumberLookupWindow(Me)
        Partial Public Class IvItemNumberLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemNumberLookup")
            End Sub
            Public ReadOnly Property ItemClassCode As New FieldReadWrite(Of String)(Me, "ItemClassCode")
            Public ReadOnly Property ItemDescription As New FieldReadWrite(Of String)(Me, "ItemDescription")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ItemShortName As New FieldReadWrite(Of String)(Me, "ItemShortName")
            Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
            Public ReadOnly Property SortByIvItems As New FieldReadWrite(Of Integer)(Me, "SortByIvItems")
            Public ReadOnly Property IvItemNumberScroll As New IvItemNumberScrollScroll(Form)
            Partial Public Class IvItemNumberScrollScroll
                Inherits IvItemNumberLookupForm.IvItemNumberScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvItemNumberScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemNumberScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class IvLocationLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvLocationLookup")
        End Sub
        Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
        Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
        Public ReadOnly Property IvLocationLookup As New IvLocationLookupWindow(Me)
        Partial Public Class IvLocationLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvLocationLookup")
            End Sub
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
            Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
            Public ReadOnly Property LocationLookupScroll As New LocationLookupScrollScroll(Form)
            Partial Public Class LocationLookupScrollScroll
                Inherits IvLocationLookupForm.LocationLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LocationLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LocationLookupScroll")
            End Sub
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
        End Class
    End Class

    Partial Public Class VendorClassLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("VendorClassLookup")
        End Sub
        Public ReadOnly Property VendorClassLookup As New VendorClassLookupWindow(Me)
        Partial Public Class VendorClassLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "VendorClassLookup")
            End Sub
            Public ReadOnly Property VendorClassLookupScroll As New VendorClassLookupScrollScroll(Form)
            Partial Public Class VendorClassLookupScrollScroll
                Inherits VendorClassLookupForm.VendorClassLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class VendorClassLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "VendorClassLookupScroll")
            End Sub
            Public ReadOnly Property VendorClassId As New FieldReadWrite(Of String)(Me, "VendorClassId")
        End Class
    End Class

    Partial Public Class VoucherLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("VoucherLookup")
        End Sub
        Public ReadOnly Property VoucherLookup As New VoucherLookupWindow(Me)
        Partial Public Class VoucherLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "VoucherLookup")
            End Sub
            Public ReadOnly Property VoucherLookupScroll As New VoucherLookupScrollScroll(Form)
            Partial Public Class VoucherLookupScrollScroll
                Inherits VoucherLookupForm.VoucherLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class VoucherLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "VoucherLookupScroll")
            End Sub
            Public ReadOnly Property VoucherNumberWork As New FieldReadWrite(Of String)(Me, "VoucherNumberWork")
        End Class
    End Class

    ' This dictionary's own versions of forms of the Dynamics dictionary. They stand in a module, so that a file
    ' that imports both dictionaries still finds the Dynamics form by its bare name.
    Partial Public Module AlternateForms
        Partial Public Class CustomerLookupForm
            Inherits DynamicsDictionary.CustomerLookupForm
        End Class
        Partial Public Class IvDocumentLookupForm
            Inherits DynamicsDictionary.IvDocumentLookupForm
        End Class
        Partial Public Class SopProspectLookupForm
            Inherits DynamicsDictionary.SopProspectLookupForm
        End Class
        Partial Public Class VendorLookupForm
            Inherits DynamicsDictionary.VendorLookupForm
        End Class
    End Module

End Namespace
