Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class DictionaryAddIn
    Implements IDexterityAddIn

    ''' <summary>
    ''' Registers the add-in's tools on the core windows (sales, purchasing, inventory, receivables,
    ''' payables, general ledger, payroll): the paste items, the copy (capture) items, Save to Excel,
    ''' Next ID, the lookup return buttons, the message capture and the
    ''' extension events of the vendor, address, account, segment and journal windows. Each block
    ''' tests its own feature flags, as the module routines do. Any exception stops the remaining
    ''' steps and shows a message box, but handlers added before the failure stay registered.
    ''' </summary>
    Public Shared Sub InitializeCoreToolHandlers()

        Try

            'Forms and windows the typed fields do not hold (those are the project accounting ones)
            PopPoEntryHookedForm = Dynamics.Forms.PopPoEntry
            PopReceivingsEntryHookedForm = Dynamics.Forms.PopReceivingsEntry
            RmCustomerMaintenanceHookedForm = Dynamics.Forms.RmCustomerMaintenance
            UprEmployeeMntHookedForm = Dynamics.Forms.UprEmployeeMnt
            PmVendorMaintenanceHookedForm = Dynamics.Forms.PmVendorMaintenance
            RmCashReceiptsHookedForm = Dynamics.Forms.RmCashReceipts
            RmBatchEntryHookedForm = Dynamics.Forms.RmBatchEntry

            'Windows the handlers read
            JournalEntryWindow = GlTransactionEntryWindow
            JournalEntryBatchWindow = GlJournalEntryInquiryWindow
            PurchaseOrderWindow = Dynamics.Forms.PopPoEntry.PopPoEntry
            PurchaseOrderEntry = PurchaseOrderWindow
            ReceivingsWindow = Dynamics.Forms.PopReceivingsEntry.PopReceivingsEntry
            ReceivingsEntryWindow = ReceivingsWindow
            ReceivingsEntryProxy = ReceivingsWindow
            PopReceiptWindow = ReceivingsWindow
            IvTransactionWindow = InventoryVoucherScreen
            IvTransactionEntryWindow = InventoryVoucherScreen
            InventoryDocumentWindow = InventoryVoucherScreen
            IvTransferWindow = TransferScreen
            InventoryDocumentNumberWindow = TransferScreen
            SopByTypeWindow = SopInquiryWindow
            PriceSheetWindow = SopPriceSheetMaintenanceWindow
            StockCountWindow = IvStockCountEntryWindow
            StockCountAltWindow = IvStockCountScheduleMntWindow
            StockCountTable = IvStockCountEntryWindow
            BillItemWindow = BmBillMaintenanceWindow
            BillEntryWindow = BmBillMaintenanceWindow
            BatchWindow = PmBatchEntryWindow
            BatchTrimmedWindow = Dynamics.Forms.RmBatchEntry.RmBatchEntry
            BusinessFormWindow = GlBusinessFormEntryWindow
            ItemMaintenanceWindow = IvItemMaintenanceWindow
            TrxWindow = BmTrxEntryWindow
            wnDexWindow = Dynamics.Forms.RmCashReceipts.RmCashReceipts
            PaymentWindow = PmManualPaymentsWindow
            CmTransactionWindow = CmTransactionEntryWindow
            GpWindow = IvItemCurrMntWindow
            fmParentWindow = IvLocationSetupWindow
            HostWindow = SopCustomerItemMntWindow
            MessageWindow = SyErrorMessageWindow
            VendorWindow = Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance
            AddressWindow = InternetAddressesWindow
            AccountMaintenanceWindow = GlAccountMaintenanceWindow
            SegmentWindow = GlSegmentMaintenanceWindow

            ' Paste (the same pair as the module routines' paste items): the handlers that read the
            ' clipboard, or open KeyEntryForm where the window has no such handler.
            If DeferredFlag And FlagBit1 Then
                BmTrxEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteBomTransaction)
                BmTrxEntry.AddMenuHandler(BmTrxEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                IvBinToBinTransferEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteBinTransfer)
                IvBinToBinTransferEntry.AddMenuHandler(IvBinToBinTransferEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                RmCashReceiptsPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteCashReceipts)
                RmCashReceiptsHookedForm.AddMenuHandler(RmCashReceiptsPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                UprEmployeeMntPayTypePasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteEmployeePayTypes)
                UprEmployeeMntPayType.AddMenuHandler(UprEmployeeMntPayTypePasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                PmManualPaymentsPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteManualPayments)
                PmManualPayments.AddMenuHandler(PmManualPaymentsPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                CmTransactionEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteBankTransaction)
                CmTransactionEntry.AddMenuHandler(CmTransactionEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                IvItemCurrMntPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteItemCurrency)
                IvItemCurrMnt.AddMenuHandler(IvItemCurrMntPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                IvLocationSetupPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteLocationSetup)
                IvLocationSetup.AddMenuHandler(IvLocationSetupPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                PopPoEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PastePurchaseOrderLines)
                PopPoEntryHookedForm.AddMenuHandler(PopPoEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                SopCustomerItemMntPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteCustomerItems)
                SopCustomerItemMnt.AddMenuHandler(SopCustomerItemMntPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                SopPriceSheetMaintenancePasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PastePriceSheet)
                SopPriceSheetMaintenance.AddMenuHandler(SopPriceSheetMaintenancePasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                BmBillMaintenancePasteMenuHandler = New EventHandler(AddressOf ClickHandlers.RunBillImport)
                BmBillMaintenance.AddMenuHandler(BmBillMaintenancePasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                PopReceivingsEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteReceivings)
                PopReceivingsEntryHookedForm.AddMenuHandler(PopReceivingsEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                IvStockCountEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteStockCount)
                IvStockCountEntry.AddMenuHandler(IvStockCountEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                IvTransactionEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.OnShowDocumentClicked)
                IvTransactionEntry.AddMenuHandler(IvTransactionEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                SopEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.ShowSopLookup)
                SopEntry.AddMenuHandler(SopEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                IvItemMaintenancePasteMenuHandler = New EventHandler(AddressOf ClickHandlers.ShowItemLookup)
                IvItemMaintenance.AddMenuHandler(IvItemMaintenancePasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
            End If

            ' These read the project accounting windows (PaUprEmployeeMntWindow, PaPopInvoiceEntryWindow, PaRmApplyDocumentWindow), which only
            ' InitializeProjectAccountingHandlers sets.
            If ProjectAccountingInstalled And DeferredFlag And FlagBit1 Then
                PaRmCashApplyPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteCashApply)
                RmCashApply.AddMenuHandler(PaRmCashApplyPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                PaUprEmployeeMntPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteEmployeeMaintenance)
                UprEmployeeMnt.AddMenuHandler(PaUprEmployeeMntPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                UprEmployeeMntBenefitPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteEmployeeBenefits)
                UprEmployeeMntBenefit.AddMenuHandler(UprEmployeeMntBenefitPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                PaPopInvoiceEntryPasteMenuHandler = New EventHandler(AddressOf ClickHandlers.PastePurchaseInvoice)
                PopInvoiceEntry.AddMenuHandler(PaPopInvoiceEntryPasteMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
            End If

            ' Copy: the window captured under ExportOptions with its keys. The caption is the copy
            ' switch's own text in the settings list; DeferredOptionEnabled is that switch.
            If DeferredOptionEnabled Then
                GlTransactionEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupJournalEntry)
                GlTransactionEntry.AddMenuHandler(GlTransactionEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                GlJournalEntryInquiryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupJournalEntryBatch)
                GlJournalEntryInquiry.AddMenuHandler(GlJournalEntryInquiryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                SopEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupSopDocument)
                SopEntry.AddMenuHandler(SopEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                SopPriceSheetMaintenanceCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupPriceSheet)
                SopPriceSheetMaintenance.AddMenuHandler(SopPriceSheetMaintenanceCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                SopInquiryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupSopByType)
                SopInquiry.AddMenuHandler(SopInquiryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                PopPoEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupPurchaseOrder)
                PopPoEntryHookedForm.AddMenuHandler(PopPoEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                PopReceivingsEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupPopReceipt)
                PopReceivingsEntryHookedForm.AddMenuHandler(PopReceivingsEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                IvTransactionEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupInventoryDocument)
                IvTransactionEntry.AddMenuHandler(IvTransactionEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                IvTransferEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupInventoryDocumentNumber)
                IvTransferEntry.AddMenuHandler(IvTransferEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                IvStockCountEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupStockCount)
                IvStockCountEntry.AddMenuHandler(IvStockCountEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                IvStockCountScheduleMntCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupStockCountAlt)
                IvStockCountScheduleMnt.AddMenuHandler(IvStockCountScheduleMntCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                BmBillMaintenanceCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupBillItem)
                BmBillMaintenance.AddMenuHandler(BmBillMaintenanceCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                PmBatchEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupBatch)
                PmBatchEntry.AddMenuHandler(PmBatchEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                RmBatchEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupBatchTrimmed)
                RmBatchEntryHookedForm.AddMenuHandler(RmBatchEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                GlBusinessFormEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupBusinessForm)
                GlBusinessFormEntry.AddMenuHandler(GlBusinessFormEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                If ProjectAccountingInstalled Then
                    PaPopInvoiceEntryCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupPopReceiptAlt)
                    PopInvoiceEntry.AddMenuHandler(PaPopInvoiceEntryCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                    PaRmCashApplyCopyMenuHandler = New EventHandler(AddressOf InquiryHandlers.LookupCustomerDocument)
                    RmCashApply.AddMenuHandler(PaRmCashApplyCopyMenuHandler, StringTable.ReadString(12713), StringTable.ReadString(5582))
                End If
            End If

            ' Save to Excel: the caption is the switch's text in the settings list (key 38973).
            If Feature3Enabled And FlagBit3 Then
                SopEntrySaveToExcelMenuHandler = New EventHandler(AddressOf ActionHandlers.HandleSopInquiry)
                SopEntry.AddMenuHandler(SopEntrySaveToExcelMenuHandler, StringTable.ReadString(3806448))
                GlTransactionEntrySaveToExcelMenuHandler = New EventHandler(AddressOf ActionHandlers.HandleJournalEntry)
                GlTransactionEntry.AddMenuHandler(GlTransactionEntrySaveToExcelMenuHandler, StringTable.ReadString(3806448))
                PopPoEntrySaveToExcelMenuHandler = New EventHandler(AddressOf ActionHandlers.HandlePoNumber)
                PopPoEntryHookedForm.AddMenuHandler(PopPoEntrySaveToExcelMenuHandler, StringTable.ReadString(3806448))
                PopReceivingsEntrySaveToExcelMenuHandler = New EventHandler(AddressOf ActionHandlers.HandlePopReceipt)
                PopReceivingsEntryHookedForm.AddMenuHandler(PopReceivingsEntrySaveToExcelMenuHandler, StringTable.ReadString(3806448))
                IvTransactionEntrySaveToExcelMenuHandler = New EventHandler(AddressOf ActionHandlers.HandleIvDocument)
                IvTransactionEntry.AddMenuHandler(IvTransactionEntrySaveToExcelMenuHandler, StringTable.ReadString(3806448))
                IvTransferEntrySaveToExcelMenuHandler = New EventHandler(AddressOf ActionHandlers.HandleIvDocumentNumber)
                IvTransferEntry.AddMenuHandler(IvTransferEntrySaveToExcelMenuHandler, StringTable.ReadString(3806448))
            End If

            ' Next ID: the caption is the switch's text in the settings list, under the same
            ' accelerator as the extension items.
            If Feature4Enabled And FlagBit4 Then
                RmCustomerMaintenanceNextIdMenuHandler = New EventHandler(AddressOf MaintenanceLauncher.OpenCustomerMaintenance)
                RmCustomerMaintenanceHookedForm.AddMenuHandler(RmCustomerMaintenanceNextIdMenuHandler, StringTable.ReadString(39011), StringTable.ReadString(107747))
                UprEmployeeMntNextIdMenuHandler = New EventHandler(AddressOf MaintenanceLauncher.OpenEmployeeMaintenance)
                UprEmployeeMntHookedForm.AddMenuHandler(UprEmployeeMntNextIdMenuHandler, StringTable.ReadString(39011), StringTable.ReadString(107747))
                PmVendorMaintenanceNextIdMenuHandler = New EventHandler(AddressOf MaintenanceLauncher.OpenVendorMaintenance)
                PmVendorMaintenanceHookedForm.AddMenuHandler(PmVendorMaintenanceNextIdMenuHandler, StringTable.ReadString(39011), StringTable.ReadString(107747))
                SopProspectMaintenanceNextIdMenuHandler = New EventHandler(AddressOf MaintenanceLauncher.OpenProspectMaintenance)
                SopProspectMaintenance.AddMenuHandler(SopProspectMaintenanceNextIdMenuHandler, StringTable.ReadString(39011), StringTable.ReadString(107747))
                IvItemMaintenanceNextIdMenuHandler = New EventHandler(AddressOf MaintenanceLauncher.OpenItemMaintenance)
                IvItemMaintenance.AddMenuHandler(IvItemMaintenanceNextIdMenuHandler, StringTable.ReadString(39011), StringTable.ReadString(107747))
            End If

            ' Extension events of the vendor, address, account, segment and journal windows.
            If CanAddMenuHandlers And FlagBit0 Then
                PmVendorMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ExportVendor)
                PmVendorMaintenanceHookedForm.AddMenuHandler(PmVendorMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler InternetAddressesWindow.MasterId.Change, AddressOf FormEventHandlers.ExportAddress
                AddHandler InternetAddressesWindow.AddressCode.Change, AddressOf FormEventHandlers.ExportAddress
                AddHandler GlAccountMaintenanceWindow.AccountNumberCs.Change, AddressOf FormEventHandlers.ExportAccountNumber
                AddHandler GlSegmentMaintenanceWindow.SegmentId.Change, AddressOf FormEventHandlers.ExportSegment
                AddHandler GlSegmentMaintenanceWindow.SegmentNumber.Change, AddressOf FormEventHandlers.ExportSegment
                ' The line's extension follows the journal line the user enters, and its values are
                ' saved when the line is saved.
                AddHandler GlTransactionEntryWindow.TransactionScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ExportJournalTransaction
                AddHandler GlTransactionEntryWindow.TransactionScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExportJournalLineValue
            End If

            ' The lookups' Select buttons hand the chosen row back to the window that opened the
            ' lookup (an extension window or the Next ID form); like the fixed asset lookup they are
            ' hooked whatever the flags, since each acts only on its own pending request.
            AddHandler CustomerLookup.CustomerLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnCustomerNumber
            AddHandler IvItemNumberLookup.IvItemNumberLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnItemNumber
            AddHandler IvDocumentLookup.IvDocumentLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.CaptureIvDocumentNumber
            AddHandler VendorLookup.VendorLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnVendorId
            AddHandler PopDocumentLookup.PopDocumentLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnPoNumber
            AddHandler SopDocumentLookup.SopDocumentLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnSopNumber
            AddHandler SopProspectLookup.SopProspectLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnProspectId
            AddHandler VoucherLookup.VoucherLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.CaptureVoucherNumber
            AddHandler IvLocationLookup.IvLocationLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnLocationCode
            AddHandler CustomerClassLookup.ClassLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ApplyClassId
            AddHandler EmployeeClassLookup.EmployeeClassLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ApplyEmployeeClass
            AddHandler VendorClassLookup.VendorClassLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ApplyVendorClass
            AddHandler IvItemClassLookup.IvItemClassLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ApplyItemClass

            ' The host's message window, before it shows: known messages get the add-in's own
            ' explanation instead (the handler tests its own site setting).
            AddHandler SyErrorMessageWindow.OpenBeforeOriginal, AddressOf LookupHandlers.ValidateOnClose

        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try

    End Sub

End Class
End Namespace
