' Stand-in for the ERP host's .NET API (part of stubs/Dexterity): the members A's core (TitaniumGP and the
' turn-on subs it joins) uses that the rest of the stand-in does not hold.
Imports Microsoft.Dexterity.Bridge
Namespace Microsoft.Dexterity.Applications.SmartListDictionary
    Partial Public Class AccountLookupForm
        Partial Public Class AccountLookupWindow
            Public ReadOnly Property LocalAccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "LocalAccountNumber")
        End Class
    End Class
End Namespace

' The Select button of the lookup windows whose choice A's Select handlers (tgpFunctions.SelectButtons) take before the host does.
Namespace Microsoft.Dexterity.Applications.DynamicsDictionary
    Partial Public Class CustomerLookupForm
        Partial Public Class CustomerLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class IvDocumentLookupForm
        Partial Public Class IvDocumentLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class VendorLookupForm
        Partial Public Class VendorLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class SopProspectLookupForm
        Partial Public Class SopProspectLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
End Namespace
Namespace Microsoft.Dexterity.Applications.SmartListDictionary
    Partial Public Class IvItemNumberLookupForm
        Partial Public Class IvItemNumberLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class VoucherLookupForm
        Partial Public Class VoucherLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class IvLocationLookupForm
        Partial Public Class IvLocationLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class CustomerClassLookupForm
        Partial Public Class ClassLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class EmployeeClassLookupForm
        Partial Public Class EmployeeClassLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class VendorClassLookupForm
        Partial Public Class VendorClassLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class IvItemClassLookupForm
        Partial Public Class IvItemClassLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
End Namespace

Namespace Microsoft.Dexterity.Bridge
    ' The element that holds a field or window (a field's window, a window's form), as A's validation reads it from the
    ' control that raised the event.
    Partial Public Class DictionaryElement
        Public ReadOnly Property ParentForm As DictionaryElement
            Get
                Return Parent
            End Get
        End Property
    End Class
End Namespace
