' Stand-in for the ERP host's .NET API (part of stubs/Dexterity): the forms, windows, scrolling windows, fields and
' buttons of the core host windows that App's core-window registrations (DictionaryAddIn.CoreWindows.vb) hook and
' that their FormEventHandlers handlers read, in the generated shape of Applications/*.vb (the Clear, Delete and Remove
' buttons and the line-delete events A hooks too are in Parts/AElasticEvents.vb).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.AnalyticalAccountingDictionary
    Partial Public Class AaTrxDimensionCodeMntForm
        Partial Public Class MainWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.DynamicsDictionary
    Partial Public Class CmTransactionEntryForm
        Partial Public Class CmTransactionEntryWindow
            Public ReadOnly Property CheckbookId As New FieldReadWrite(Of String)(Me, "CheckbookId")
            Public ReadOnly Property CmTrxNumber As New FieldReadWrite(Of String)(Me, "CmTrxNumber")
            Public ReadOnly Property CmTrxDistributions As New CmTrxDistributionsScroll(Form)
            Partial Public Class CmTrxDistributionsScroll
                Inherits CmTransactionEntryForm.CmTrxDistributionsScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class CmTrxDistributionsScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CmTrxDistributions")
            End Sub
            Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
            Public ReadOnly Property DistributionSequenceNumber As New FieldReadWrite(Of Integer)(Me, "DistributionSequenceNumber")
        End Class
    End Class

    Partial Public Class CmTransferEntryForm
        Partial Public Class TransferEntryWindow
            Public ReadOnly Property CmXfrTransfer As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.CmXfrTransferComposite(Me, "CmXfrTransfer")
            Public ReadOnly Property CheckbookId As New FieldReadWrite(Of String)(Me, "CheckbookId")
        End Class
    End Class

    Partial Public Class CoINetAddrsEntryForm
        Partial Public Class InternetAddressesWindow
            Public ReadOnly Property Address1 As New FieldReadWrite(Of String)(Me, "Address1")
            Public ReadOnly Property Address2 As New FieldReadWrite(Of String)(Me, "Address2")
            Public ReadOnly Property City As New FieldReadWrite(Of String)(Me, "City")
            Public ReadOnly Property State As New FieldReadWrite(Of String)(Me, "State")
            Public ReadOnly Property ZipCode As New FieldReadWrite(Of String)(Me, "ZipCode")
            Public ReadOnly Property Country As New FieldReadWrite(Of String)(Me, "Country")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class EnterUserNamesForm
        Partial Public Class EnterUserNamesWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class GlBusinessFormEntryForm
        Partial Public Class GlBusinessFormEntryWindow
            Public ReadOnly Property JournalEntry As New FieldReadWrite(Of Integer)(Me, "JournalEntry")
            Public ReadOnly Property AccountScroll As New AccountScrollScroll(Form)
            Partial Public Class AccountScrollScroll
                Inherits GlBusinessFormEntryForm.AccountScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class AccountScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AccountScroll")
            End Sub
            Public ReadOnly Property AccountIndex As New FieldReadWrite(Of Integer)(Me, "AccountIndex")
            Public ReadOnly Property SequenceLine As New FieldReadWrite(Of Decimal)(Me, "SequenceLine")
        End Class
    End Class

    Partial Public Class GlJournalEntryInquiryForm
        Partial Public Class TransactionScrollScrollingWindow
            Public ReadOnly Property SequenceNumber As New FieldReadWrite(Of Integer)(Me, "SequenceNumber")
        End Class
    End Class

    Partial Public Class GlTransactionEntryForm
        Partial Public Class TransactionScrollScrollingWindow
            Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
            Public ReadOnly Property SequenceNumber As New FieldReadWrite(Of Integer)(Me, "SequenceNumber")
        End Class
    End Class

    Partial Public Class GlZoomHistoryTransactionForm
        Partial Public Class GlZoomHistoryTransactionsWindow
            Public ReadOnly Property JournalEntry As New FieldReadWrite(Of Integer)(Me, "JournalEntry")
            Public ReadOnly Property TransactionScroll As New TransactionScrollScroll(Form)
            Partial Public Class TransactionScrollScroll
                Inherits GlZoomHistoryTransactionForm.TransactionScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class TransactionScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TransactionScroll")
            End Sub
            Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
            Public ReadOnly Property SequenceLine As New FieldReadWrite(Of Decimal)(Me, "SequenceLine")
        End Class
    End Class

    Partial Public Class IvBinToBinTransferEntryForm
        Partial Public Class IvBinToBinTransferEntryWindow
            Public ReadOnly Property BinTransferDocumentNumber As New FieldReadWrite(Of String)(Me, "BinTransferDocumentNumber")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
            Public ReadOnly Property LocalFromBin As New FieldReadWrite(Of String)(Me, "LocalFromBin")
            Public ReadOnly Property LocalToBin As New FieldReadWrite(Of String)(Me, "LocalToBin")
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
        Partial Public Class IvBinToBinLotEntryWindow
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property SelLotScroll As New SelLotScrollScroll(Form)
            Partial Public Class SelLotScrollScroll
                Inherits IvBinToBinTransferEntryForm.SelLotScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property LocalFromBin As New FieldReadWrite(Of String)(Me, "LocalFromBin")
            Public ReadOnly Property LocalToBin As New FieldReadWrite(Of String)(Me, "LocalToBin")
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
        Partial Public Class IvBinToBinSerialEntryWindow
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LocalFillSelScroll As New FieldReadWrite(Of String)(Me, "LocalFillSelScroll")
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
        Partial Public Class SelLotScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SelLotScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
            Public ReadOnly Property SequenceNumber As New FieldReadWrite(Of Integer)(Me, "SequenceNumber")
        End Class
    End Class

    Partial Public Class IvBinToBinTransferInquiryForm
        Partial Public Class IvBinToBinTransferInquiryWindow
            Public ReadOnly Property BinTransferDocumentNumber As New FieldReadWrite(Of String)(Me, "BinTransferDocumentNumber")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
            Public ReadOnly Property LocalFromBin As New FieldReadWrite(Of String)(Me, "LocalFromBin")
            Public ReadOnly Property LocalToBin As New FieldReadWrite(Of String)(Me, "LocalToBin")
        End Class
        Partial Public Class IvBinToBinLotInquiryWindow
            Public ReadOnly Property SelLotScroll As New SelLotScrollScroll(Form)
            Partial Public Class SelLotScrollScroll
                Inherits IvBinToBinTransferInquiryForm.SelLotScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
        Partial Public Class IvBinToBinSerialInquiryWindow
            Public ReadOnly Property SerialNumber As New FieldReadWrite(Of String)(Me, "SerialNumber")
            Public ReadOnly Property SelScroll As New SelScrollScroll(Form)
            Partial Public Class SelScrollScroll
                Inherits IvBinToBinTransferInquiryForm.SelScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LocalFillSelScroll As New FieldReadWrite(Of String)(Me, "LocalFillSelScroll")
        End Class
        Partial Public Class SelLotScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SelLotScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
            Public ReadOnly Property SequenceNumber As New FieldReadWrite(Of Integer)(Me, "SequenceNumber")
        End Class
        Partial Public Class SelScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SelScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
        End Class
    End Class

    Partial Public Class IvItemMaintenanceForm
        Partial Public Class IvItemMaintenanceWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class IvItemQtysLocsForm
        Partial Public Class IvItemQtysLocsWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class IvItemVendorsForm
        Partial Public Class IvItemVendorsWindow
            Public ReadOnly Property VendorItemNumber As New FieldReadWrite(Of String)(Me, "VendorItemNumber")
        End Class
    End Class

    Partial Public Class IvLocationSetupForm
        Partial Public Class IvLocationSetupWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class IvLotNumberInquiryForm
        Partial Public Class IvLotNumberInquiryWindow
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
        End Class
    End Class

    Partial Public Class IvSiteBinMntForm
        Partial Public Class IvSiteBinMntWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class IvStockCountEntryForm
        Partial Public Class LineScrollScrollingWindow
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class IvTransferEntryForm
        Partial Public Class IvTransferEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

    Partial Public Class PmDistributionZoomForm
        Partial Public Class PmDistributionZoomWindow
            Public ReadOnly Property DistributionScroll As New DistributionScrollScroll(Form)
            Partial Public Class DistributionScrollScroll
                Inherits PmDistributionZoomForm.DistributionScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property LocalDocumentTypeDescription As New FieldReadWrite(Of String)(Me, "LocalDocumentTypeDescription")
            Public ReadOnly Property VoucherNumber As New FieldReadWrite(Of String)(Me, "VoucherNumber")
            Public ReadOnly Property PayablesFileType As New FieldReadWrite(Of String)(Me, "PayablesFileType")
            Public ReadOnly Property DocumentType As New FieldReadWrite(Of Short)(Me, "DocumentType")
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
        Partial Public Class DistributionScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DistributionScroll")
            End Sub
            Public ReadOnly Property DistributionAccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "DistributionAccountNumber")
            Public ReadOnly Property AccountNumberString As New FieldReadWrite(Of String)(Me, "AccountNumberString")
            Public ReadOnly Property DistributionSequenceNumber As New FieldReadWrite(Of Integer)(Me, "DistributionSequenceNumber")
        End Class
    End Class

    Partial Public Class PmManualPaymentsZoomForm
        Partial Public Class PmManualPaymentsZoomWindow
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property VoucherNumber As New FieldReadWrite(Of String)(Me, "VoucherNumber")
        End Class
    End Class

    Partial Public Class PmTransactionEntryDistributionForm
        Partial Public Class PmTransactionEntryDistributionWindow
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
        Partial Public Class DistributionScrollScrollingWindow
            Public ReadOnly Property AccountNumberString As New FieldReadWrite(Of String)(Me, "AccountNumberString")
        End Class
    End Class

    Partial Public Class PmTransactionEntryForm
        Partial Public Class PmTransactionEntryWindow
            Public ReadOnly Property RmDocumentTypeAll As New FieldReadWrite(Of Short)(Me, "RmDocumentTypeAll")
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class PmVendorAddressForm
        Partial Public Class PmVendorAddressWindow
            Public ReadOnly Property Zip As New FieldReadWrite(Of String)(Me, "Zip")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class PmVendorMaintenanceForm
        Partial Public Class PmVendorMaintenanceWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class PopInquiryInvoiceEntryForm
        Partial Public Class PopInquiryInvoiceEntryWindow
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopInquiryInvoiceEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property PoNumber As New FieldReadWrite(Of String)(Me, "PoNumber")
            Public ReadOnly Property MatchedToShipment As New FieldReadWrite(Of String)(Me, "MatchedToShipment")
            Public ReadOnly Property ReceiptLineNumber As New FieldReadWrite(Of Integer)(Me, "ReceiptLineNumber")
        End Class
    End Class

    Partial Public Class PopInquiryReceivingsEntryForm
        Partial Public Class PopInquiryReceivingsEntryWindow
            Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopInquiryReceivingsEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ReceiptLineNumber As New FieldReadWrite(Of Integer)(Me, "ReceiptLineNumber")
        End Class
    End Class

    Partial Public Class PopLotEntryForm
        Partial Public Class PopLotEntryWindow
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
        Partial Public Class SelectedScrollScrollingWindow
            Public ReadOnly Property SerialLotSeqNumber As New FieldReadWrite(Of Integer)(Me, "SerialLotSeqNumber")
        End Class
    End Class

    Partial Public Class PopPoEntryForm
        Partial Public Class PopPoEntryWindow
            Public ReadOnly Property LocalClearWindow As New FieldReadWrite(Of String)(Me, "LocalClearWindow")
            Public ReadOnly Property BuyerId As New FieldReadWrite(Of String)(Me, "BuyerId")
        End Class
    End Class


    Partial Public Class PopRequisitionEntryForm
        Partial Public Class PopRequisitionEntryWindow
            Public ReadOnly Property PopRequisitionNumber As New FieldReadWrite(Of String)(Me, "PopRequisitionNumber")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopRequisitionEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property Ord As New FieldReadWrite(Of Integer)(Me, "Ord")
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineNumber As New FieldReadWrite(Of Short)(Me, "LineNumber")
        End Class
    End Class

    Partial Public Class PopRequisitionInquiryZoomForm
        Partial Public Class PopRequisitionInquiryZoomWindow
            Public ReadOnly Property PopRequisitionNumber As New FieldReadWrite(Of String)(Me, "PopRequisitionNumber")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopRequisitionInquiryZoomForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property Ord As New FieldReadWrite(Of Integer)(Me, "Ord")
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineNumber As New FieldReadWrite(Of Short)(Me, "LineNumber")
        End Class
    End Class

    Partial Public Class PopSerialEntryForm
        Partial Public Class PopSerialEntryWindow
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class PorReturnsEntryForm
        Partial Public Class PorReturnsEntryWindow
            Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property ReturnsScroll As New ReturnsScrollScroll(Form)
            Partial Public Class ReturnsScrollScroll
                Inherits PorReturnsEntryForm.ReturnsScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property PopType As New FieldReadWrite(Of Short)(Me, "PopType")
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
        Partial Public Class ReturnsScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ReturnsScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ReceiptLineNumber As New FieldReadWrite(Of Integer)(Me, "ReceiptLineNumber")
        End Class
    End Class

    Partial Public Class RmCustomerAddressForm
        Partial Public Class RmCustomerAddressWindow
            Public ReadOnly Property ZipCode As New FieldReadWrite(Of String)(Me, "ZipCode")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class RmCustomerMaintenanceForm
        Partial Public Class RmCustomerMaintenanceWindow
            Public ReadOnly Property ZipCode As New FieldReadWrite(Of String)(Me, "ZipCode")
            Public ReadOnly Property CustomerName As New FieldReadWrite(Of String)(Me, "CustomerName")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class RmSalesEntryForm
        Partial Public Class RmSalesEntryWindow
            Public ReadOnly Property RmDocumentTypeAll As New FieldReadWrite(Of Short)(Me, "RmDocumentTypeAll")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class RmSalesInquiryForm
        Partial Public Class RmSalesInquiryWindow
            Public ReadOnly Property RmDocumentTypeAll As New FieldReadWrite(Of Short)(Me, "RmDocumentTypeAll")
        End Class
    End Class

    Partial Public Class RmSalesTerritoryForm
        Partial Public Class RmSalesTerritoryWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class RmSalespersonForm
        Partial Public Class RmSalespersonWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class SopCustomerItemMntForm
        Partial Public Class SopCustomerItemMntWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class SopInquiryForm
        Partial Public Class SopInquiryWindow
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property CurrencyId As New FieldReadWrite(Of String)(Me, "CurrencyId")
        End Class
    End Class

    Partial Public Class SopLotEntryForm
        Partial Public Class SopLotEntryWindow
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property SelectedScroll As New SelectedScrollScroll(Form)
            Partial Public Class SelectedScrollScroll
                Inherits SopLotEntryForm.SelectedScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
            Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
            Public ReadOnly Property SerialLotScroll As New SerialLotScrollScroll(Form)
            Partial Public Class SerialLotScrollScroll
                Inherits SopLotEntryForm.SerialLotScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SelectedScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SelectedScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
            Public ReadOnly Property SerialLotSeqNumber As New FieldReadWrite(Of Integer)(Me, "SerialLotSeqNumber")
        End Class
        Partial Public Class SerialLotScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SerialLotScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
        End Class
    End Class

    Partial Public Class SopProspectMaintenanceForm
        Partial Public Class SopProspectMaintenanceWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class SyCompanyOptionsForm
        Partial Public Class SyCompanyOptionsWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class SyPaymentTermsForm
        Partial Public Class SyPaymentTermsWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class UprEmployeeMntBenefitForm
        Partial Public Class UprEmployeeMntBenefitWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class UprEmployeeMntDeductionForm
        Partial Public Class UprEmployeeMntDeductionWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class UprEmployeeMntForm
        Partial Public Class UprEmployeeMntWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.FieldServiceDictionary

End Namespace

Namespace Microsoft.Dexterity.Applications.FixedAssetsDictionary
    Partial Public Class FaGeneralMaintenanceForm
        Partial Public Class FaGeneralMaintenanceWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.HumanResourcesDictionary
    Partial Public Class HrApplicantForm
        Partial Public Class HrApplicantTrackingWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class HrDisciplineV2Form
        Partial Public Class HrDisciplineWindow
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.ProjectAccountingDictionary
    Partial Public Class PaProjectMaintenanceForm
        Partial Public Class PaProjectMaintenanceWindow
            Public ReadOnly Property PaProjectId As New FieldReadWrite(Of String)(Me, "PaProjectId")
        End Class
    End Class

End Namespace
