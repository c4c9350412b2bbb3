' Wires the add-in into the Project Accounting and Human Resources dictionaries. Each of the two
' shared routines first stores form and window proxies in shared fields of the partial class. It
' then, depending on the shared flags, attaches menu entries to forms and change, open, close and
' modal-dialog events to windows, routing them to ClickHandlers, FormEventHandlers and EventRelay
' routines. The storing must come first, because the registration steps read those fields. Any
' exception stops the rest of a routine and is shown in a message box, so a failure can leave
' registrations only partly done.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class DictionaryAddIn
    Implements IDexterityAddIn


    Public Shared Sub InitializeProjectAccountingHandlers()


        Try

            ' Every proxy below is assigned only when Project Accounting is installed, and both
            ' registration blocks repeat that test, so they never read a field this block skipped.
            If ProjectAccountingInstalled Then

                'Forms
                RmCustomerMaintenance = ProjectAccounting.Forms.RmCustomerMaintenance
                ' Each window is read from the form proxy stored on the line above, so a form
                ' assignment must stay ahead of its window assignment.
                RmCustomerMaintenanceWindow = RmCustomerMaintenance.RmCustomerMaintenance
                PmVendorMaintenance = ProjectAccounting.Forms.PmVendorMaintenance
                PmVendorMaintenanceWindow = PmVendorMaintenance.PmVendorMaintenance
                PopPoEntry = ProjectAccounting.Forms.PopPoEntry
                PopPoEntryWindow = PopPoEntry.PopPoEntry
                PopBatchEntry = ProjectAccounting.Forms.PopBatchEntry
                PopBatchEntryWindow = PopBatchEntry.PopBatchEntry
                PopPoItemDetailEntry = ProjectAccounting.Forms.PopPoItemDetailEntry
                PopPoItemDetailEntryWindow = PopPoItemDetailEntry.PopPoItemDetailEntry
                PopInquiryPoEntry = ProjectAccounting.Forms.PopInquiryPoEntry
                PopInquiryPoEntryWindow = PopInquiryPoEntry.PopInquiryPoEntry
                PmVoidPayments = ProjectAccounting.Forms.PmVoidPayments
                PaymentScreen = PmVoidPayments.PmVoidPayments
                ' Scroll proxies come from the window just stored, giving a form, window, scroll
                ' chain; the void vouchers form below follows the same pattern.
                PaymentScroll = PaymentScreen.PaymentScroll
                PmVoidVouchers = ProjectAccounting.Forms.PmVoidVouchers
                TransactionsScreen = PmVoidVouchers.PmVoidVouchers
                TransactionsScroll = TransactionsScreen.TransactionsScroll
                ' A few entries, like this one, come from Dynamics.Forms rather than
                ' ProjectAccounting.Forms, yet they are still set only under the install test.
                PopDistributionEntry = Dynamics.Forms.PopDistributionEntry
                PopDistributionEntryWindow = PopDistributionEntry.PopDistributionEntry
                Pm1099Detail = Dynamics.Forms.Pm1099Detail
                Pm1099DetailWindow = Pm1099Detail.Pm1099Detail
                PopReceivingsEntry = ProjectAccounting.Forms.PopReceivingsEntry
                PopReceivingsEntryWindow = PopReceivingsEntry.PopReceivingsEntry
                PorReturnsEntry = ProjectAccounting.Forms.PorReturnsEntry
                PorReturnsEntryWindow = PorReturnsEntry.PorReturnsEntry
                PopInvoiceEntry = ProjectAccounting.Forms.PopInvoiceEntry
                ' Field names do not always follow the form name: this field holds the invoice
                ' entry window, and PopReceiptScreen and PopReceiptLineScreen below hold the
                ' invoice inquiry and serial entry windows.
                PaPopInvoiceEntryWindow = PopInvoiceEntry.PopInvoiceEntry
                PopInquiryInvoiceEntry = ProjectAccounting.Forms.PopInquiryInvoiceEntry
                PopReceiptScreen = PopInquiryInvoiceEntry.PopInquiryInvoiceEntry
                PopSerialEntry = Dynamics.Forms.PopSerialEntry
                PopReceiptLineScreen = PopSerialEntry.PopSerialEntry
                PopLotEntry = Dynamics.Forms.PopLotEntry
                PopLotEntryWindow = PopLotEntry.PopLotEntry
                PopInquiryPoItemDetail = ProjectAccounting.Forms.PopInquiryPoItemDetail
                PopInquiryPurchasingItemDetailWindow = PopInquiryPoItemDetail.PopInquiryPurchasingItemDetail
                PopInquiryReceivingsEntry = ProjectAccounting.Forms.PopInquiryReceivingsEntry
                PopInquiryReceivingsEntryWindow = PopInquiryReceivingsEntry.PopInquiryReceivingsEntry
                PopInquiryRecItemDetail = ProjectAccounting.Forms.PopInquiryRecItemDetail
                PopInquiryReceivingsItemDetailWindow = PopInquiryRecItemDetail.PopInquiryReceivingsItemDetail
                PopInquirySerialLot = Dynamics.Forms.PopInquirySerialLot
                PopInquirySerialLotWindow = PopInquirySerialLot.PopInquirySerialLot
                ' This points at the same ProjectAccounting.Forms.PopInquiryInvoiceEntry form that
                ' PopInquiryInvoiceEntry already holds.
                PopInquiryInvoiceEntryForm2 = ProjectAccounting.Forms.PopInquiryInvoiceEntry
                PopInquiryInvoiceEntryWindow2 = PopInquiryInvoiceEntryForm2.PopInquiryInvoiceEntry
                PopInquiryDistribution = Dynamics.Forms.PopInquiryDistribution
                PopInquiryDistributionWindow = PopInquiryDistribution.PopInquiryDistribution
                RmSalesEntry = ProjectAccounting.Forms.RmSalesEntry
                RmSalesEntryWindow = RmSalesEntry.RmSalesEntry
                RmSalesInquiry = Dynamics.Forms.RmSalesInquiry
                RmSalesInquiryWindow = RmSalesInquiry.RmSalesInquiry
                RmCashApply = ProjectAccounting.Forms.RmCashApply
                PaRmApplyDocumentWindow = RmCashApply.RmApplyDocument
                RmAppliedDocumentScroll = PaRmApplyDocumentWindow.RmAppliedDocumentScroll
                RmBatchEntry = ProjectAccounting.Forms.RmBatchEntry
                RmBatchEntryWindow = RmBatchEntry.RmBatchEntry
                RmCashReceipts = ProjectAccounting.Forms.RmCashReceipts
                RmCashReceiptsWindow = RmCashReceipts.RmCashReceipts
                PaEmployeeExpenseEntryForm = ProjectAccounting.Forms.PaEmployeeExpenseEntry
                PaEmployeeExpenseEntryWindow = PaEmployeeExpenseEntryForm.PaEmployeeExpenseEntry
                PaTimesheetEntryForm = ProjectAccounting.Forms.PaTimesheetEntry
                PaTimesheetEntryWindow = PaTimesheetEntryForm.PaTimesheetEntry
                PaMiscellaneousLogEntryForm = ProjectAccounting.Forms.PaMiscellaneousLogEntry
                PaMiscellaneousLogEntryWindow = PaMiscellaneousLogEntryForm.PaMiscellaneousLogEntry
                UprEmployeeMnt = ProjectAccounting.Forms.UprEmployeeMnt
                PaUprEmployeeMntWindow = UprEmployeeMnt.UprEmployeeMnt
                ' UprEmployeeMnt supplies two windows here, the main maintenance window and its
                ' address window.
                UprEmployeeMntAddressWindow = UprEmployeeMnt.UprEmployeeMntAddress
                PaInventoryTransferEntryForm = ProjectAccounting.Forms.PaInventoryTransferEntry
                PaInventoryTransferEntryWindow = PaInventoryTransferEntryForm.PaInventoryTransferEntry
                PaContractMaintenanceForm = ProjectAccounting.Forms.PaContractMaintenance
                PaContractMaintenanceWindow = PaContractMaintenanceForm.PaContractMaintenance
                PaProjectMaintenanceForm = ProjectAccounting.Forms.PaProjectMaintenance
                PaProjectMaintenanceWindow = PaProjectMaintenanceForm.PaProjectMaintenance

            End If

            ' And does not short-circuit here, so every operand is evaluated even when
            ' ProjectAccountingInstalled is false; the block runs only when all three hold.
            If ProjectAccountingInstalled And DeferredFlag And FlagBit1 Then

                ' The delegates are kept in shared fields rather than locals, so the same
                ' instances stay reachable from the class after this routine returns.
                ExpenseEntryClick = New EventHandler(AddressOf ClickHandlers.PasteExpenseDocument)
                TimesheetEntryClick = New EventHandler(AddressOf ClickHandlers.PasteTimesheet)      'Booking payroll earnings
                MiscLogEntryClick = New EventHandler(AddressOf ClickHandlers.ProcessMiscellaneousLog)       'Booking misc
                InventoryTransferClick = New EventHandler(AddressOf ClickHandlers.PasteProjectInventoryTransfer)

                ' All four entry forms get a menu item under the same two string-table texts, ids
                ' 107653 and 5582, while each click goes to its own ClickHandlers routine.
                CType(PaEmployeeExpenseEntryForm, FormProxy).AddMenuHandler(ExpenseEntryClick, StringTable.ReadString(107653), StringTable.ReadString(5582))
                CType(PaTimesheetEntryForm, FormProxy).AddMenuHandler(TimesheetEntryClick, StringTable.ReadString(107653), StringTable.ReadString(5582))
                CType(PaMiscellaneousLogEntryForm, FormProxy).AddMenuHandler(MiscLogEntryClick, StringTable.ReadString(107653), StringTable.ReadString(5582))
                CType(PaInventoryTransferEntryForm, FormProxy).AddMenuHandler(InventoryTransferClick, StringTable.ReadString(107653), StringTable.ReadString(5582))
            End If

            ' This block is gated on CanAddMenuHandlers and FlagBit0 instead of DeferredFlag and
            ' FlagBit1, so either block can run without the other.
            If ProjectAccountingInstalled And CanAddMenuHandlers And FlagBit0 Then

                ContractLookupClick = New EventHandler(AddressOf FormEventHandlers.OnPaContractLookup)
                ProjectLookupClick = New EventHandler(AddressOf FormEventHandlers.OnPaProjectLookup)

                ' Both maintenance forms get their lookup entry under the string-table texts
                ' 107708 and 107747, the same pair the HR lookups use below.
                CType(PaContractMaintenanceForm, FormProxy).AddMenuHandler(ContractLookupClick, StringTable.ReadString(107708), StringTable.ReadString(107747))
                CType(PaProjectMaintenanceForm, FormProxy).AddMenuHandler(ProjectLookupClick, StringTable.ReadString(107708), StringTable.ReadString(107747))

                ' A change to either the contract id or the customer number on the contract window
                ' calls the same OpenPaContractLookup handler.
                AddHandler PaContractMaintenanceWindow.PaContractId.Change, AddressOf FormEventHandlers.OpenPaContractLookup
                AddHandler PaContractMaintenanceWindow.CustomerNumber.Change, AddressOf FormEventHandlers.OpenPaContractLookup
                ' CloseAfterOriginal fires after the window's own close processing has run, so
                ' OnPaContractClosed sees the window after that processing is done.
                AddHandler CType(PaContractMaintenanceWindow, WindowProxy).CloseAfterOriginal, AddressOf FormEventHandlers.OnPaContractClosed

                ' The project window reuses the contract lookup handler for the same two fields.
                AddHandler PaProjectMaintenanceWindow.PaContractId.Change, AddressOf FormEventHandlers.OpenPaContractLookup
                AddHandler PaProjectMaintenanceWindow.CustomerNumber.Change, AddressOf FormEventHandlers.OpenPaContractLookup
                ' Its close, however, goes to OnPaContractCopyClosed, not the handler the contract
                ' window uses.
                AddHandler CType(PaProjectMaintenanceWindow, WindowProxy).CloseAfterOriginal, AddressOf FormEventHandlers.OnPaContractCopyClosed
            End If

        Catch ex As Exception

            ' The message joins string 109233 with the exception text under caption 108010;
            ' registrations made before the throw stay in place and the later ones are skipped.
            Dim r As DialogResult = MessageBox.Show(StringTable.ReadString(109233) & ex.Message, StringTable.ReadString(108010))

        End Try

    End Sub


    ''' <summary>
    ''' Unlike the Project Accounting routine, nothing here tests whether Human Resources is
    ''' installed, so every assignment runs on each call, and any exception from them skips all
    ''' registrations below.
    ''' </summary>
    Public Shared Sub InitializeHumanResourcesHandlers()


        Try

            'HR
            HrApplicantForm = HumanResources.Forms.HrApplicant
            HrApplicantCostsForm = HumanResources.Forms.HrApplicantCosts
            HrApplicantEducationForm = HumanResources.Forms.HrApplicantEducation
            HrApplicantHireForm = HumanResources.Forms.HrApplicantHire
            HrApplicantInterviewAreasForm = HumanResources.Forms.HrApplicantInterviewAreas
            HrApplicantOfferForm = HumanResources.Forms.HrApplicantOffer

            ' The discipline form is taken from HrDisciplineV2, while the window read from it is
            ' HrDiscipline.
            HrDisciplineForm = HumanResources.Forms.HrDisciplineV2
            ' These window reads depend on the form fields assigned just above.
            HrApplicantTrackingWindow = HrApplicantForm.HrApplicantTracking
            HrDisciplineWindow = HrDisciplineForm.HrDiscipline

            'Time Proxies
            TaTransactionEntryForm = HumanResources.Forms.TaTransactionEntry
            TaTransactionEntryWindow = TaTransactionEntryForm.TaTransactionEntry
            TaEmployeeMntPayTypeForm = HumanResources.Forms.TaEmployeeMntPayType
            TaEmployeeMntPayTypeWindow = TaEmployeeMntPayTypeForm.TaEmployeeMntPayType

            '11/30/2018 - Add Trex Id to the Employee Master Pay Type Add Menu.  Also Update Employee Time Entry Add Menu.
            If DeferredFlag And FlagBit1 Then 'Adds Trex Id to the Pay Type Maintenance Add Menu

                ' The delegate is bound to EventRelay.Instance, so clicks run on that one shared
                ' instance; it is copied into the shared pteclaimsCLK field before registration.
                Dim pteclk As EventHandler = AddressOf EventRelay.Instance.PasteAttendanceTransactions
                pteclaimsCLK = pteclk
                ' The menu texts are the same pair, 107653 and 5582, used by the Project
                ' Accounting paste entries.
                CType(TaTransactionEntryForm, FormProxy).AddMenuHandler(pteclaimsCLK, StringTable.ReadString(107653), StringTable.ReadString(5582))

                ' Pay type maintenance gets PasteEmployeeAttendance and transaction entry gets PasteAttendanceTransactions,
                ' under the same menu text.
                Dim pteleaveclk As EventHandler = AddressOf EventRelay.Instance.PasteEmployeeAttendance
                pteLeaveCLK = pteleaveclk
                CType(TaEmployeeMntPayTypeForm, FormProxy).AddMenuHandler(pteLeaveCLK, StringTable.ReadString(107653), StringTable.ReadString(5582))


            End If

            ' Same flag pair as the Project Accounting lookup block, but without any install test.
            If CanAddMenuHandlers And FlagBit0 Then

                'HrApplicantTracking
                hrApptrk = New EventHandler(AddressOf FormEventHandlers.OnApplicantLookup)

                CType(HrApplicantForm, FormProxy).AddMenuHandler(hrApptrk, StringTable.ReadString(107708), StringTable.ReadString(107747))
                ' Changing the applicant number calls TransferApplicant, and OpenAfterOriginal
                ' calls OnPageLanguageValidating once the window has finished opening.
                AddHandler HrApplicantTrackingWindow.ApplicantNumber.Change, AddressOf FormEventHandlers.TransferApplicant
                AddHandler CType(HrApplicantTrackingWindow, WindowProxy).OpenAfterOriginal, AddressOf FormEventHandlers.OnPageLanguageValidating

                'Disciplines
                hrDiscipln = New EventHandler(AddressOf FormEventHandlers.OnEmpIdLookup)

                CType(HrDisciplineForm, FormProxy).AddMenuHandler(hrDiscipln, StringTable.ReadString(107708), StringTable.ReadString(107747))
                ' Both EmpId and EntryNumber changes go to TransferEmployeeEntry, so editing
                ' either key field triggers the same transfer.
                AddHandler HrDisciplineWindow.EmpId.Change, AddressOf FormEventHandlers.TransferEmployeeEntry
                AddHandler CType(HrDisciplineWindow, WindowProxy).OpenAfterOriginal, AddressOf FormEventHandlers.OnPageRegionValidating
                AddHandler HrDisciplineWindow.EntryNumber.Change, AddressOf FormEventHandlers.TransferEmployeeEntry
                ' The BeforeModalDialog hooks for both windows come last, after each window's
                ' other hooks, and each window has its own handler.
                AddHandler CType(HrApplicantTrackingWindow, WindowProxy).BeforeModalDialog, AddressOf FormEventHandlers.OnHrApplicantTrackingBeforeModalDialog
                AddHandler CType(HrDisciplineWindow, WindowProxy).BeforeModalDialog, AddressOf FormEventHandlers.OnHrDisciplineBeforeModalDialog

            End If

        Catch ex As Exception

            ' A distinct string id, 109308 rather than 109233, marks failures here as coming from
            ' the HR setup, under the same caption 108010.
            Dim r As DialogResult = MessageBox.Show(StringTable.ReadString(109308) & ex.Message, StringTable.ReadString(108010))

        End Try

    End Sub

End Class
End Namespace
