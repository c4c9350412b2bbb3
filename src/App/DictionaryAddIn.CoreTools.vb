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
                MenuHandler186 = New EventHandler(AddressOf ClickHandlers.PasteBomTransaction)
                BmTrxEntry.AddMenuHandler(MenuHandler186, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler185 = New EventHandler(AddressOf ClickHandlers.PasteBinTransfer)
                IvBinToBinTransferEntry.AddMenuHandler(MenuHandler185, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler184 = New EventHandler(AddressOf ClickHandlers.PasteCashReceipts)
                RmCashReceiptsHookedForm.AddMenuHandler(MenuHandler184, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler183 = New EventHandler(AddressOf ClickHandlers.PasteEmployeePayTypes)
                UprEmployeeMntPayType.AddMenuHandler(MenuHandler183, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler182 = New EventHandler(AddressOf ClickHandlers.PasteManualPayments)
                PmManualPayments.AddMenuHandler(MenuHandler182, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler181 = New EventHandler(AddressOf ClickHandlers.PasteBankTransaction)
                CmTransactionEntry.AddMenuHandler(MenuHandler181, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler180 = New EventHandler(AddressOf ClickHandlers.PasteItemCurrency)
                IvItemCurrMnt.AddMenuHandler(MenuHandler180, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler179 = New EventHandler(AddressOf ClickHandlers.PasteLocationSetup)
                IvLocationSetup.AddMenuHandler(MenuHandler179, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler178 = New EventHandler(AddressOf ClickHandlers.PastePurchaseOrderLines)
                PopPoEntryHookedForm.AddMenuHandler(MenuHandler178, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler177 = New EventHandler(AddressOf ClickHandlers.PasteCustomerItems)
                SopCustomerItemMnt.AddMenuHandler(MenuHandler177, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler176 = New EventHandler(AddressOf ClickHandlers.PastePriceSheet)
                SopPriceSheetMaintenance.AddMenuHandler(MenuHandler176, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler175 = New EventHandler(AddressOf ClickHandlers.RunBillImport)
                BmBillMaintenance.AddMenuHandler(MenuHandler175, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler174 = New EventHandler(AddressOf ClickHandlers.PasteReceivings)
                PopReceivingsEntryHookedForm.AddMenuHandler(MenuHandler174, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler173 = New EventHandler(AddressOf ClickHandlers.PasteStockCount)
                IvStockCountEntry.AddMenuHandler(MenuHandler173, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler172 = New EventHandler(AddressOf ClickHandlers.OnShowDocumentClicked)
                IvTransactionEntry.AddMenuHandler(MenuHandler172, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler171 = New EventHandler(AddressOf ClickHandlers.ShowSopLookup)
                SopEntry.AddMenuHandler(MenuHandler171, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler170 = New EventHandler(AddressOf ClickHandlers.ShowItemLookup)
                IvItemMaintenance.AddMenuHandler(MenuHandler170, StringTable.ReadString(107653), StringTable.ReadString(5582))
            End If

            ' These read the project accounting windows (PaUprEmployeeMntWindow, PaPopInvoiceEntryWindow, PaRmApplyDocumentWindow), which only
            ' InitializeProjectAccountingHandlers sets.
            If ProjectAccountingInstalled And DeferredFlag And FlagBit1 Then
                MenuHandler169 = New EventHandler(AddressOf ClickHandlers.PasteCashApply)
                RmCashApply.AddMenuHandler(MenuHandler169, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler168 = New EventHandler(AddressOf ClickHandlers.PasteEmployeeMaintenance)
                UprEmployeeMnt.AddMenuHandler(MenuHandler168, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler167 = New EventHandler(AddressOf ClickHandlers.PasteEmployeeBenefits)
                UprEmployeeMntBenefit.AddMenuHandler(MenuHandler167, StringTable.ReadString(107653), StringTable.ReadString(5582))
                MenuHandler166 = New EventHandler(AddressOf ClickHandlers.PastePurchaseInvoice)
                PopInvoiceEntry.AddMenuHandler(MenuHandler166, StringTable.ReadString(107653), StringTable.ReadString(5582))
            End If

            ' Copy: the window captured under ExportOptions with its keys. The caption is the copy
            ' switch's own text in the settings list; DeferredOptionEnabled is that switch.
            If DeferredOptionEnabled Then
                MenuHandler165 = New EventHandler(AddressOf InquiryHandlers.LookupJournalEntry)
                GlTransactionEntry.AddMenuHandler(MenuHandler165, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler164 = New EventHandler(AddressOf InquiryHandlers.LookupJournalEntryBatch)
                GlJournalEntryInquiry.AddMenuHandler(MenuHandler164, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler163 = New EventHandler(AddressOf InquiryHandlers.LookupSopDocument)
                SopEntry.AddMenuHandler(MenuHandler163, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler162 = New EventHandler(AddressOf InquiryHandlers.LookupPriceSheet)
                SopPriceSheetMaintenance.AddMenuHandler(MenuHandler162, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler161 = New EventHandler(AddressOf InquiryHandlers.LookupSopByType)
                SopInquiry.AddMenuHandler(MenuHandler161, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler160 = New EventHandler(AddressOf InquiryHandlers.LookupPurchaseOrder)
                PopPoEntryHookedForm.AddMenuHandler(MenuHandler160, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler159 = New EventHandler(AddressOf InquiryHandlers.LookupPopReceipt)
                PopReceivingsEntryHookedForm.AddMenuHandler(MenuHandler159, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler158 = New EventHandler(AddressOf InquiryHandlers.LookupInventoryDocument)
                IvTransactionEntry.AddMenuHandler(MenuHandler158, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler157 = New EventHandler(AddressOf InquiryHandlers.LookupInventoryDocumentNumber)
                IvTransferEntry.AddMenuHandler(MenuHandler157, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler156 = New EventHandler(AddressOf InquiryHandlers.LookupStockCount)
                IvStockCountEntry.AddMenuHandler(MenuHandler156, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler155 = New EventHandler(AddressOf InquiryHandlers.LookupStockCountAlt)
                IvStockCountScheduleMnt.AddMenuHandler(MenuHandler155, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler154 = New EventHandler(AddressOf InquiryHandlers.LookupBillItem)
                BmBillMaintenance.AddMenuHandler(MenuHandler154, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler153 = New EventHandler(AddressOf InquiryHandlers.LookupBatch)
                PmBatchEntry.AddMenuHandler(MenuHandler153, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler152 = New EventHandler(AddressOf InquiryHandlers.LookupBatchTrimmed)
                RmBatchEntryHookedForm.AddMenuHandler(MenuHandler152, StringTable.ReadString(12713), StringTable.ReadString(5582))
                MenuHandler151 = New EventHandler(AddressOf InquiryHandlers.LookupBusinessForm)
                GlBusinessFormEntry.AddMenuHandler(MenuHandler151, StringTable.ReadString(12713), StringTable.ReadString(5582))
                If ProjectAccountingInstalled Then
                    MenuHandler150 = New EventHandler(AddressOf InquiryHandlers.LookupPopReceiptAlt)
                    PopInvoiceEntry.AddMenuHandler(MenuHandler150, StringTable.ReadString(12713), StringTable.ReadString(5582))
                    MenuHandler149 = New EventHandler(AddressOf InquiryHandlers.LookupCustomerDocument)
                    RmCashApply.AddMenuHandler(MenuHandler149, StringTable.ReadString(12713), StringTable.ReadString(5582))
                End If
            End If

            ' Save to Excel: the caption is the switch's text in the settings list (key 38973).
            If Feature3Enabled And FlagBit3 Then
                MenuHandler148 = New EventHandler(AddressOf ActionHandlers.HandleSopInquiry)
                SopEntry.AddMenuHandler(MenuHandler148, StringTable.ReadString(3806448))
                MenuHandler147 = New EventHandler(AddressOf ActionHandlers.HandleJournalEntry)
                GlTransactionEntry.AddMenuHandler(MenuHandler147, StringTable.ReadString(3806448))
                MenuHandler146 = New EventHandler(AddressOf ActionHandlers.HandlePoNumber)
                PopPoEntryHookedForm.AddMenuHandler(MenuHandler146, StringTable.ReadString(3806448))
                MenuHandler145 = New EventHandler(AddressOf ActionHandlers.HandlePopReceipt)
                PopReceivingsEntryHookedForm.AddMenuHandler(MenuHandler145, StringTable.ReadString(3806448))
                MenuHandler144 = New EventHandler(AddressOf ActionHandlers.HandleIvDocument)
                IvTransactionEntry.AddMenuHandler(MenuHandler144, StringTable.ReadString(3806448))
                MenuHandler143 = New EventHandler(AddressOf ActionHandlers.HandleIvDocumentNumber)
                IvTransferEntry.AddMenuHandler(MenuHandler143, StringTable.ReadString(3806448))
            End If

            ' Next ID: the caption is the switch's text in the settings list, under the same
            ' accelerator as the extension items.
            If Feature4Enabled And FlagBit4 Then
                MenuHandler142 = New EventHandler(AddressOf MaintenanceLauncher.OpenCustomerMaintenance)
                RmCustomerMaintenanceHookedForm.AddMenuHandler(MenuHandler142, StringTable.ReadString(39011), StringTable.ReadString(107747))
                MenuHandler141 = New EventHandler(AddressOf MaintenanceLauncher.OpenEmployeeMaintenance)
                UprEmployeeMntHookedForm.AddMenuHandler(MenuHandler141, StringTable.ReadString(39011), StringTable.ReadString(107747))
                MenuHandler140 = New EventHandler(AddressOf MaintenanceLauncher.OpenVendorMaintenance)
                PmVendorMaintenanceHookedForm.AddMenuHandler(MenuHandler140, StringTable.ReadString(39011), StringTable.ReadString(107747))
                MenuHandler139 = New EventHandler(AddressOf MaintenanceLauncher.OpenProspectMaintenance)
                SopProspectMaintenance.AddMenuHandler(MenuHandler139, StringTable.ReadString(39011), StringTable.ReadString(107747))
                MenuHandler138 = New EventHandler(AddressOf MaintenanceLauncher.OpenItemMaintenance)
                IvItemMaintenance.AddMenuHandler(MenuHandler138, StringTable.ReadString(39011), StringTable.ReadString(107747))
            End If

            ' Extension events of the vendor, address, account, segment and journal windows.
            If CanAddMenuHandlers And FlagBit0 Then
                MenuHandler137 = New EventHandler(AddressOf FormEventHandlers.ExportVendor)
                PmVendorMaintenanceHookedForm.AddMenuHandler(MenuHandler137, StringTable.ReadString(107708), StringTable.ReadString(107747))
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
