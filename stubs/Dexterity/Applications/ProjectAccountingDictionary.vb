' Stand-in for the ERP host's .NET API: the ProjectAccounting dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.ProjectAccountingDictionary
    Partial Public Class PaContractMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PaContractMaintenance")
        End Sub
        Public ReadOnly Property PaContractMaintenance As New PaContractMaintenanceWindow(Me)
        Partial Public Class PaContractMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaContractMaintenance")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property PaContractId As New FieldReadWrite(Of String)(Me, "PaContractId")
        End Class
    End Class

    Partial Public Class PaEmployeeExpenseEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PaEmployeeExpenseEntry")
        End Sub
        Public ReadOnly Property PaEmployeeExpenseEntry As New PaEmployeeExpenseEntryWindow(Me)
        Partial Public Class PaEmployeeExpenseEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaEmployeeExpenseEntry")
            End Sub
            Public ReadOnly Property CurrencyId As New FieldReadWrite(Of String)(Me, "CurrencyId")
            Public ReadOnly Property EmployeeId As New FieldReadWrite(Of String)(Me, "EmployeeId")
            Public ReadOnly Property PaDocumentDate As New FieldReadWrite(Of DateTime)(Me, "PaDocumentDate")
            Public ReadOnly Property PaEmplExpenseDocumentNo As New FieldReadWrite(Of String)(Me, "PaEmplExpenseDocumentNo")
            Public ReadOnly Property PaEmplExpenseTrxType As New FieldReadWrite(Of Short)(Me, "PaEmplExpenseTrxType")
            Public ReadOnly Property PaReferenceDocumentNo As New FieldReadWrite(Of String)(Me, "PaReferenceDocumentNo")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class PaInventoryTransferEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PaInventoryTransferEntry")
        End Sub
        Public ReadOnly Property PaInventoryTransferEntry As New PaInventoryTransferEntryWindow(Me)
        Partial Public Class PaInventoryTransferEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaInventoryTransferEntry")
            End Sub
            Public ReadOnly Property ScrollExpandSwitch As New FieldReadWrite(Of Integer)(Me, "ScrollExpandSwitch")
        End Class
    End Class

    Partial Public Class PaMiscellaneousLogEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PaMiscellaneousLogEntry")
        End Sub
        Public ReadOnly Property PaMiscellaneousLogEntry As New PaMiscellaneousLogEntryWindow(Me)
        Partial Public Class PaMiscellaneousLogEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaMiscellaneousLogEntry")
            End Sub
            Public ReadOnly Property CurrencyId As New FieldReadWrite(Of String)(Me, "CurrencyId")
            Public ReadOnly Property PaDocumentDate As New FieldReadWrite(Of DateTime)(Me, "PaDocumentDate")
            Public ReadOnly Property PaMiscellaneousLogNo As New FieldReadWrite(Of String)(Me, "PaMiscellaneousLogNo")
            Public ReadOnly Property PaMiscellaneousLogTrxType As New FieldReadWrite(Of Short)(Me, "PaMiscellaneousLogTrxType")
            Public ReadOnly Property PaReferenceDocumentNo As New FieldReadWrite(Of String)(Me, "PaReferenceDocumentNo")
        End Class
    End Class

    Partial Public Class PaProjectMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PaProjectMaintenance")
        End Sub
        Public ReadOnly Property PaProjectMaintenance As New PaProjectMaintenanceWindow(Me)
        Partial Public Class PaProjectMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaProjectMaintenance")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property PaContractId As New FieldReadWrite(Of String)(Me, "PaContractId")
        End Class
    End Class

    Partial Public Class PaTimesheetEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PaTimesheetEntry")
        End Sub
        Public ReadOnly Property PaTimesheetEntry As New PaTimesheetEntryWindow(Me)
        Partial Public Class PaTimesheetEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaTimesheetEntry")
            End Sub
        End Class
    End Class

    ' This dictionary's own versions of forms of the Dynamics dictionary. They stand in a module, so that a file
    ' that imports both dictionaries still finds the Dynamics form by its bare name.
    Partial Public Module AlternateForms
        Partial Public Class PmVendorMaintenanceForm
            Inherits DynamicsDictionary.PmVendorMaintenanceForm
        End Class
        Partial Public Class PmVoidPaymentsForm
            Inherits DynamicsDictionary.PmVoidPaymentsForm
        End Class
        Partial Public Class PmVoidVouchersForm
            Inherits DynamicsDictionary.PmVoidVouchersForm
        End Class
        Partial Public Class PopBatchEntryForm
            Inherits DynamicsDictionary.PopBatchEntryForm
        End Class
        Partial Public Class PopInquiryInvoiceEntryForm
            Inherits DynamicsDictionary.PopInquiryInvoiceEntryForm
        End Class
        Partial Public Class PopInquiryPoEntryForm
            Inherits DynamicsDictionary.PopInquiryPoEntryForm
        End Class
        Partial Public Class PopInquiryPoItemDetailForm
            Inherits DynamicsDictionary.PopInquiryPoItemDetailForm
        End Class
        Partial Public Class PopInquiryRecItemDetailForm
            Inherits DynamicsDictionary.PopInquiryRecItemDetailForm
        End Class
        Partial Public Class PopInquiryReceivingsEntryForm
            Inherits DynamicsDictionary.PopInquiryReceivingsEntryForm
        End Class
        Partial Public Class PopInvoiceEntryForm
            Inherits DynamicsDictionary.PopInvoiceEntryForm
        End Class
        Partial Public Class PopPoEntryForm
            Inherits DynamicsDictionary.PopPoEntryForm
        End Class
        Partial Public Class PopPoItemDetailEntryForm
            Inherits DynamicsDictionary.PopPoItemDetailEntryForm
        End Class
        Partial Public Class PopReceivingsEntryForm
            Inherits DynamicsDictionary.PopReceivingsEntryForm
        End Class
        Partial Public Class PorReturnsEntryForm
            Inherits DynamicsDictionary.PorReturnsEntryForm
        End Class
        Partial Public Class RmBatchEntryForm
            Inherits DynamicsDictionary.RmBatchEntryForm
        End Class
        Partial Public Class RmCashApplyForm
            Inherits DynamicsDictionary.RmCashApplyForm
        End Class
        Partial Public Class RmCashReceiptsForm
            Inherits DynamicsDictionary.RmCashReceiptsForm
        End Class
        Partial Public Class RmCustomerMaintenanceForm
            Inherits DynamicsDictionary.RmCustomerMaintenanceForm
        End Class
        Partial Public Class RmSalesEntryForm
            Inherits DynamicsDictionary.RmSalesEntryForm
        End Class
        Partial Public Class UprEmployeeMntForm
            Inherits DynamicsDictionary.UprEmployeeMntForm
        End Class
    End Module

End Namespace
