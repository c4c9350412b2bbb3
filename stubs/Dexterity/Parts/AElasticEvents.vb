' Stand-in for the ERP host's .NET API (part of stubs/Dexterity): the fields and events of the host's windows that A's
' extension windows (tgpElasticWindows) join to in CO_TurnOnTitanium and the module turn-ons, which the rest of the
' stand-in does not hold: the windows' Save Record field (the host sets it when it saves the window's record) with what
' its Change handlers read of the save, the Success a Save button's click handlers (App's FormEventHandlers) read, their
' Clear, Delete and Remove buttons, and the line-delete events of a scrolling window.
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Bridge

    ''' <summary>A window's Save Record field: the host sets it when it saves the record the window shows. Its Change
    ''' handlers read of it what the save was: the record is the current one, complete and changed, found in the window
    ''' (SmartKey), saved with the save action's key (77702), and LoadType and SaveRecord are False (the vendor's and
    ''' Sales Transaction Entry's saves write only then).</summary>
    Partial Public Class SaveRecordField
        Inherits FieldReadWrite(Of Boolean)

        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub

        Public ReadOnly Property IsCurrent As Boolean = True
        Public ReadOnly Property IsIncomplete As Boolean = False
        Public ReadOnly Property IsChanged As Boolean = True
        Public ReadOnly Property SmartKey As Boolean = True
        Public ReadOnly Property ActionKey As Integer = 77702
        Public ReadOnly Property LoadType As Boolean = False
        Public ReadOnly Property SaveRecord As Boolean = False
    End Class

    Partial Public Class ButtonField
        ''' <summary>The click's work (a Save button's save) was done.</summary>
        Public ReadOnly Property Success As Boolean = True
    End Class

    Partial Public Class ScrollingWindow
        Public Event LineDeleteBeforeOriginal As CancelEventHandler
        Public Event LineDeleteAfterOriginal As EventHandler

        ''' <summary>The user deletes the current line.</summary>
        Public Sub DeleteLine()
            Dim e As New CancelEventArgs()
            RaiseEvent LineDeleteBeforeOriginal(Me, e)
            If Not e.Cancel Then RaiseEvent LineDeleteAfterOriginal(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.DynamicsDictionary

    Partial Public Class CoINetAddrsEntryForm
        Partial Public Class InternetAddressesWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class EnterUserNamesForm
        Partial Public Class EnterUserNamesWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class GlJournalEntryInquiryForm
        Partial Public Class GlJournalEntryInquiryWindow
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        End Class
    End Class

    Partial Public Class GlTransactionEntryForm
        Partial Public Class GlTransactionEntryWindow
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvItemMaintenanceForm
        Partial Public Class IvItemMaintenanceWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvItemQtysLocsForm
        Partial Public Class IvItemQtysLocsWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvItemVendorsForm
        Partial Public Class IvItemVendorsWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

    Partial Public Class IvLocationSetupForm
        Partial Public Class IvLocationSetupWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvSiteBinMntForm
        Partial Public Class IvSiteBinMntWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvTransactionEntryForm
        Partial Public Class IvTransactionEntryWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
        Partial Public Class IvTransactionLotNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
        Partial Public Class IvTransactionSerialNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class IvTransferEntryForm
        Partial Public Class IvTransferEntryWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
        Partial Public Class IvTransferLotNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
        Partial Public Class IvTransferSerialNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class PmTransactionEntryForm
        Partial Public Class PmTransactionEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PmTransactionEntryDistributionForm
        Partial Public Class PmTransactionEntryDistributionWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PmVendorAddressForm
        Partial Public Class PmVendorAddressWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        End Class
    End Class

    Partial Public Class PmVendorMaintenanceForm
        Partial Public Class PmVendorMaintenanceWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        End Class
    End Class

    Partial Public Class PopInvoiceEntryForm
        Partial Public Class PopInvoiceEntryWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PopLotEntryForm
        Partial Public Class PopLotEntryWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class PopPoEntryForm
        Partial Public Class PopPoEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PopReceivingsEntryForm
        Partial Public Class PopReceivingsEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

    Partial Public Class PopSerialEntryForm
        Partial Public Class PopSerialEntryWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class RmCustomerAddressForm
        Partial Public Class RmCustomerAddressWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class RmCustomerMaintenanceForm
        Partial Public Class RmCustomerMaintenanceWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

    Partial Public Class RmSalesEntryForm
        Partial Public Class RmSalesEntryWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class RmSalespersonForm
        Partial Public Class RmSalespersonWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class RmSalesTerritoryForm
        Partial Public Class RmSalesTerritoryWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class SopCustomerItemMntForm
        Partial Public Class SopCustomerItemMntWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class SopEntryForm
        Partial Public Class SopEntryWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class SopProspectMaintenanceForm
        Partial Public Class SopProspectMaintenanceWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class SyCompanyOptionsForm
        Partial Public Class SyCompanyOptionsWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class SyPaymentTermsForm
        Partial Public Class SyPaymentTermsWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class UprEmployeeMntBenefitForm
        Partial Public Class UprEmployeeMntBenefitWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class UprEmployeeMntDeductionForm
        Partial Public Class UprEmployeeMntDeductionWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class UprEmployeeMntForm
        Partial Public Class UprEmployeeMntWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.AdvTrexCollectionsDictionary

    Partial Public Class CnCustomerNotesForm
        Partial Public Class CustomerNotesMainWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.HumanResourcesDictionary

    Partial Public Class HrApplicantForm
        Partial Public Class HrApplicantTrackingWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class HrDisciplineV2Form
        Partial Public Class HrDisciplineWindow
            Public ReadOnly Property SaveRecord As New SaveRecordField(Me, "SaveRecord")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.FieldServiceDictionary

    Partial Public Class SvcTransferEntryForm
        Partial Public Class SvcTransferEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

End Namespace
