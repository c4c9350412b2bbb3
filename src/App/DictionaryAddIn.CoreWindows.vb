Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary

Namespace App
Partial Friend Class DictionaryAddIn

    ''' <summary>
    ''' Registers the add-in on the core host windows, module by module (ApplyFeatureSettings calls
    ''' it once the licence check has passed). Each routine below takes its forms and windows from the
    ''' host, sets the window fields the FormEventHandlers handlers read, and then, under the same flag
    ''' pair as the other modules' lookup blocks, adds the extension window's menu entry (107708 and
    ''' 107747) and the window, field and scroll handlers that open, refresh, save, clear and close it.
    ''' Each host window with an extension window of its own gets one of the numbered close handlers
    ''' on its close, and the windows that A gives dialog handlers get numbered BeforeModalDialog and
    ''' AfterModalDialog handlers, one each, as InitializeHumanResourcesHandlers gives its two windows
    ''' theirs.
    ''' </summary>
    Public Shared Sub InitializeCoreWindowHandlers()
        HookFinancialWindows()
        HookSalesWindows()
        HookPurchasingWindows()
        HookInventoryWindows()
        HookPayrollWindows()
        HookSystemWindows()
        HookProjectAccountingWindows()
        HookModuleWindows()
    End Sub

    ''' <summary>
    ''' General ledger and cash management: account and segment maintenance, transaction and quick
    ''' journal entry, journal inquiry and history, checkbook transactions and bank transfers, and the
    ''' SmartList account lookup.
    ''' </summary>
    Public Shared Sub HookFinancialWindows()
        Try
            GlAccountMaintenanceHookedForm = GlAccountMaintenance
            AccountWindow = GlAccountMaintenanceWindow
            GlSegmentMaintenanceHookedForm = GlSegmentMaintenance
            SegmentWindow = GlSegmentMaintenanceWindow
            GlTransactionEntryHookedForm = GlTransactionEntry
            JournalEntryWindow = GlTransactionEntryWindow
            JournalInquiryWindow = GlTransactionEntryWindow
            GlBusinessFormEntryHookedForm = GlBusinessFormEntry
            AccountScrollWindow = GlBusinessFormEntryWindow
            JournalAccountWindow = GlBusinessFormEntryWindow
            CmTransactionEntryHookedForm = CmTransactionEntry
            CheckbookTransactionWindow = CmTransactionEntryWindow
            CheckbookTrxWindow = CmTransactionEntryWindow
            GlJournalEntryInquiryHookedForm = GlJournalEntryInquiry
            TransactionSequenceWindow = GlJournalEntryInquiryWindow
            GlZoomHistoryTransactionHookedForm = GlZoomHistoryTransaction
            TransactionLinesWindow = GlZoomHistoryTransactionsWindow
            JournalHistoryWindow = GlZoomHistoryTransactionsWindow
            CmTransferEntryHookedForm = CmTransferEntry
            TransferWindow = CmTransferEntryWindow
            AccountLookupHookedForm = AccountLookup

            If CanAddMenuHandlers And FlagBit0 Then
                'Account Maintenance
                GlAccountMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadAccountDistributions)
                GlAccountMaintenanceHookedForm.AddMenuHandler(GlAccountMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler GlAccountMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.CaptureParentFormOne
                AddHandler GlAccountMaintenanceWindow.BeforeModalDialog, AddressOf FormEventHandlers.ReleaseTopMostBeforeDialog
                AddHandler GlAccountMaintenanceWindow.AfterModalDialog, AddressOf FormEventHandlers.FlagCancelledAfterDialog
                AddHandler GlAccountMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnGlAccountMaintenanceClose

                'Segment Maintenance
                GlSegmentMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadSegmentDistributions)
                GlSegmentMaintenanceHookedForm.AddMenuHandler(GlSegmentMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler GlSegmentMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldSeven
                AddHandler GlSegmentMaintenanceWindow.BeforeModalDialog, AddressOf FormEventHandlers.ReleaseTopMostBeforeSecondDialog
                AddHandler GlSegmentMaintenanceWindow.AfterModalDialog, AddressOf FormEventHandlers.FlagSkippedAfterSecondDialog
                AddHandler GlSegmentMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnGlSegmentMaintenanceClose

                'Transaction Entry
                GlTransactionEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadJournalEntryLines)
                GlTransactionEntryHookedForm.AddMenuHandler(GlTransactionEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler GlTransactionEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldTwo
                AddHandler GlTransactionEntryWindow.TransactionScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowTransactionDetail
                AddHandler GlTransactionEntryWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.OnJournalEntryChanged
                AddHandler GlTransactionEntryWindow.TransactionScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.OnJournalLineChanged
                AddHandler GlTransactionEntryWindow.BeforeModalDialog, AddressOf FormEventHandlers.ReleaseTopMostBeforeThirdDialog
                AddHandler GlTransactionEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.FlagCancelledAfterThirdDialog
                AddHandler GlTransactionEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnGlTransactionEntryClose

                'Quick Journal Entry
                GlBusinessFormEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadAccountScrollLines)
                GlBusinessFormEntryHookedForm.AddMenuHandler(GlBusinessFormEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler GlBusinessFormEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldThree
                AddHandler GlBusinessFormEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnGlBusinessFormEntryClose

                'Checkbook Transaction Entry
                CmTransactionEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadCheckbookDistributions)
                CmTransactionEntryHookedForm.AddMenuHandler(CmTransactionEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler CmTransactionEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldSix
                AddHandler CmTransactionEntryWindow.CmTrxDistributions.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowCheckbookTransaction
                AddHandler CmTransactionEntryWindow.CmTrxDistributions.LineDeleteAfterOriginal, AddressOf FormEventHandlers.SelectCheckbookTransaction
                AddHandler CmTransactionEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnCmTransactionEntryClose

                'Journal Entry Inquiry
                GlJournalEntryInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadTransactionSequence)
                GlJournalEntryInquiryHookedForm.AddMenuHandler(GlJournalEntryInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler GlJournalEntryInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldFour
                AddHandler GlJournalEntryInquiryWindow.ClearButton.ClickAfterOriginal, AddressOf FormEventHandlers.CloseLookupWindow
                AddHandler GlJournalEntryInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnGlJournalEntryInquiryClose

                'Transaction History Zoom
                GlZoomHistoryTransactionExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadTransactionLines)
                GlZoomHistoryTransactionHookedForm.AddMenuHandler(GlZoomHistoryTransactionExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler GlZoomHistoryTransactionsWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldFive
                AddHandler GlZoomHistoryTransactionsWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnGlZoomHistoryTransactionsClose

                'Bank Transfer Entry
                CmTransferEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnTransferFormLoaded)
                CmTransferEntryHookedForm.AddMenuHandler(CmTransferEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler CmTransferEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnTransferWindowClosed

                'Account Lookup
                AddHandler AccountLookupHookedForm.OpenAfterOriginal, AddressOf FormEventHandlers.OnSimpleFormLoaded
                AddHandler AccountLookup.LocalAccountNumber.Change, AddressOf FormEventHandlers.TransferAccountLookup
                AddHandler AccountLookupWindow.AccountScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.TransferAccountScroll
                AddHandler AccountLookupWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnLookupWindowClosed
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' Sales and receivables: the customer cards, sales transaction entry with its lot and serial
    ''' windows, sales inquiry, and receivables transaction entry and inquiry. The sales document delete
    ''' procedures report deleted documents and lines.
    ''' </summary>
    Public Shared Sub HookSalesWindows()
        Try
            Dim customerMaintenance As RmCustomerMaintenanceForm = Dynamics.Forms.RmCustomerMaintenance
            Dim customerMaintenanceWindow As RmCustomerMaintenanceForm.RmCustomerMaintenanceWindow = customerMaintenance.RmCustomerMaintenance
            Dim receivablesEntry As RmSalesEntryForm = Dynamics.Forms.RmSalesEntry
            Dim receivablesEntryWindow As RmSalesEntryForm.RmSalesEntryWindow = receivablesEntry.RmSalesEntry
            Dim receivablesInquiry As RmSalesInquiryForm = Dynamics.Forms.RmSalesInquiry
            Dim receivablesInquiryWindow As RmSalesInquiryForm.RmSalesInquiryWindow = receivablesInquiry.RmSalesInquiry

            RmCustomerMaintenanceExtensionHookedForm = customerMaintenance
            CustomerWindow = customerMaintenanceWindow
            CustomerMaintenanceWindow = customerMaintenanceWindow
            RmCustomerInquiryHookedForm = RmCustomerInquiry
            CustomerInquiryWindow = RmCustomerInquiryWindow
            CustomerNumberWindow = RmCustomerInquiryWindow
            CustomerAccountWindow = RmCustomerInquiryWindow
            RmCustomerAddressHookedForm = RmCustomerAddress
            CustomerAddressWindow = RmCustomerAddressWindow
            CustomerAddressMaintenanceWindow = RmCustomerAddressWindow
            SopCustomerItemMntHookedForm = SopCustomerItemMnt
            CustomerItemWindow = SopCustomerItemMntWindow
            CustomerItemMaintenanceWindow = SopCustomerItemMntWindow
            SopProspectMaintenanceHookedForm = SopProspectMaintenance
            ProspectWindow = SopProspectMaintenanceWindow
            ProspectMaintenanceWindow = SopProspectMaintenanceWindow
            RmSalespersonHookedForm = RmSalesperson
            SalespersonWindow = RmSalespersonWindow
            SalespersonMaintenanceWindow = RmSalespersonWindow
            RmSalesTerritoryHookedForm = RmSalesTerritory
            SalesTerritoryWindow = RmSalesTerritoryWindow
            TerritoryWindow = RmSalesTerritoryWindow
            SalesTerritoryMaintenanceWindow = RmSalesTerritoryWindow
            SopEntryHookedForm = SopEntry
            SopCustomerWindow = EntryWindow
            SopLotEntryHookedForm = SopLotEntry
            SerialLotEntryWindow = SopLotEntryWindow
            SerialLotWindow = SopLotEntryWindow
            SopSerialEntryHookedForm = SopSerialEntry
            SopInquiryHookedForm = SopInquiry
            SopEntryWindow = SopInquiryWindow
            SalesInquiryWindow = SopInquiryWindow
            SopDocumentWindow = SopInquiryWindow
            RmSalesEntryHookedForm = receivablesEntry
            DocumentSearchWindow = receivablesEntryWindow
            ReceivableDocumentWindow = receivablesEntryWindow
            RmDocumentWindow = receivablesEntryWindow
            ReceivablesTrxWindow = receivablesEntryWindow
            ReceivablesEntryWindow = receivablesEntryWindow
            RmSalesInquiryHookedForm = receivablesInquiry
            ReceivableEntryWindow = receivablesInquiryWindow
            ReceivablesInquiryWindow = receivablesInquiryWindow

            If CanAddMenuHandlers And FlagBit0 Then
                'Customer Maintenance
                RmCustomerMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnCustomerInquiryFormLoaded)
                RmCustomerMaintenanceExtensionHookedForm.AddMenuHandler(RmCustomerMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler customerMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageCodeValidating
                AddHandler customerMaintenanceWindow.CustomerNumber.Change, AddressOf FormEventHandlers.ShowCustomer
                AddHandler customerMaintenanceWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessCustomer
                AddHandler customerMaintenanceWindow.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.SelectCustomer
                AddHandler customerMaintenanceWindow.BeforeModalDialog, AddressOf FormEventHandlers.NoOpBeforeDialog
                AddHandler customerMaintenanceWindow.AfterModalDialog, AddressOf FormEventHandlers.HandleAfterDialogWithReopen
                AddHandler customerMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnRmCustomerMaintenanceClose

                'Customer Inquiry
                RmCustomerInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnCustomerNumberFormLoaded)
                RmCustomerInquiryHookedForm.AddMenuHandler(RmCustomerInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler RmCustomerInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageNameValidating
                AddHandler RmCustomerInquiryWindow.ActivateAfterOriginal, AddressOf FormEventHandlers.ReleaseMainWindow
                AddHandler RmCustomerInquiryWindow.CustomerNumber.Change, AddressOf FormEventHandlers.ShowCustomerAccount
                AddHandler RmCustomerInquiryWindow.BeforeModalDialog, AddressOf FormEventHandlers.ReleaseTopMostBeforeFourthDialog
                AddHandler RmCustomerInquiryWindow.AfterModalDialog, AddressOf FormEventHandlers.FlagCancelledAfterFourthDialog
                AddHandler RmCustomerInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnRmCustomerInquiryClose

                'Customer Address Maintenance
                RmCustomerAddressExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnCustomerAddressLookup)
                RmCustomerAddressHookedForm.AddMenuHandler(RmCustomerAddressExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler RmCustomerAddressWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldEight
                AddHandler RmCustomerAddressWindow.CustomerNumber.Change, AddressOf FormEventHandlers.TransferCustomerAddress
                AddHandler RmCustomerAddressWindow.AddressCode.Change, AddressOf FormEventHandlers.TransferCustomerAddress
                AddHandler RmCustomerAddressWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowCustomerAddressInquiry
                AddHandler RmCustomerAddressWindow.BeforeModalDialog, AddressOf FormEventHandlers.BeforeDialogClearTopMostB
                AddHandler RmCustomerAddressWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordRmCustomerAddressPromptAnswer
                AddHandler RmCustomerAddressWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnRmCustomerAddressClose

                'Customer Item Maintenance
                SopCustomerItemMntExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnCustomerItemLookup)
                SopCustomerItemMntHookedForm.AddMenuHandler(SopCustomerItemMntExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SopCustomerItemMntWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateWindowFieldNine
                AddHandler SopCustomerItemMntWindow.CustomerNumber.Change, AddressOf FormEventHandlers.TransferCustomerItem
                AddHandler SopCustomerItemMntWindow.ItemNumber.Change, AddressOf FormEventHandlers.TransferCustomerItem
                AddHandler SopCustomerItemMntWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowCustomerItemInquiry
                AddHandler SopCustomerItemMntWindow.BeforeModalDialog, AddressOf FormEventHandlers.ReleaseTopMostBeforeFifthDialog
                AddHandler SopCustomerItemMntWindow.AfterModalDialog, AddressOf FormEventHandlers.FlagCancelledAfterFifthDialog
                AddHandler SopCustomerItemMntWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnSopCustomerItemMntClose

                'Prospect Maintenance
                SopProspectMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnProspectFormLoaded)
                SopProspectMaintenanceHookedForm.AddMenuHandler(SopProspectMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SopProspectMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnSopProspectMaintenanceOpenExtend
                AddHandler SopProspectMaintenanceWindow.ProspectId.Change, AddressOf FormEventHandlers.ShowProspect
                AddHandler SopProspectMaintenanceWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowProspectInquiry
                AddHandler SopProspectMaintenanceWindow.BeforeModalDialog, AddressOf FormEventHandlers.ReleaseTopMostBeforeSixthDialog
                AddHandler SopProspectMaintenanceWindow.AfterModalDialog, AddressOf FormEventHandlers.FlagCancelledAfterSixthDialog
                AddHandler SopProspectMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnSopProspectMaintenanceClose

                'Salesperson Maintenance
                RmSalespersonExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnSalespersonLookup)
                RmSalespersonHookedForm.AddMenuHandler(RmSalespersonExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler RmSalespersonWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnRmSalespersonOpenExtend
                AddHandler RmSalespersonWindow.SalespersonId.Change, AddressOf FormEventHandlers.TransferSalesperson
                AddHandler RmSalespersonWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowSalespersonInquiry
                AddHandler RmSalespersonWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordRmSalespersonPromptAnswer
                AddHandler RmSalespersonWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnRmSalespersonClose

                'Sales Territory Maintenance
                RmSalesTerritoryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnSalesTerritoryLookup)
                RmSalesTerritoryHookedForm.AddMenuHandler(RmSalesTerritoryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler RmSalesTerritoryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandlePopHeaderEntered
                AddHandler RmSalesTerritoryWindow.SalesTerritory.Change, AddressOf FormEventHandlers.TransferSalesTerritory
                AddHandler RmSalesTerritoryWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowSalesTerritoryInquiry
                AddHandler RmSalesTerritoryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordRmSalesTerritoryPromptAnswer
                AddHandler RmSalesTerritoryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnRmSalesTerritoryClose

                'Sales Transaction Entry
                SopEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.SaveSopHeaderDetails)
                SopEntryHookedForm.AddMenuHandler(SopEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler EntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnParentFormValidated
                AddHandler EntryWindow.ActivateAfterOriginal, AddressOf FormEventHandlers.OnSopActivated
                AddHandler EntryWindow.ActivateAfterOriginal, AddressOf FormEventHandlers.ReleaseSopFocus
                AddHandler EntryWindow.SaveButton.ClickBeforeOriginal, AddressOf FormEventHandlers.OnSopSave
                AddHandler EntryWindow.SopNumber.Change, AddressOf FormEventHandlers.OnSopRefreshRequested
                AddHandler EntryWindow.CustomerNumber.Change, AddressOf FormEventHandlers.OnSopReset
                AddHandler EntryWindow.CustomerNumber.Change, AddressOf FormEventHandlers.RunSopCustomerLookup
                AddHandler SopLineScroll.ItemNumber.Change, AddressOf FormEventHandlers.ReopenSopLookup
                AddHandler SopLineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowSopLineGrid
                AddHandler SopLineScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.OpenSopLine
                AddHandler SopLineScroll.LineLeaveAfterOriginal, AddressOf FormEventHandlers.OnSopConditionalSave
                AddHandler EntryWindow.BeforeModalDialog, AddressOf FormEventHandlers.BeforeDialogResetTopMostAndFlag
                AddHandler EntryWindow.AfterModalDialog, AddressOf FormEventHandlers.OnAfterSopDialogResponse
                AddHandler EntryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordSopEntryPromptAnswer
                AddHandler EntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseWindowAndResetPending

                'Sales Lot Entry
                SopLotEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.SaveLotNumberEntry)
                SopLotEntryHookedForm.AddMenuHandler(SopLotEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SopLotEntryWindow.SelectedScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowSerialLotGrid
                AddHandler SopLotEntryWindow.SelectedScroll.SerialLotNumber.Change, AddressOf FormEventHandlers.RunSerialLotLookup
                AddHandler SopLotEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnSopLotEntryClose

                'Sales Serial Entry
                SopSerialEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.SaveSerialNumberEntry)
                SopSerialEntryHookedForm.AddMenuHandler(SopSerialEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SopSerialEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnSopSerialEntryClose

                'Sales Transaction Inquiry
                SopInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadSopLineGrid)
                SopInquiryHookedForm.AddMenuHandler(SopInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SopInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnTertiaryFormValidated
                AddHandler SopInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnSopFormLoaded
                AddHandler SopInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnSopInquiryClose

                'Receivables Transaction Entry
                RmSalesEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnDocumentSearchFormLoaded)
                RmSalesEntryHookedForm.AddMenuHandler(RmSalesEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler receivablesEntryWindow.RmDocumentNumberWork.Change, AddressOf FormEventHandlers.ShowReceivableDocument
                AddHandler receivablesEntryWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenDocumentLookup
                AddHandler receivablesEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordRmSalesEntryPromptAnswer
                AddHandler receivablesEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnRmSalesEntryClose

                'Receivables Transaction Inquiry
                RmSalesInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnDocumentTypeFormLoaded)
                RmSalesInquiryHookedForm.AddMenuHandler(RmSalesInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler receivablesInquiryWindow.DocumentNumber.Change, AddressOf FormEventHandlers.ShowReceivableDocumentEntry
                AddHandler receivablesInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseTimerWindowHandler

                SopDeleteDocument = Dynamics.Procedures.SopDeleteDocument
                AddHandler SopDeleteDocument.InvokeBeforeOriginal, AddressOf FormEventHandlers.HandleSopDeleteDocument

                SopDeleteLine = Dynamics.Procedures.SopDeleteLine
                AddHandler SopDeleteLine.InvokeAfterOriginal, AddressOf FormEventHandlers.HandleSopDeleteLine
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' Purchasing and payables: the vendor cards, payables transaction entry with its distributions,
    ''' the payables zoom windows, the check batch, and the purchase order, requisition, receivings,
    ''' returns, invoice, lot, serial and distribution windows.
    ''' </summary>
    Public Shared Sub HookPurchasingWindows()
        Try
            Dim vendorMaintenance As PmVendorMaintenanceForm = Dynamics.Forms.PmVendorMaintenance
            Dim vendorMaintenanceWindow As PmVendorMaintenanceForm.PmVendorMaintenanceWindow = vendorMaintenance.PmVendorMaintenance
            Dim poEntry As PopPoEntryForm = Dynamics.Forms.PopPoEntry
            Dim poEntryWindow As PopPoEntryForm.PopPoEntryWindow = poEntry.PopPoEntry
            Dim poInquiry As PopInquiryPoEntryForm = Dynamics.Forms.PopInquiryPoEntry
            Dim poInquiryWindow As PopInquiryPoEntryForm.PopInquiryPoEntryWindow = poInquiry.PopInquiryPoEntry
            Dim receivingsEntry As PopReceivingsEntryForm = Dynamics.Forms.PopReceivingsEntry
            Dim receivingsEntryWindow As PopReceivingsEntryForm.PopReceivingsEntryWindow = receivingsEntry.PopReceivingsEntry
            Dim receivingsInquiry As PopInquiryReceivingsEntryForm = Dynamics.Forms.PopInquiryReceivingsEntry
            Dim receivingsInquiryWindow As PopInquiryReceivingsEntryForm.PopInquiryReceivingsEntryWindow = receivingsInquiry.PopInquiryReceivingsEntry
            Dim returnsEntry As PorReturnsEntryForm = Dynamics.Forms.PorReturnsEntry
            Dim returnsEntryWindow As PorReturnsEntryForm.PorReturnsEntryWindow = returnsEntry.PorReturnsEntry
            Dim popLotEntry As PopLotEntryForm = Dynamics.Forms.PopLotEntry
            Dim popLotEntryWindow As PopLotEntryForm.PopLotEntryWindow = popLotEntry.PopLotEntry
            Dim popSerialEntry As PopSerialEntryForm = Dynamics.Forms.PopSerialEntry
            Dim popSerialEntryWindow As PopSerialEntryForm.PopSerialEntryWindow = popSerialEntry.PopSerialEntry
            Dim popSerialLotInquiry As PopInquirySerialLotForm = Dynamics.Forms.PopInquirySerialLot
            Dim popSerialLotInquiryWindow As PopInquirySerialLotForm.PopInquirySerialLotWindow = popSerialLotInquiry.PopInquirySerialLot
            Dim popDistributionEntry As PopDistributionEntryForm = Dynamics.Forms.PopDistributionEntry
            Dim popDistributionEntryWindow As PopDistributionEntryForm.PopDistributionEntryWindow = popDistributionEntry.PopDistributionEntry
            Dim popInvoiceEntry As PopInvoiceEntryForm = Dynamics.Forms.PopInvoiceEntry
            Dim popInvoiceEntryWindow As PopInvoiceEntryForm.PopInvoiceEntryWindow = popInvoiceEntry.PopInvoiceEntry
            Dim popInvoiceInquiry As PopInquiryInvoiceEntryForm = Dynamics.Forms.PopInquiryInvoiceEntry
            Dim popInvoiceInquiryWindow As PopInquiryInvoiceEntryForm.PopInquiryInvoiceEntryWindow = popInvoiceInquiry.PopInquiryInvoiceEntry

            VendorWindow = vendorMaintenanceWindow
            VendorMaintenanceWindow = vendorMaintenanceWindow
            VendorInquiryWindow = vendorMaintenanceWindow
            PmVendorInquiryHookedForm = PmVendorInquiry
            PmVendorAddressHookedForm = PmVendorAddress
            VendorAddressWindow = PmVendorAddressWindow
            VendorAddressMaintenanceWindow = PmVendorAddressWindow
            PmTransactionEntryHookedForm = PmTransactionEntry
            PmTransactionEntryWindow = VoucherScreen
            DocumentTypeWindow = VoucherScreen
            PayablesTrxWindow = VoucherScreen
            VoucherWindow = VoucherScreen
            PayablesEntryWindow = VoucherScreen
            PmTransactionEntryDistributionHookedForm = PmTransactionEntryDistribution
            DistributionEntryWindow = DistributionScreen
            PmDistributionWindow = DistributionScreen
            DistributionAccountWindow = DistributionScreen
            PmDistributionEntryForm = PmTransactionEntryDistribution
            PmDistributionForm = PmTransactionEntryDistribution
            DistributionAccountDexForm = PmTransactionEntryDistribution
            PmDistributionZoomHookedForm = PmDistributionZoom
            VendorPaymApplHistQueue = PayablesScreen
            DistributionSequenceWindow = PayablesScreen
            PayablesDistributionWindow = PayablesScreen
            PayablesInquiryDistributionWindow = PayablesScreen
            DistributionSequenceDexForm = PmDistributionZoom
            PmEditCheckBatchHookedForm = PmEditCheckBatch
            PayablesPaymentsLookup = BatchScreen
            PmBatchWindow = BatchScreen
            CheckBatchWindow = BatchScreen
            PmTransactionEntryZoomHookedForm = PmTransactionEntryZoom
            VoucherDocumentWindow = PmTransactionEntryZoomWindow
            VoucherInquiryWindow = PmTransactionEntryZoomWindow
            PmManualPaymentsZoomHookedForm = PmManualPaymentsZoom
            PopTransHistVendNum = VendorVoucherScreen
            VendorVoucherWindow = VendorVoucherScreen
            PopPoEntryExtensionHookedForm = poEntry
            PoEntryForm = poEntry
            PoEntryWindow = poEntryWindow
            PoLineWindow = poEntryWindow
            PurchaseOrderWindow = poEntryWindow
            PurchasingWindow = poEntryWindow
            PurchaseOrderEntryWindow = poEntryWindow
            PurchaseOrderLineWindow = poEntryWindow
            PopInquiryPoEntryHookedForm = poInquiry
            PurchaseOrderInquiryWindow = poInquiryWindow
            PopRequisitionEntryHookedForm = PopRequisitionEntry
            PopRequisitionWindow = PopRequisitionEntryWindow
            RequisitionWindow = PopRequisitionEntryWindow
            RequisitionEntryWindow = PopRequisitionEntryWindow
            RequisitionLineWindow = PopRequisitionEntryWindow
            PopRequisitionInquiryZoomHookedForm = PopRequisitionInquiryZoom
            PopRequisitionLineWindow = PopRequisitionInquiryZoomWindow
            RequisitionInquiryWindow = PopRequisitionInquiryZoomWindow
            SecondaryRequisitionWindow = PopRequisitionInquiryZoomWindow
            PopReceivingsEntryExtensionHookedForm = receivingsEntry
            ReceiptWindow = receivingsEntryWindow
            ReceivingEntryWindow = receivingsEntryWindow
            ReceiptLineWindow = receivingsEntryWindow
            ReceiptEntryWindow = receivingsEntryWindow
            PopInquiryReceivingsEntryHookedForm = receivingsInquiry
            ReceiptInquiryWindow = receivingsInquiryWindow
            ReceiptDistForm = receivingsInquiryWindow
            PorReturnsEntryHookedForm = returnsEntry
            ReturnsForm = returnsEntryWindow
            ReturnWindow = returnsEntryWindow
            ReturnsEntryWindow = returnsEntryWindow
            ReturnLineWindow = returnsEntryWindow
            PopLotEntryHookedForm = popLotEntry
            ReceiptLotWindow = popLotEntryWindow
            SerialLotSelectionForm = popLotEntryWindow
            PopSerialLotWindow = popLotEntryWindow
            PopReceiptLineDetailWindow = popLotEntryWindow
            PopSerialEntryHookedForm = popSerialEntry
            ReceiptSerialWindow = popSerialEntryWindow
            SerialLotEntryForm = popSerialEntryWindow
            PopReceiptItemSerialWindow = popSerialEntryWindow
            PopInquirySerialLotHookedForm = popSerialLotInquiry
            ReceiptLotInquiryWindow = popSerialLotInquiryWindow
            PopLotReturn = popSerialLotInquiryWindow
            PopDistributionEntryHookedForm = popDistributionEntry
            ReceiptDistributionWindow = popDistributionEntryWindow
            PopInvoiceEntryHookedForm = popInvoiceEntry
            ReceiptMatchForm = popInvoiceEntryWindow
            PopInquiryInvoiceEntryHookedForm = popInvoiceInquiry
            MatchLineForm = popInvoiceInquiryWindow
            PopReceiptVendorLineWindow = popInvoiceInquiryWindow

            If CanAddMenuHandlers And FlagBit0 Then
                'Vendor Maintenance
                AddHandler vendorMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleDocumentEntered
                AddHandler vendorMaintenanceWindow.VendorId.Change, AddressOf FormEventHandlers.ShowVendor
                AddHandler vendorMaintenanceWindow.VendorId.Change, AddressOf FormEventHandlers.OpenVendorIfValid
                AddHandler vendorMaintenanceWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowVendorInquiry
                AddHandler vendorMaintenanceWindow.ClearButton.ClickAfterOriginal, AddressOf FormEventHandlers.CloseTransactionWindow
                AddHandler vendorMaintenanceWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnPmVendorMaintenanceBeforeModalDialog
                AddHandler vendorMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnVendorWindowClosed
                AddHandler vendorMaintenanceWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordPmVendorMaintenancePromptAnswer

                'Vendor Inquiry
                PmVendorInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnVendorFormLoaded)
                PmVendorInquiryHookedForm.AddMenuHandler(PmVendorInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PmVendorInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageStatusValidating
                AddHandler PmVendorInquiryWindow.ActivateAfterOriginal, AddressOf FormEventHandlers.ReleaseLookupWindow
                AddHandler PmVendorInquiryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnPmVendorInquiryBeforeModalDialog
                AddHandler PmVendorInquiryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordPmVendorInquiryPromptAnswer
                AddHandler PmVendorInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmVendorInquiryClose

                'Vendor Address Maintenance
                PmVendorAddressExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadVendorAddressGrid)
                PmVendorAddressHookedForm.AddMenuHandler(PmVendorAddressExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PmVendorAddressWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleVendorEntered
                AddHandler PmVendorAddressWindow.VendorId.Change, AddressOf FormEventHandlers.OpenVendorAddressLookup
                AddHandler PmVendorAddressWindow.AddressCode.Change, AddressOf FormEventHandlers.OpenVendorAddressLookup
                AddHandler PmVendorAddressWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowVendorAddressInquiry
                AddHandler PmVendorAddressWindow.ClearButton.ClickAfterOriginal, AddressOf FormEventHandlers.CloseAddressWindow
                AddHandler PmVendorAddressWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnPmVendorAddressBeforeModalDialog
                AddHandler PmVendorAddressWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordPmVendorAddressPromptAnswer
                AddHandler PmVendorAddressWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmVendorAddressClose

                'Payables Transaction Entry
                PmTransactionEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnDocumentTypeWindowOpen)
                PmTransactionEntryHookedForm.AddMenuHandler(PmTransactionEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler VoucherScreen.OpenAfterOriginal, AddressOf FormEventHandlers.HandleFieldSixOpened
                AddHandler VoucherScreen.VoucherNumberWork.Change, AddressOf FormEventHandlers.LaunchVoucherLookup
                AddHandler VoucherScreen.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessVoucherLookup
                AddHandler VoucherScreen.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.LaunchVoucherDistributionLookup
                AddHandler VoucherScreen.BeforeModalDialog, AddressOf FormEventHandlers.OnPmTransactionEntryBeforeModalDialog
                AddHandler VoucherScreen.AfterModalDialog, AddressOf FormEventHandlers.RecordPmTransactionEntryPromptAnswer
                AddHandler VoucherScreen.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmTransactionEntryClose

                'Payables Transaction Distribution Entry
                PmTransactionEntryDistributionExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnDistributionAccountOpen)
                PmTransactionEntryDistributionHookedForm.AddMenuHandler(PmTransactionEntryDistributionExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler DistributionScreen.OpenAfterOriginal, AddressOf FormEventHandlers.HandleFieldSevenOpened
                AddHandler DistributionScreen.DistributionScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.LaunchPmDistributionLookup
                AddHandler DistributionScreen.OkButton.ClickAfterOriginal, AddressOf FormEventHandlers.ResolveDistributionAccount
                AddHandler DistributionScreen.BeforeModalDialog, AddressOf FormEventHandlers.OnPmTransactionEntryDistributionBeforeModalDialog
                AddHandler DistributionScreen.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmTransactionEntryDistributionClose

                'Payables Distribution Zoom
                PmDistributionZoomExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnVoucherDistributionOpen)
                PmDistributionZoomHookedForm.AddMenuHandler(PmDistributionZoomExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PayablesScreen.DistributionScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.LaunchPayablesFileLookup
                AddHandler PayablesScreen.OkButton.ClickAfterOriginal, AddressOf FormEventHandlers.LookupDistributionSequence
                AddHandler PayablesScreen.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmDistributionZoomClose

                'Edit Payables Check Batch
                PmEditCheckBatchExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnBatchVendorOpen)
                PmEditCheckBatchHookedForm.AddMenuHandler(PmEditCheckBatchExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler BatchScreen.OpenAfterOriginal, AddressOf FormEventHandlers.HandleFieldTwelveOpened
                AddHandler BatchScreen.Debits.Change, AddressOf FormEventHandlers.LaunchBatchVendorLookup
                AddHandler BatchScreen.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmEditCheckBatchClose

                'Payables Transaction Inquiry Zoom
                PmTransactionEntryZoomExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnVoucherDocumentOpen)
                PmTransactionEntryZoomHookedForm.AddMenuHandler(PmTransactionEntryZoomExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PmTransactionEntryZoomWindow.VoucherNumber.Change, AddressOf FormEventHandlers.LaunchVoucherInquiry
                AddHandler PmTransactionEntryZoomWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmTransactionEntryZoomClose

                'Manual Payments Zoom
                PmManualPaymentsZoomExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnVendorVoucherOpen)
                PmManualPaymentsZoomHookedForm.AddMenuHandler(PmManualPaymentsZoomExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler VendorVoucherScreen.VoucherNumber.Change, AddressOf FormEventHandlers.LaunchVendorVoucherInquiry
                AddHandler VendorVoucherScreen.CloseAfterOriginal, AddressOf FormEventHandlers.OnPmManualPaymentsZoomClose

                'Purchase Order Entry
                PopPoEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadPoLineGrid)
                PopPoEntryExtensionHookedForm.AddMenuHandler(PopPoEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler poEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopPoEntryOpenExtend
                AddHandler poEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ValidatePoLine
                AddHandler poEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowPurchaseOrderLine
                AddHandler poEntryWindow.LineScroll.ItemNumber.Change, AddressOf FormEventHandlers.ShowPurchaseOrderLineEntry
                AddHandler poEntryWindow.LineScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExecutePoLine
                AddHandler poEntryWindow.LineScroll.LineLeaveAfterOriginal, AddressOf FormEventHandlers.ExecutePoLineWithResult
                AddHandler Dynamics.Forms.PopPoLine.Functions.DelForPo.InvokeBeforeOriginal, AddressOf FormEventHandlers.OnDeletePoLine
                AddHandler poEntryWindow.DeleteButton.ClickBeforeOriginal, AddressOf FormEventHandlers.ValidatePoNumber
                AddHandler poEntryWindow.LocalActionsButton.ClickAfterOriginal, AddressOf FormEventHandlers.OnLocalActionsClick
                AddHandler poEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.OnAfterPoDialogResponse
                AddHandler poEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.AfterDialogSetFlagAndRunPoAction
                AddHandler poEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.AfterDialogLookupOrdinalItem
                AddHandler poEntryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnPopPoEntryBeforeModalDialog
                AddHandler poEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopPoEntryClose

                'Purchase Order Inquiry
                PopInquiryPoEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnPoLineScrollOpen)
                PopInquiryPoEntryHookedForm.AddMenuHandler(PopInquiryPoEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler poInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopInquiryPoEntryOpenExtend
                AddHandler poInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopInquiryPoEntryClose

                'Purchase Requisition Entry
                PopRequisitionEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadPopRequisitionGrid)
                PopRequisitionEntryHookedForm.AddMenuHandler(PopRequisitionEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PopRequisitionEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleFieldFifteenOpened
                AddHandler PopRequisitionEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ValidateRequisitionLine
                AddHandler PopRequisitionEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowRequisitionLine
                AddHandler PopRequisitionEntryWindow.LineScroll.ItemNumber.Change, AddressOf FormEventHandlers.ShowRequisitionLineEntry
                AddHandler PopRequisitionEntryWindow.LineScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExecuteRequisitionLine
                AddHandler PopRequisitionEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopRequisitionEntryClose

                'Purchase Requisition Inquiry
                PopRequisitionInquiryZoomExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadPopRequisitionLineGrid)
                PopRequisitionInquiryZoomHookedForm.AddMenuHandler(PopRequisitionInquiryZoomExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PopRequisitionInquiryZoomWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopRequisitionInquiryZoomOpenExtend
                AddHandler PopRequisitionInquiryZoomWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ValidateSecondaryRequisitionLine
                AddHandler PopRequisitionInquiryZoomWindow.LineScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExecuteSecondaryRequisitionLine
                AddHandler PopRequisitionInquiryZoomWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopRequisitionInquiryZoomClose

                'Receivings Transaction Entry
                PopReceivingsEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnPopReceiptLineScrollOpen)
                PopReceivingsEntryExtensionHookedForm.AddMenuHandler(PopReceivingsEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler receivingsEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopReceivingsEntryOpenExtend
                AddHandler receivingsEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowReceiptLine
                AddHandler receivingsEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ValidateReceiptLine
                AddHandler receivingsEntryWindow.LineScroll.ItemNumber.Change, AddressOf FormEventHandlers.ShowReceiptLineEntry
                AddHandler receivingsEntryWindow.LineScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExecuteReceiptLineOnCheck
                AddHandler receivingsEntryWindow.LineScroll.LineLeaveAfterOriginal, AddressOf FormEventHandlers.ExecuteReceiptLineCheck
                AddHandler receivingsEntryWindow.LineScroll.LineDeleteAfterOriginal, AddressOf FormEventHandlers.LookupReceiptLine
                AddHandler receivingsEntryWindow.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.SelectReceipt
                AddHandler receivingsEntryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnPopReceivingsEntryBeforeModalDialog
                AddHandler receivingsEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordPopReceivingsEntryPromptAnswer
                AddHandler receivingsEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopReceivingsEntryClose

                'Receivings Transaction Inquiry
                PopInquiryReceivingsEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnPopReceiptDistScrollOpen)
                PopInquiryReceivingsEntryHookedForm.AddMenuHandler(PopInquiryReceivingsEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler receivingsInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopInquiryReceivingsEntryOpenExtend
                AddHandler receivingsInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopInquiryReceivingsEntryClose

                'Returns Transaction Entry
                PorReturnsEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnPopReturnsScrollOpen)
                PorReturnsEntryHookedForm.AddMenuHandler(PorReturnsEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler returnsEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPorReturnsEntryOpenExtend
                AddHandler returnsEntryWindow.ReturnsScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ValidateReturnLine
                AddHandler returnsEntryWindow.ReturnsScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowReturnLine
                AddHandler returnsEntryWindow.ReturnsScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExecuteReturnLine
                AddHandler returnsEntryWindow.ReturnsScroll.LineLeaveAfterOriginal, AddressOf FormEventHandlers.ExecuteReturnLineOnCheck
                AddHandler returnsEntryWindow.ReturnsScroll.LineDeleteAfterOriginal, AddressOf FormEventHandlers.LookupReturnLine
                AddHandler returnsEntryWindow.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.SelectReturnKey
                AddHandler returnsEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPorReturnsEntryClose

                'Purchasing Lot Entry
                PopLotEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnSerialLotSelectionOpen)
                PopLotEntryHookedForm.AddMenuHandler(PopLotEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler popLotEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopLotEntryOpenExtend
                AddHandler popLotEntryWindow.SelectedScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.LaunchPopReceiptLineLookup
                AddHandler popLotEntryWindow.SelectedScroll.SerialLotNumber.Change, AddressOf FormEventHandlers.OpenPopReceiptLineDetail
                AddHandler popLotEntryWindow.OkButton.ClickAfterOriginal, AddressOf FormEventHandlers.LookupPopReceiptLine
                AddHandler popLotEntryWindow.RemoveButton.ClickAfterOriginal, AddressOf FormEventHandlers.FindPopReceiptLine
                AddHandler popLotEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopLotEntryClose

                'Purchasing Serial Entry
                PopSerialEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnSerialLotEntryOpen)
                PopSerialEntryHookedForm.AddMenuHandler(PopSerialEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler popSerialEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopSerialEntryOpenExtend
                AddHandler popSerialEntryWindow.SelectedScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenPopReceiptItemSerial
                AddHandler popSerialEntryWindow.OkButton.ClickAfterOriginal, AddressOf FormEventHandlers.LookupPopReceiptLineByItem
                AddHandler popSerialEntryWindow.RemoveButton.ClickAfterOriginal, AddressOf FormEventHandlers.FindPopReceiptItemSerial
                AddHandler popSerialEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopSerialEntryClose

                'Purchasing Serial/Lot Inquiry
                PopInquirySerialLotExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnSerialLotScrollOpen)
                PopInquirySerialLotHookedForm.AddMenuHandler(PopInquirySerialLotExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler popSerialLotInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPopInquirySerialLotOpenExtend
                AddHandler popSerialLotInquiryWindow.SerialLotScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenSerialLotEntry
                AddHandler popSerialLotInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopInquirySerialLotClose

                'Purchasing Distribution Entry
                PopDistributionEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnDistributionScrollOpen)
                PopDistributionEntryHookedForm.AddMenuHandler(PopDistributionEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler popDistributionEntryWindow.DistScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowReceiptDistribution
                AddHandler popDistributionEntryWindow.DistScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExecuteReceiptDistribution
                AddHandler popDistributionEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopDistributionEntryClose

                'Purchasing Invoice Entry
                PopInvoiceEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnPopReceiptMatchScrollOpen)
                PopInvoiceEntryHookedForm.AddMenuHandler(PopInvoiceEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler popInvoiceEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopInvoiceEntryClose

                'Purchasing Invoice Inquiry
                PopInquiryInvoiceEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnPopReceiptMatchLineOpen)
                PopInquiryInvoiceEntryHookedForm.AddMenuHandler(PopInquiryInvoiceEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler popInvoiceInquiryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenPopReceiptVendorLine
                AddHandler popInvoiceInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnPopInquiryInvoiceEntryClose

                PmTransactionEntryDelete = Dynamics.Procedures.PmTransactionEntryDelete
                AddHandler PmTransactionEntryDelete.InvokeBeforeOriginal, AddressOf FormEventHandlers.OnTransactionEntryDelete
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' Inventory: the item, site, bin, vendor, price and resource planning cards, stock counts,
    ''' assemblies, and inventory transactions, transfers and bin to bin transfers with their lot and
    ''' serial windows. The inventory delete procedures report deleted documents and lines.
    ''' </summary>
    Public Shared Sub HookInventoryWindows()
        Try
            IvItemMaintenanceHookedForm = IvItemMaintenance
            ItemWindow = IvItemMaintenanceWindow
            ItemMaintenanceWindow = IvItemMaintenanceWindow
            ItemInquiryWindow = IvItemMaintenanceWindow
            IvItemInquiryHookedForm = IvItemInquiry
            IvLotNumberInquiryHookedForm = IvLotNumberInquiry
            LotInquiryWindow = IvLotNumberInquiryWindow
            ItemLotWindow = IvLotNumberInquiryWindow
            IvSerialNumberInquiryHookedForm = IvSerialNumberInquiry
            SerialInquiryWindow = IvSerialNumberInquiryWindow
            ItemSerialWindow = IvSerialNumberInquiryWindow
            IvItemQtysLocsHookedForm = IvItemQtysLocs
            ItemLocationWindow = IvItemQtysLocsWindow
            IvLocationSetupHookedForm = IvLocationSetup
            LocationWindow = IvLocationSetupWindow
            SiteWindow = IvLocationSetupWindow
            LocationMaintenanceWindow = IvLocationSetupWindow
            IvSiteBinMntHookedForm = IvSiteBinMnt
            LocationBinWindow = IvSiteBinMntWindow
            BinWindow = IvSiteBinMntWindow
            IvRpItemSiteMntHookedForm = IvRpItemSiteMnt
            ItemBuyerWindow = IvRpItemSiteMntWindow
            ItemSiteWindow = IvRpItemSiteMntWindow
            IvItemVendorsHookedForm = IvItemVendors
            VendorItemWindow = IvItemVendorsWindow
            ItemVendorWindow = IvItemVendorsWindow
            SopPriceSheetMaintenanceHookedForm = SopPriceSheetMaintenance
            PriceSheetWindow = SopPriceSheetMaintenanceWindow
            IvItemPriceListMntHookedForm = IvItemPriceListMnt
            PriceListWindow = IvItemPriceListMntWindow
            IvStockCountEntryHookedForm = IvStockCountEntry
            StockCountWindow = IvStockCountEntryWindow
            BmBillMaintenanceHookedForm = BmBillMaintenance
            BillOfMaterialsWindow = BmBillMaintenanceWindow
            ItemQuantityWindow = BmBillMaintenanceWindow
            BmTrxEntryHookedForm = BmTrxEntry
            TrxEntryWindow = BmTrxEntryWindow
            TransactionWindow = BmTrxEntryWindow
            ItemTransactionWindow = BmTrxEntryWindow
            BmTrxInquiryHookedForm = BmTrxInquiry
            TrxInquiryWindow = BmTrxInquiryWindow
            TransactionInquiryWindow = BmTrxInquiryWindow
            IvTransactionEntryHookedForm = IvTransactionEntry
            window_IvTransactionInquiry = InventoryVoucherScreen
            IvTransactionEntryWindow = InventoryVoucherScreen
            IvTransactionWindow = InventoryVoucherScreen
            InventoryTrxWindow = InventoryVoucherScreen
            IvReceiptWindow = InventoryVoucherScreen
            IvTransactionDexForm = IvTransactionEntry
            IvLocWithSerialsList_gcRow = LotSelectionScreen
            IvLotEntryWindow = LotSelectionScreen
            InventoryTrxLotWindow = LotSelectionScreen
            SerialLotsSelect_gcRow = SerialSelectionScreen
            IvSerialEntryWindow = SerialSelectionScreen
            InventoryTrxSerialWindow = SerialSelectionScreen
            IvTransactionInquiryHookedForm = IvTransactionInquiry
            window_SopIvTransactionInquiry = InventoryDocumentScreen
            IvTransactionInquiryWindow = InventoryDocumentScreen
            InventoryInquiryWindow = InventoryDocumentScreen
            IvTransactionInquirySerialsList_gcRow = LotInquiryScreen
            IvLotInquiryWindow = LotInquiryScreen
            InventoryLotInquiryWindow = LotInquiryScreen
            IvTransactionSerialsListInquirySerial_gcRow = SerialInquiryScreen
            IvSerialInquiryWindow = SerialInquiryScreen
            InventorySerialInquiryWindow = SerialInquiryScreen
            IvTransferEntryHookedForm = IvTransferEntry
            window_IvTransfer = TransferScreen
            IvTransferWindow = TransferScreen
            IvTransferEntryWindow = TransferScreen
            InventoryTransferWindow = TransferScreen
            IvTransferLocationSelect_gcRow = IvTransferLotNumbersWindow
            IvTransferSerialLotWindow = IvTransferLotNumbersWindow
            InventoryTransferLotWindow = IvTransferLotNumbersWindow
            IvTransferSerialsSelect_gcRow = IvTransferSerialNumbersWindow
            SerialNumbersSelectedWindow = IvTransferSerialNumbersWindow
            InventoryTransferSerialWindow = IvTransferSerialNumbersWindow
            IvBinToBinTransferEntryHookedForm = IvBinToBinTransferEntry
            window_BinTransfer = IvBinToBinTransferEntryWindow
            BinTransferWindow = IvBinToBinTransferEntryWindow
            BinTransferLotSelect_gcRow = IvBinToBinLotEntryWindow
            BinTransferLotWindow = IvBinToBinLotEntryWindow
            LotSelectionWindow = IvBinToBinLotEntryWindow
            BinTransferLotSelectFill_gcRow = IvBinToBinSerialEntryWindow
            FillSelectionWindow = IvBinToBinSerialEntryWindow
            LocalFillWindow = IvBinToBinSerialEntryWindow
            IvBinToBinTransferInquiryHookedForm = IvBinToBinTransferInquiry
            BinTransferPostedWindow = IvBinToBinTransferInquiryWindow
            LotEntryWindow = IvBinToBinLotInquiryWindow
            LotSelectionScrollWindow = IvBinToBinLotInquiryWindow
            SerialNumberWindow = IvBinToBinSerialInquiryWindow
            FillSelectionAltWindow = IvBinToBinSerialInquiryWindow

            If CanAddMenuHandlers And FlagBit0 Then
                'Item Maintenance
                IvItemMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnItemNumberLookup)
                IvItemMaintenanceHookedForm.AddMenuHandler(IvItemMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvItemMaintenanceHookedForm.OpenAfterOriginal, AddressOf FormEventHandlers.SetItemForm
                AddHandler IvItemMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvItemMaintenanceOpenExtend
                AddHandler IvItemMaintenanceWindow.ItemNumber.Change, AddressOf FormEventHandlers.TransferItem
                AddHandler IvItemMaintenanceWindow.ItemNumber.ValidateAfterOriginal, AddressOf FormEventHandlers.ShowItem
                AddHandler IvItemMaintenanceWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowItemInquiry
                AddHandler IvItemMaintenanceWindow.ClearButton.ClickAfterOriginal, AddressOf FormEventHandlers.CloseItemWindow
                AddHandler IvItemMaintenanceWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvItemMaintenanceBeforeModalDialog
                AddHandler IvItemMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvItemMaintenanceClose
                AddHandler IvItemMaintenanceWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvItemMaintenancePromptAnswer

                'Item Inquiry
                IvItemInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnItemFormLoaded)
                IvItemInquiryHookedForm.AddMenuHandler(IvItemInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvItemInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageTitleValidating
                AddHandler IvItemInquiryWindow.ActivateAfterOriginal, AddressOf FormEventHandlers.ReleaseInquiryWindow
                AddHandler IvItemInquiryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvItemInquiryBeforeModalDialog
                AddHandler IvItemInquiryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvItemInquiryPromptAnswer
                AddHandler IvItemInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvItemInquiryClose

                'Lot Number Inquiry
                IvLotNumberInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnLotInquiryFormLoaded)
                IvLotNumberInquiryHookedForm.AddMenuHandler(IvLotNumberInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvLotNumberInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageDateValidating
                AddHandler IvLotNumberInquiryWindow.IvLotNumberInquiryScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowItemLot
                AddHandler IvLotNumberInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvLotNumberInquiryClose

                'Serial Number Inquiry
                IvSerialNumberInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnSerialInquiryFormLoaded)
                IvSerialNumberInquiryHookedForm.AddMenuHandler(IvSerialNumberInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvSerialNumberInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageOwnerValidating
                AddHandler IvSerialNumberInquiryWindow.IvSerialNumberInquiryScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowItemSerial
                AddHandler IvSerialNumberInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvSerialNumberInquiryClose

                'Item Quantities Maintenance
                IvItemQtysLocsExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ShowItemLocationReport)
                IvItemQtysLocsHookedForm.AddMenuHandler(IvItemQtysLocsExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvItemQtysLocsWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleFieldTwoOpened
                AddHandler IvItemQtysLocsWindow.ItemNumber.Change, AddressOf FormEventHandlers.RunItemLocationLookup
                AddHandler IvItemQtysLocsWindow.LocationCode.Change, AddressOf FormEventHandlers.RunItemLocationLookup
                AddHandler IvItemQtysLocsWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowItemLocationInquiry
                AddHandler IvItemQtysLocsWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvItemQtysLocsClose

                'Site Maintenance
                IvLocationSetupExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnLocationCodeLookup)
                IvLocationSetupHookedForm.AddMenuHandler(IvLocationSetupExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvLocationSetupWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvLocationSetupOpenExtend
                AddHandler IvLocationSetupWindow.LocationCode.Change, AddressOf FormEventHandlers.RunLocationLookup
                AddHandler IvLocationSetupWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowLocationInquiry
                AddHandler IvLocationSetupWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvLocationSetupPromptAnswer
                AddHandler IvLocationSetupWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvLocationSetupClose

                'Site Bin Maintenance
                IvSiteBinMntExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnLocationBinLookup)
                IvSiteBinMntHookedForm.AddMenuHandler(IvSiteBinMntExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvSiteBinMntWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvSiteBinMntOpenExtend
                AddHandler IvSiteBinMntWindow.LocationCode.Change, AddressOf FormEventHandlers.RunLocationReview
                AddHandler IvSiteBinMntWindow.LineScroll.Bin.Change, AddressOf FormEventHandlers.RunBinLookup
                AddHandler IvSiteBinMntWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.TransferLocationBin
                AddHandler IvSiteBinMntWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessLocationBin
                AddHandler IvSiteBinMntWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvSiteBinMntBeforeModalDialog
                AddHandler IvSiteBinMntWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvSiteBinMntPromptAnswer
                AddHandler IvSiteBinMntWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvSiteBinMntClose

                'Item Resource Planning Maintenance
                IvRpItemSiteMntExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ShowItemBuyerReport)
                IvRpItemSiteMntHookedForm.AddMenuHandler(IvRpItemSiteMntExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvRpItemSiteMntWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleSopDetailEntered
                AddHandler IvRpItemSiteMntWindow.ItemNumber.Change, AddressOf FormEventHandlers.OpenItemBuyerLookup
                AddHandler IvRpItemSiteMntWindow.LocationCode.Change, AddressOf FormEventHandlers.OpenItemBuyerLookup
                AddHandler IvRpItemSiteMntWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvRpItemSiteMntPromptAnswer
                AddHandler IvRpItemSiteMntWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvRpItemSiteMntClose

                'Item Vendors Maintenance
                IvItemVendorsExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ShowVendorItemReport)
                IvItemVendorsHookedForm.AddMenuHandler(IvItemVendorsExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvItemVendorsWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleFieldThreeOpened
                AddHandler IvItemVendorsWindow.ItemNumber.Change, AddressOf FormEventHandlers.RunVendorItemLookup
                AddHandler IvItemVendorsWindow.VendorId.Change, AddressOf FormEventHandlers.RunVendorItemLookup
                AddHandler IvItemVendorsWindow.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.GetVendorItemKey
                AddHandler IvItemVendorsWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvItemVendorsClose

                'Price Sheet Maintenance
                SopPriceSheetMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ShowPriceSheetReport)
                SopPriceSheetMaintenanceHookedForm.AddMenuHandler(SopPriceSheetMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SopPriceSheetMaintenanceWindow.PriceSheetId.Change, AddressOf FormEventHandlers.RunPriceSheetLookup
                AddHandler SopPriceSheetMaintenanceWindow.PriceSheetScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.RunPriceSheetLookup
                AddHandler SopPriceSheetMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnSopPriceSheetMaintenanceClose

                'Item Price List Maintenance
                IvItemPriceListMntExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ShowPriceListReport)
                IvItemPriceListMntHookedForm.AddMenuHandler(IvItemPriceListMntExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvItemPriceListMntWindow.PriceListScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.RunPriceListLookup
                AddHandler IvItemPriceListMntWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvItemPriceListMntClose

                'Stock Count Entry
                IvStockCountEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnStockCountLookup)
                IvStockCountEntryHookedForm.AddMenuHandler(IvStockCountEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvStockCountEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleFieldOneOpened
                AddHandler StockCountLineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.TransferStockCountLine
                AddHandler IvStockCountEntryWindow.StockCountId.Change, AddressOf FormEventHandlers.RefreshStockCountHeader
                AddHandler StockCountLineScroll.ItemNumber.Change, AddressOf FormEventHandlers.RefreshStockCountLines
                AddHandler StockCountLineScroll.LineDeleteAfterOriginal, AddressOf FormEventHandlers.LookupStockCountLine
                AddHandler IvStockCountEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnIvStockCountEntryClose

                'Bill of Materials Maintenance
                BmBillMaintenanceExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnComponentItemLookup)
                BmBillMaintenanceHookedForm.AddMenuHandler(BmBillMaintenanceExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler BmBillMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnBmBillMaintenanceOpenExtend
                AddHandler BmBillMaintenanceWindow.ItemNumber.Change, AddressOf FormEventHandlers.TransferBillComponent
                AddHandler BmBillMaintenanceWindow.BmBillMaintenanceCompEntry.ComponentItemNumber.Change, AddressOf FormEventHandlers.TransferBillComponent
                AddHandler BmBillMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnBmBillMaintenanceClose

                'Assembly Entry
                BmTrxEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnTrxLineLookup)
                BmTrxEntryHookedForm.AddMenuHandler(BmTrxEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler BmTrxEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleSopHeaderEntered
                AddHandler BmTrxEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenTrxItemLookup
                AddHandler BmTrxEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnBmTrxEntryClose

                'Assembly Inquiry
                BmTrxInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnTrxInquiryLookup)
                BmTrxInquiryHookedForm.AddMenuHandler(BmTrxInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler BmTrxInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleSopLineEntered
                AddHandler BmTrxInquiryWindow.BmTrxInquiryScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenTrxInquiry
                AddHandler BmTrxInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnBmTrxInquiryClose

                'Inventory Transaction Entry
                IvTransactionEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.InventoryTransactionFormLoaded)
                IvTransactionEntryHookedForm.AddMenuHandler(IvTransactionEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler InventoryVoucherScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransactionEntryOpenExtend
                AddHandler InventoryVoucherScreen.IvTransactionScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.LaunchIvDocumentInquiry
                AddHandler InventoryVoucherScreen.IvTransactionScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.LookupIvTransaction
                AddHandler InventoryVoucherScreen.IvDocumentNumber.Change, AddressOf FormEventHandlers.SaveIvTransactionIfChanged
                AddHandler InventoryVoucherScreen.CloseBeforeOriginal, AddressOf FormEventHandlers.ProcessIvTransactionWhenChecked
                AddHandler InventoryVoucherScreen.IvTransactionScroll.LineDeleteAfterOriginal, AddressOf FormEventHandlers.OpenInventoryDocumentInquiry
                AddHandler InventoryVoucherScreen.IvTransactionScroll.LineDeleteAfterOriginal, AddressOf FormEventHandlers.FindIvTransaction
                AddHandler InventoryVoucherScreen.BeforeModalDialog, AddressOf FormEventHandlers.OnIvTransactionEntryBeforeModalDialog
                AddHandler InventoryVoucherScreen.AfterModalDialog, AddressOf FormEventHandlers.RecordIvTransactionEntryPromptAnswer
                AddHandler InventoryVoucherScreen.CloseAfterOriginal, AddressOf FormEventHandlers.CloseFirstForm

                'Inventory Transaction Lots
                AddHandler LotSelectionScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransactionLotNumbersOpenExtend
                AddHandler LotSelectionScreen.IvTransactionLotSelected.Change, AddressOf FormEventHandlers.LaunchIvLotSelection

                'Inventory Transaction Serials
                AddHandler SerialSelectionScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransactionSerialNumbersOpenExtend
                AddHandler SerialSelectionScreen.LocalSerialNumbersSelected.Change, AddressOf FormEventHandlers.LaunchIvSerialSelection

                'Inventory Transaction Inquiry
                IvTransactionInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.TransactionInquiryFormLoaded)
                IvTransactionInquiryHookedForm.AddMenuHandler(IvTransactionInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler InventoryDocumentScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransactionInquiryOpenExtend
                AddHandler InventoryDocumentScreen.IvTransactionScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.LaunchInventoryDocumentLines
                AddHandler InventoryDocumentScreen.CloseAfterOriginal, AddressOf FormEventHandlers.CloseSecondForm

                'Inventory Transaction Inquiry Lots
                AddHandler LotInquiryScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransactionInquiryLotsOpenExtend
                AddHandler LotInquiryScreen.IvTransactionInquiryLotsScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.LaunchInventoryLotInquiry

                'Inventory Transaction Inquiry Serials
                AddHandler SerialInquiryScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransactionInquirySerialsOpenExtend
                AddHandler SerialInquiryScreen.IvTransactionInquirySerialsScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.LaunchInventorySerialInquiry

                'Inventory Transfer Entry
                IvTransferEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.TransferFormLoaded)
                IvTransferEntryHookedForm.AddMenuHandler(IvTransferEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler TransferScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransferEntryOpenExtend
                AddHandler TransferScreen.IvTransferScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenTransferDocumentQuery
                AddHandler TransferScreen.IvTransferScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.OpenTransferScroll
                AddHandler TransferScreen.IvTransferScroll.ItemNumber.Change, AddressOf FormEventHandlers.LaunchTransferLines
                AddHandler TransferScreen.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessTransferScroll
                AddHandler TransferScreen.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenTransferDetailInquiry
                AddHandler TransferScreen.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenTransferHistory
                AddHandler TransferScreen.BeforeModalDialog, AddressOf FormEventHandlers.OnIvTransferEntryBeforeModalDialog
                AddHandler TransferScreen.AfterModalDialog, AddressOf FormEventHandlers.RecordIvTransferEntryPromptAnswer
                AddHandler TransferScreen.CloseAfterOriginal, AddressOf FormEventHandlers.CloseSettingsForm

                'Inventory Transfer Lots
                AddHandler IvTransferLotNumbersWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransferLotNumbersOpenExtend
                AddHandler IvTransferLotNumbersWindow.IvTransferSelected.Change, AddressOf FormEventHandlers.TransferSerialLotDetail

                'Inventory Transfer Serials
                AddHandler IvTransferSerialNumbersWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvTransferSerialNumbersOpenExtend
                AddHandler IvTransferSerialNumbersWindow.LocalSerialNumbersSelected.Change, AddressOf FormEventHandlers.TransferSerialNumbersSelected

                'Bin to Bin Transfer Entry
                IvBinToBinTransferEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.BinTransferFormLoaded)
                IvBinToBinTransferEntryHookedForm.AddMenuHandler(IvBinToBinTransferEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvBinToBinTransferEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvBinToBinTransferEntryOpenExtend
                AddHandler IvBinToBinTransferEntryWindow.BinTransferDocumentNumber.Change, AddressOf FormEventHandlers.TransferBinDocument
                AddHandler IvBinToBinTransferEntryWindow.ItemNumber.Change, AddressOf FormEventHandlers.TransferBinDetail
                AddHandler IvBinToBinTransferEntryWindow.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.SubmitBinTransferPair
                AddHandler IvBinToBinTransferEntryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvBinToBinTransferEntryBeforeModalDialog
                AddHandler IvBinToBinTransferEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvBinToBinTransferEntryPromptAnswer
                AddHandler IvBinToBinTransferEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseSearchForm

                'Bin to Bin Transfer Lots
                AddHandler IvBinToBinLotEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvBinToBinLotEntryOpenExtend
                AddHandler IvBinToBinLotEntryWindow.SelLotScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.TransferLotSelection
                AddHandler IvBinToBinLotEntryWindow.RemoveButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenSelectedLotInquiry
                AddHandler IvBinToBinLotEntryWindow.RemoveAllButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenBinTransferItem
                AddHandler IvBinToBinLotEntryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvBinToBinLotEntryBeforeModalDialog
                AddHandler IvBinToBinLotEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvBinToBinLotEntryPromptAnswer

                'Bin to Bin Transfer Serials
                AddHandler IvBinToBinSerialEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvBinToBinSerialEntryOpenExtend
                AddHandler IvBinToBinSerialEntryWindow.LocalFillSelScroll.Change, AddressOf FormEventHandlers.TransferFillSelection
                AddHandler IvBinToBinSerialEntryWindow.RemoveButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenLocalFillSelection
                AddHandler IvBinToBinSerialEntryWindow.RemoveAllButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenLocalFillItem
                AddHandler IvBinToBinSerialEntryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvBinToBinSerialEntryBeforeModalDialog
                AddHandler IvBinToBinSerialEntryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvBinToBinSerialEntryPromptAnswer

                'Bin to Bin Transfer Inquiry
                IvBinToBinTransferInquiryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnBinTransferLotLookup)
                IvBinToBinTransferInquiryHookedForm.AddMenuHandler(IvBinToBinTransferInquiryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler IvBinToBinTransferInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvBinToBinTransferInquiryOpenExtend
                AddHandler IvBinToBinTransferInquiryWindow.BinTransferDocumentNumber.Change, AddressOf FormEventHandlers.TransferBinDetailPosted
                AddHandler IvBinToBinTransferInquiryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvBinToBinTransferInquiryBeforeModalDialog
                AddHandler IvBinToBinTransferInquiryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvBinToBinTransferInquiryPromptAnswer
                AddHandler IvBinToBinTransferInquiryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseReportForm

                'Bin to Bin Transfer Inquiry Lots
                AddHandler IvBinToBinLotInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvBinToBinLotInquiryOpenExtend
                AddHandler IvBinToBinLotInquiryWindow.SelLotScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.TransferLotSelectionScroll
                AddHandler IvBinToBinLotInquiryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvBinToBinLotInquiryBeforeModalDialog
                AddHandler IvBinToBinLotInquiryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvBinToBinLotInquiryPromptAnswer

                'Bin to Bin Transfer Inquiry Serials
                AddHandler IvBinToBinSerialInquiryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnIvBinToBinSerialInquiryOpenExtend
                AddHandler IvBinToBinSerialInquiryWindow.LocalFillSelScroll.Change, AddressOf FormEventHandlers.TransferFillSelectionAlt
                AddHandler IvBinToBinSerialInquiryWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnIvBinToBinSerialInquiryBeforeModalDialog
                AddHandler IvBinToBinSerialInquiryWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordIvBinToBinSerialInquiryPromptAnswer

                IvDeleteDocument = Dynamics.Procedures.IvDeleteDocument
                AddHandler IvDeleteDocument.InvokeBeforeOriginal, AddressOf FormEventHandlers.HandleIvDeleteDocument

                IvDeleteLineItem = Dynamics.Procedures.IvDeleteLineItem
                AddHandler IvDeleteLineItem.InvokeAfterOriginal, AddressOf FormEventHandlers.HandleIvDeleteLineItem
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' Payroll: employee inquiry and the employee deduction and benefit windows.
    ''' </summary>
    Public Shared Sub HookPayrollWindows()
        Try
            UprInquiryEmployeeHookedForm = UprInquiryEmployee
            EmployeeWindow = UprInquiryEmployeeWindow
            EmployeeMaintenanceWindow = UprInquiryEmployeeWindow
            UprEmployeeMntDeductionHookedForm = UprEmployeeMntDeduction
            DeductionWindow = UprEmployeeMntDeductionWindow
            EmployeeDeductionWindow = UprEmployeeMntDeductionWindow
            UprEmployeeMntBenefitHookedForm = UprEmployeeMntBenefit
            BenefitWindow = UprEmployeeMntBenefitWindow
            EmployeeBenefitWindow = UprEmployeeMntBenefitWindow

            If CanAddMenuHandlers And FlagBit0 Then
                'Employee Inquiry
                UprInquiryEmployeeExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnEmployeeFormLoaded)
                UprInquiryEmployeeHookedForm.AddMenuHandler(UprInquiryEmployeeExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler UprInquiryEmployeeWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageNotesValidating
                AddHandler UprInquiryEmployeeWindow.ActivateAfterOriginal, AddressOf FormEventHandlers.ReleaseDetailWindow
                AddHandler UprInquiryEmployeeWindow.EmployeeId.Change, AddressOf FormEventHandlers.ShowEmployee
                AddHandler UprInquiryEmployeeWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnUprInquiryEmployeeBeforeModalDialog
                AddHandler UprInquiryEmployeeWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordUprInquiryEmployeePromptAnswer
                AddHandler UprInquiryEmployeeWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseDialogForm

                'Employee Deduction Maintenance
                UprEmployeeMntDeductionExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnDeductionLookup)
                UprEmployeeMntDeductionHookedForm.AddMenuHandler(UprEmployeeMntDeductionExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler UprEmployeeMntDeductionWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageTagValidating
                AddHandler UprEmployeeMntDeductionWindow.EmployeeId.Change, AddressOf FormEventHandlers.TransferEmployeeDeduction
                AddHandler UprEmployeeMntDeductionWindow.Deduction.Change, AddressOf FormEventHandlers.TransferEmployeeDeduction
                AddHandler UprEmployeeMntDeductionWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessEmployeeDeduction
                AddHandler UprEmployeeMntDeductionWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseLogForm

                'Employee Benefit Maintenance
                UprEmployeeMntBenefitExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnBenefitLookup)
                UprEmployeeMntBenefitHookedForm.AddMenuHandler(UprEmployeeMntBenefitExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler UprEmployeeMntBenefitWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageCategoryValidating
                AddHandler UprEmployeeMntBenefitWindow.EmployeeId.Change, AddressOf FormEventHandlers.TransferEmployeeBenefit
                AddHandler UprEmployeeMntBenefitWindow.Benefit.Change, AddressOf FormEventHandlers.TransferEmployeeBenefit
                AddHandler UprEmployeeMntBenefitWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessEmployeeBenefit
                AddHandler UprEmployeeMntBenefitWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseToolForm
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' Company and system: company setup, internet addresses, payment terms and users. The deleted-
    ''' record procedure reports the card records the host deletes.
    ''' </summary>
    Public Shared Sub HookSystemWindows()
        Try
            SyCompanyOptionsHookedForm = SyCompanyOptions
            CompanyWindow = SyCompanyOptionsWindow
            CoINetAddrsEntryHookedForm = CoINetAddrsEntry
            AddressWindow = InternetAddressesWindow
            AddressMasterWindow = InternetAddressesWindow
            InternetAddressWindow = InternetAddressesWindow
            SyPaymentTermsHookedForm = SyPaymentTerms
            PaymentTermsWindow = SyPaymentTermsWindow
            EnterUserNamesHookedForm = EnterUserNames
            UserWindow = EnterUserNamesWindow

            If CanAddMenuHandlers And FlagBit0 Then
                'Company Setup
                SyCompanyOptionsExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ShowCompanyReport)
                SyCompanyOptionsHookedForm.AddMenuHandler(SyCompanyOptionsExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SyCompanyOptionsWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OpenCurrentWindow
                AddHandler SyCompanyOptionsWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ShowDefaultInquiry
                AddHandler SyCompanyOptionsWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenCheckedLookup
                AddHandler SyCompanyOptionsWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnCurrentWindowClosed
                AddHandler SyCompanyOptionsWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordSyCompanyOptionsPromptAnswer

                'Internet Addresses
                CoINetAddrsEntryExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.ShowAddressReport)
                CoINetAddrsEntryHookedForm.AddMenuHandler(CoINetAddrsEntryExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler InternetAddressesWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.OpenMasterLookup
                AddHandler InternetAddressesWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseEditorForm

                'Payment Terms Setup
                SyPaymentTermsExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnPaymentTermsLookup)
                SyPaymentTermsHookedForm.AddMenuHandler(SyPaymentTermsExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler SyPaymentTermsWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageAuthorValidating
                AddHandler SyPaymentTermsWindow.PaymentTermsId.Change, AddressOf FormEventHandlers.TransferPaymentTerms
                AddHandler SyPaymentTermsWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessPaymentTerms
                AddHandler SyPaymentTermsWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseViewerForm

                'User Setup
                EnterUserNamesExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnUserLookup)
                EnterUserNamesHookedForm.AddMenuHandler(EnterUserNamesExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler EnterUserNamesWindow.OpenAfterOriginal, AddressOf FormEventHandlers.CaptureWindowAndParent
                AddHandler EnterUserNamesWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageVersionValidating
                AddHandler EnterUserNamesWindow.UserId.Change, AddressOf FormEventHandlers.TransferUser
                AddHandler EnterUserNamesWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessUser
                AddHandler EnterUserNamesWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseHelpForm

                AddRecordDeletedRecord = Dynamics.Procedures.AddRecordDeletedRecord
                AddHandler AddRecordDeletedRecord.InvokeBeforeOriginal, AddressOf FormEventHandlers.HandleAddRecordDeleted
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' The Project Accounting versions of core windows. Their forms and windows are the ones
    ''' InitializeProjectAccountingHandlers sets, so nothing here runs unless Project Accounting is
    ''' installed.
    ''' </summary>
    Public Shared Sub HookProjectAccountingWindows()
        Try
            ' The Project Accounting forms and windows are set by InitializeProjectAccountingHandlers.
            If ProjectAccountingInstalled Then
                PaUprEmployeeMntHookedForm = UprEmployeeMnt
                PaRmCashApplyHookedForm = RmCashApply
                PaPmVoidPaymentsHookedForm = PmVoidPayments
                window_PmVoucherPayment = PaymentScreen
                PaymentDocumentWindow = PaymentScreen
                PaymentInquiryWindow = PaymentScreen
                PaPmVoidVouchersHookedForm = PmVoidVouchers
                window_PmVoucherTransactions = TransactionsScreen
                VendorTransactionWindow = TransactionsScreen
                TransactionsInquiryWindow = TransactionsScreen
                PaProjectWindow = PaProjectMaintenanceWindow
            End If

            If ProjectAccountingInstalled And CanAddMenuHandlers And FlagBit0 Then
                'Employee Maintenance
                PaUprEmployeeMntExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnEmployeeLookup)
                PaUprEmployeeMntHookedForm.AddMenuHandler(PaUprEmployeeMntExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PaUprEmployeeMntWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPageSourceValidating
                AddHandler PaUprEmployeeMntWindow.EmployeeId.Change, AddressOf FormEventHandlers.TransferEmployee
                AddHandler PaUprEmployeeMntWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessEmployeeRecord
                AddHandler PaUprEmployeeMntWindow.BeforeModalDialog, AddressOf FormEventHandlers.OnPaUprEmployeeMntBeforeModalDialog
                AddHandler PaUprEmployeeMntWindow.AfterModalDialog, AddressOf FormEventHandlers.RecordPaUprEmployeeMntPromptAnswer
                AddHandler PaUprEmployeeMntWindow.CloseAfterOriginal, AddressOf FormEventHandlers.ClosePreviewForm

                'Cash Receipts Apply
                PaRmCashApplyExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnAppliedDocumentFormLoaded)
                PaRmCashApplyHookedForm.AddMenuHandler(PaRmCashApplyExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PaRmApplyDocumentWindow.RmAppliedDocumentScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowAppliedDocument
                AddHandler PaRmApplyDocumentWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseFilterForm

                'Purchasing Invoice Entry
                AddHandler PaPopInvoiceEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnPaPopInvoiceEntryOpenExtend
                AddHandler PaPopInvoiceEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowReceiptMatch
                AddHandler PaPopInvoiceEntryWindow.LineScroll.ItemNumber.Change, AddressOf FormEventHandlers.OpenPopReceiptLine
                AddHandler PaPopInvoiceEntryWindow.LineScroll.LineChangeAfterOriginal, AddressOf FormEventHandlers.ExecuteReceiptMatch
                AddHandler PaPopInvoiceEntryWindow.LineScroll.LineLeaveAfterOriginal, AddressOf FormEventHandlers.ExecuteReceiptMatchLine
                AddHandler PaPopInvoiceEntryWindow.LineScroll.LineDeleteAfterOriginal, AddressOf FormEventHandlers.LookupReceiptMatchLine
                AddHandler PaPopInvoiceEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseOptionsForm

                'Purchasing Invoice Inquiry
                AddHandler PopReceiptScreen.OpenAfterOriginal, AddressOf FormEventHandlers.OnPaPopInquiryInvoiceEntryOpenExtend
                AddHandler PopReceiptScreen.CloseAfterOriginal, AddressOf FormEventHandlers.CloseStatusForm

                'Void Historical Payments
                PaPmVoidPaymentsExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.PaymentFormLoaded)
                PaPmVoidPaymentsHookedForm.AddMenuHandler(PaPmVoidPaymentsExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler PaymentScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowPaymentDocument
                AddHandler PaymentScroll.DocumentNumber.Change, AddressOf FormEventHandlers.LaunchPaymentInquiry
                AddHandler PaymentScreen.CloseAfterOriginal, AddressOf FormEventHandlers.CloseTreeForm

                'Void Open Vouchers
                PaPmVoidVouchersExtensionMenuHandler = New EventHandler(AddressOf FormEventHandlers.TransactionsFormLoaded)
                PaPmVoidVouchersHookedForm.AddMenuHandler(PaPmVoidVouchersExtensionMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler TransactionsScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.ShowVendorTransaction
                AddHandler TransactionsScroll.DocumentNumber.Change, AddressOf FormEventHandlers.LaunchTransactionsInquiry
                AddHandler TransactionsScreen.CloseAfterOriginal, AddressOf FormEventHandlers.CloseChartForm

                'Project Maintenance
                AddHandler PaProjectMaintenanceWindow.PaProjectId.Change, AddressOf FormEventHandlers.OpenPaProjectLookup
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' The windows of the other modules that their own routines set up, each under the same module flag
    ''' as that routine.
    ''' </summary>
    Public Shared Sub HookModuleWindows()
        Try

            If FieldServiceEnabled And CanAddMenuHandlers And FlagBit0 Then
                'Field Service Equipment
                AddHandler SerialMaintenanceForm.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateDirectFormThree

                'Field Service Transfer
                AddHandler TransferEntryWindow.DeleteButton.ClickBeforeOriginal, AddressOf FormEventHandlers.CopyOrderDocumentId
                AddHandler TransferEntryWindow.DeleteButton.ClickAfterOriginal, AddressOf FormEventHandlers.ApplyTransferDocument
                AddHandler TransferEntryScrollWindow.LineDeleteAfterOriginal, AddressOf FormEventHandlers.QueryTransferEntry
            End If

            If CanAddMenuHandlers And FlagBit0 Then
                'Human Resources Applicant
                AddHandler HrApplicantTrackingWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessApplicant

                'Human Resources Discipline
                AddHandler HrDisciplineWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.ProcessEmployeeEntry
            End If

            If FixedAssetsEnabled And CanAddMenuHandlers Then
                'Fixed Asset General
                AddHandler GeneralMaintenanceWindow.SaveButton.ClickAfterOriginal, AddressOf FormEventHandlers.OnAssetLookupChanged
            End If

            If AnalyticalAccountingEnabled And CanAddMenuHandlers Then
                'Analytical Accounting Dimension Code
                AddHandler DimensionCodeWindow.SaveRecord.ValidateAfterOriginal, AddressOf FormEventHandlers.OnDimensionCodeValidated
                AddHandler DimensionCodeWindow.SaveButton.ClickBeforeOriginal, AddressOf FormEventHandlers.OnDimensionCodeSubmitted
            End If

            If CustomerNotesEnabled And CanAddMenuHandlers Then
                'Collections Customer Notes
                AddHandler CustomerNotesWindow.CustomerNumber.ValidateBeforeOriginal, AddressOf FormEventHandlers.PromptSaveCustomerChanges
            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

End Class
End Namespace
