' Stand-in for the ERP host's .NET API: the FieldService dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.FieldServiceDictionary
    Partial Public Class SvcContractMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcContractMaintenance")
        End Sub
        Public ReadOnly Property SvcContractMaintenance As New SvcContractMaintenanceWindow(Me)
        Partial Public Class SvcContractMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcContractMaintenance")
            End Sub
        End Class
    End Class

    Partial Public Class SvcRmaUpdateForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcRmaUpdate")
        End Sub
        Public ReadOnly Property SvcRmaEntryDropDown As New SvcRmaEntryDropDownWindow(Me)
        Partial Public Class SvcRmaEntryDropDownWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRmaEntryDropDown")
            End Sub
            Public ReadOnly Property AddressCode As New FieldReadWrite(Of String)(Me, "AddressCode")
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property ReturnDocumentId As New FieldReadWrite(Of String)(Me, "ReturnDocumentId")
            Public ReadOnly Property RmaStatus As New FieldReadWrite(Of Short)(Me, "RmaStatus")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property SvcReturnType As New FieldReadWrite(Of String)(Me, "SvcReturnType")
            Public ReadOnly Property SvcRmaLineScroll As New SvcRmaLineScrollScroll(Form)
            Partial Public Class SvcRmaLineScrollScroll
                Inherits SvcRmaUpdateForm.SvcRmaLineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SvcRmaLineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRmaLineScroll")
            End Sub
            Public ReadOnly Property ReturnItemNumber As New FieldReadWrite(Of String)(Me, "ReturnItemNumber")
        End Class
    End Class

    Partial Public Class SvcRtvCloseForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcRtvClose")
        End Sub
        Public ReadOnly Property SvcRtvClosingMultiUser As New SvcRtvClosingMultiUserWindow(Me)
        Partial Public Class SvcRtvClosingMultiUserWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvClosingMultiUser")
            End Sub
            Public ReadOnly Property SvcRtvShippingScroll As New SvcRtvShippingScrollScroll(Form)
            Partial Public Class SvcRtvShippingScrollScroll
                Inherits SvcRtvCloseForm.SvcRtvShippingScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SvcRtvShippingScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvShippingScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property RtvNumber As New FieldReadWrite(Of String)(Me, "RtvNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        End Class
    End Class

    Partial Public Class SvcRtvMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcRtvMaintenance")
        End Sub
        Public ReadOnly Property SvcRtvMaintenance As New SvcRtvMaintenanceWindow(Me)
        Partial Public Class SvcRtvMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvMaintenance")
            End Sub
            Public ReadOnly Property RtvNumber As New FieldReadWrite(Of String)(Me, "RtvNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property SvcRtvLineScroll As New SvcRtvLineScrollScroll(Form)
            Partial Public Class SvcRtvLineScrollScroll
                Inherits SvcRtvMaintenanceForm.SvcRtvLineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SvcRtvLineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvLineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class SvcRtvReceivingForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcRtvReceiving")
        End Sub
        Public ReadOnly Property SvcRtvReceivingMultiUser As New SvcRtvReceivingMultiUserWindow(Me)
        Partial Public Class SvcRtvReceivingMultiUserWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvReceivingMultiUser")
            End Sub
            Public ReadOnly Property SvcRtvShippingScroll As New SvcRtvShippingScrollScroll(Form)
            Partial Public Class SvcRtvShippingScrollScroll
                Inherits SvcRtvReceivingForm.SvcRtvShippingScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SvcRtvShippingScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvShippingScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ReturnItemNumber As New FieldReadWrite(Of String)(Me, "ReturnItemNumber")
            Public ReadOnly Property RtvLine As New FieldReadWrite(Of Decimal)(Me, "RtvLine")
            Public ReadOnly Property RtvNumber As New FieldReadWrite(Of String)(Me, "RtvNumber")
        End Class
    End Class

    Partial Public Class SvcRtvShippingMultiUserForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcRtvShippingMultiUser")
        End Sub
        Public ReadOnly Property SvcRtvShippingMultiUser As New SvcRtvShippingMultiUserWindow(Me)
        Partial Public Class SvcRtvShippingMultiUserWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvShippingMultiUser")
            End Sub
            Public ReadOnly Property SvcRtvShippingScroll As New SvcRtvShippingScrollScroll(Form)
            Partial Public Class SvcRtvShippingScrollScroll
                Inherits SvcRtvShippingMultiUserForm.SvcRtvShippingScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SvcRtvShippingScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRtvShippingScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property RtvLine As New FieldReadWrite(Of Decimal)(Me, "RtvLine")
            Public ReadOnly Property RtvNumber As New FieldReadWrite(Of String)(Me, "RtvNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        End Class
    End Class

    Partial Public Class SvcSerialMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcSerialMaintenance")
        End Sub
        Public ReadOnly Property SvcSerialMaintenance As New SvcSerialMaintenanceWindow(Me)
        Partial Public Class SvcSerialMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcSerialMaintenance")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property EquipmentId As New FieldReadWrite(Of Integer)(Me, "EquipmentId")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ServiceArea As New FieldReadWrite(Of String)(Me, "ServiceArea")
            Public ReadOnly Property TechId As New FieldReadWrite(Of String)(Me, "TechId")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        End Class
    End Class

    Partial Public Class SvcServiceEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcServiceEntry")
        End Sub
        Public ReadOnly Property SvcServiceEntry As New SvcServiceEntryWindow(Me)
        Partial Public Class SvcServiceEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcServiceEntry")
            End Sub
        End Class
    End Class

    Partial Public Class SvcTransferEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SvcTransferEntry")
        End Sub
        Public ReadOnly Property SvcTransferEntry As New SvcTransferEntryWindow(Me)
        Partial Public Class SvcTransferEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcTransferEntry")
            End Sub
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
            Public ReadOnly Property IntransitLocation As New FieldReadWrite(Of String)(Me, "IntransitLocation")
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
            Public ReadOnly Property OrderDocumentId As New FieldReadWrite(Of String)(Me, "OrderDocumentId")
            Public ReadOnly Property TransferFromLocation As New FieldReadWrite(Of String)(Me, "TransferFromLocation")
            Public ReadOnly Property SvcTransferEntryScroll As New SvcTransferEntryScrollScroll(Form)
            Partial Public Class SvcTransferEntryScrollScroll
                Inherits SvcTransferEntryForm.SvcTransferEntryScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SvcTransferEntryScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcTransferEntryScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineItemSequence As New FieldReadWrite(Of Integer)(Me, "LineItemSequence")
        End Class
    End Class

End Namespace
