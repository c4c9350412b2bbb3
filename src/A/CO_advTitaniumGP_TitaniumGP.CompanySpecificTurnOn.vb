' Binds shared form and window references for Field Service, Project Accounting and Human
' Resources forms of the host application, then attaches menu entries and event handlers to them.
' Each TurnOn method works in two stages. It first assigns forms and windows to shared fields.
' Later blocks in the same method then read those fields to add "Paste" and "Extension
' Maintenance" menu entries and to wire field, open, close, delete, save and modal-dialog events
' to handlers in the paste and elastic-window classes. Each later block needs the fields that the
' binding stage set. Every method catches its own exceptions and reports them in a message box
' captioned with CO_tgpTGP, so handlers attached before a failure stay attached.
Option Strict Off

Imports Microsoft.Dexterity
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.VisualBasic.ControlChars
Imports System.Xml.Serialization
Imports System.Data.SqlClient

Namespace A

Partial Public Class CO_advTitaniumGP_TitaniumGP

#Region " Turn On Company Specific Functionality "

    ''' <summary>
    ''' Every block repeats the CO_tgpFieldService test. When that flag is False, nothing is bound
    ''' and no handler is attached, so the paste, elastic and validation blocks never read unbound
    ''' fields. When it is True, the first block binds all five forms before any later block uses
    ''' them.
    ''' </summary>
    Public Shared Sub CO_TurnOnFieldService()
        Try
            If CO_tgpFieldService = True Then
                '****************************************
                '*  Field Service
                '****************************************
                CO_tn_frmRMAEntryUpdate = Applications.FieldService.Forms.SvcRmaUpdate
                ' Each window reference is read from the form field assigned on the previous line,
                ' so every form/window pair here must keep this order.
                CO_tnRMAEntryUpdateWindow = CO_tn_frmRMAEntryUpdate.SvcRmaEntryDropDown

                CO_tn_frmContractEntryUpdate = Applications.FieldService.Forms.SvcContractMaintenance
                CO_tnContractEntryUpdateWindow = CO_tn_frmContractEntryUpdate.SvcContractMaintenance

                CO_tn_frmServiceEntry = Applications.FieldService.Forms.SvcServiceEntry
                CO_tnServiceEntryWindow = CO_tn_frmServiceEntry.SvcServiceEntry

                CO_tn_frmIntransitTransfer = Applications.FieldService.Forms.SvcTransferEntry
                CO_tnInTransitEntryWindow = CO_tn_frmIntransitTransfer.SvcTransferEntry
                ' The scroll window is reached through the form's window property rather than
                ' through CO_tnInTransitEntryWindow; both paths lead to the same window object.
                CO_tnIntransitEntryScrollWindow = CO_tn_frmIntransitTransfer.SvcTransferEntry.SvcTransferEntryScroll

                CO_tn_frmEquipmentMaint = Applications.FieldService.Forms.SvcSerialMaintenance
                CO_tnEquipmentMaintWindow = CO_tn_frmEquipmentMaint.SvcSerialMaintenance

            End If

            ' Paste needs three flags to be true: the module flag, the enabled flag and the
            ' feature flag. VB's And evaluates all three operands before combining them. Only
            ' contract, in-transit transfer and equipment maintenance get a paste entry here; RMA
            ' and service entry do not.
            If CO_tgpFieldService = True And CO_EnabledCopyPaste = True And CO_rFeatureCopyPaste = True Then
                ' The delegate is stored in a shared field and then passed to AddMenuHandler, so
                ' the same instance stays reachable through that field after this method returns.
                CO_tnContractEntry_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_SVCContractPaste)
                ' Adds a menu entry captioned "Paste" to the contract maintenance form, routed to
                ' the contract paste handler.
                CO_tn_frmContractEntryUpdate.AddMenuHandler(CO_tnContractEntry_PasteHandler, "Paste", "Edit")

                CO_tnInTransitTransfer_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_InTransitTransferPaste)
                CO_tn_frmIntransitTransfer.AddMenuHandler(CO_tnInTransitTransfer_PasteHandler, "Paste", "Edit")

                CO_tnEquipmentMaint_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_EquipmentMaintPaste)
                CO_tn_frmEquipmentMaint.AddMenuHandler(CO_tnEquipmentMaint_PasteHandler, "Paste", "Edit")

            End If

            ' Wires the extension (elastic) windows for three forms: service order (RMA),
            ' in-transit transfer and equipment maintenance. Each form gets an "Extension
            ' Maintenance" menu entry plus triggers that keep its extension data in step with the
            ' record shown in the window.
            If CO_tgpFieldService = True And CO_EnabledElastic And CO_rFeatureElastic Then

                '****************************************
                '*  Service Order
                '****************************************
                CO_tnRMAEntryUpdate_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRMAEntryUpdateOperations)
                ' The menu entry gives the user a direct way to open the RMA extension operations,
                ' in addition to the automatic triggers below.
                CO_tn_frmRMAEntryUpdate.AddMenuHandler(CO_tnRMAEntryUpdate_ExtHandler, "Extension Maintenance", "Utilities")

                ' Four different triggers all route to the same DisplayRecord handler: document id
                ' change, customer change, line entry and line item change. This lets the
                ' extension data refresh whichever key the user changes. For example, tabbing onto
                ' a new RMA line fires LineEnterAfterOriginal and calls the same handler as
                ' changing ReturnDocumentId.
                AddHandler CO_tnRMAEntryUpdateWindow.ReturnDocumentId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRMAEntryUpdate_DisplayRecord
                AddHandler CO_tnRMAEntryUpdateWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRMAEntryUpdate_DisplayRecord
                AddHandler CO_tnRMAEntryUpdateWindow.SvcRmaLineScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRMAEntryUpdate_DisplayRecord
                AddHandler CO_tnRMAEntryUpdateWindow.SvcRmaLineScroll.ReturnItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRMAEntryUpdate_DisplayRecord
                ' The open trigger is attached to the RMA window, but the close trigger on the
                ' next line is attached to the form. Moving either one to the other object would
                ' change when it fires.
                AddHandler CO_tnRMAEntryUpdateWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRMAEntryUpdate_OpenElastic
                ' The RMA close trigger is attached to the form and runs after the form's own
                ' close logic.
                AddHandler CO_tn_frmRMAEntryUpdate.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseRMAEntryUpdateExtensionWindow

                '****************************************
                '*  InTransit Transfer
                '****************************************
                CO_tninTransitEntry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInTransitEntryOperations)
                CO_tn_frmIntransitTransfer.AddMenuHandler(CO_tninTransitEntry_ExtHandler, "Extension Maintenance", "Utilities")

                ' Header-level keys route to the Hdr handler: document id, transfer-from location
                ' and location code. Each key has both a Change and an EnterAfterOriginal trigger,
                ' so the handler runs when the value changes and also when the field is entered.
                AddHandler CO_tnInTransitEntryWindow.OrderDocumentId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordHdr
                AddHandler CO_tnInTransitEntryWindow.TransferFromLocation.EnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordHdr
                AddHandler CO_tnInTransitEntryWindow.TransferFromLocation.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordHdr
                AddHandler CO_tnInTransitEntryWindow.LocationCode.EnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordHdr
                AddHandler CO_tnInTransitEntryWindow.LocationCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordHdr
                ' Fields on the scroll line route to the Det handler, so line-level extension data
                ' follows the item number and line sequence of the current line.
                AddHandler CO_tnInTransitEntryWindow.SvcTransferEntryScroll.ItemNumber.EnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordDet
                AddHandler CO_tnInTransitEntryWindow.SvcTransferEntryScroll.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordDet
                AddHandler CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineItemSequence.EnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordDet
                AddHandler CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineItemSequence.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DisplayRecordDet
                ' The Delete button has two handlers. One runs before the window's own delete
                ' logic and one runs after it, so header extension handling happens on both sides
                ' of the original delete.
                AddHandler CO_tnInTransitEntryWindow.DeleteButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DeleteRecordHdrPre
                AddHandler CO_tnInTransitEntryWindow.DeleteButton.ClickAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DeleteRecordHdr
                ' Line deletion has only a before-original handler, so detail handling runs ahead
                ' of the scroll window's own line delete.
                AddHandler CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineDeleteBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIntransitEntry_DeleteRecordDet
                AddHandler CO_tn_frmIntransitTransfer.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInTransitExtensionWindow
                ' For in-transit transfer, both open and close are attached to the form. For RMA,
                ' open is on the window.
                AddHandler CO_tn_frmIntransitTransfer.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInTransitEntry_OpenElastic

                '****************************************
                '*  Equipment Maintenance
                '****************************************

                CO_tnEquipmentMaint_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEquipmentMaintOperations)
                CO_tn_frmEquipmentMaint.AddMenuHandler(CO_tnEquipmentMaint_ExtHandler, "Extension Maintenance", "Utilities")

                ' Equipment maintenance has one key field, EquipmentId. That field is hooked on
                ' both entry and change, feeding a single DisplayRecord handler.
                AddHandler CO_tnEquipmentMaintWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEquipmentMaint_OpenElastic
                AddHandler CO_tnEquipmentMaintWindow.EquipmentId.EnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEquipmentMaint_DisplayRecord
                AddHandler CO_tnEquipmentMaintWindow.EquipmentId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEquipmentMaint_DisplayRecord
                AddHandler CO_tn_frmEquipmentMaint.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseEquipmentMaintExtensionWindow

            End If
            ' add a product tgp validation on the save button
            If CO_tgpFieldService = True And CO_EnabledValidate = True And CO_rFeatureTGPValidate = True Then
                ' This uses the RMA window bound in the first field service block, under the same
                ' module flag. ClickBeforeOriginal runs ahead of the window's own save logic.
                AddHandler CO_tnRMAEntryUpdateWindow.SaveButton.ClickBeforeOriginal, AddressOf CO_TGPValidateCall
            End If

        Catch ex As Exception
            ' Any exception stops the remaining registration in this method. Handlers already
            ' attached by earlier lines stay attached.
            MessageBox.Show("Error Turning On FieldService Specific Details: " & ex.Message, CO_tgpTGP)
        End Try
    End Sub

    ''' <summary>
    ''' The Try block contains no statements, so calling this method performs no work.
    ''' </summary>
    Public Shared Sub CO_TurnOnRevenueExpenseDeferrals()
        Try

        Catch ex As Exception
            MessageBox.Show("Error with Revenue Expense Deferrals: " & ex.Message, CO_tgpTGP)

        End Try
    End Sub

    ''' <summary>
    ''' Binds purchasing, payables, receivables, payroll and project forms under the Project
    ''' Accounting flag. Afterwards, paste handlers are attached only to the three project entry
    ''' forms, and only when the copy-paste flags are also set.
    ''' </summary>
    Public Shared Sub CO_TurnOnProjectAccounting()
        Try
            If CO_tgpProjectAccounting = True Then
                CO_tn_frmCustomer = Applications.ProjectAccounting.Forms.RmCustomerMaintenance
                CO_tnCustomerWindow = CO_tn_frmCustomer.RmCustomerMaintenance
                CO_tn_frmVendor = Applications.ProjectAccounting.Forms.PmVendorMaintenance
                CO_tnVendorWindow = CO_tn_frmVendor.PmVendorMaintenance
                CO_tn_frmPOEntry = Applications.ProjectAccounting.Forms.PopPoEntry
                CO_tnPOEntryWindow = CO_tn_frmPOEntry.PopPoEntry
                CO_tn_frmPOPBatch = Applications.ProjectAccounting.Forms.PopBatchEntry
                CO_tnPOPBatchWindow = CO_tn_frmPOPBatch.PopBatchEntry
                CO_tn_frmPOItemDetailEntry = Applications.ProjectAccounting.Forms.PopPoItemDetailEntry
                CO_tnPOItemDetailEntryWindow = CO_tn_frmPOItemDetailEntry.PopPoItemDetailEntry
                CO_tn_frmPOInquiry = Applications.ProjectAccounting.Forms.PopInquiryPoEntry
                CO_tnPOPInquiryWindow = CO_tn_frmPOInquiry.PopInquiryPoEntry
                CO_tn_frmPMVoidHistoric = Applications.ProjectAccounting.Forms.PmVoidPayments
                CO_tnPMVoidHistoricWindow = CO_tn_frmPMVoidHistoric.PmVoidPayments
                ' Scroll windows are read from the window field assigned on the line above, not
                ' from the form. They must come after that assignment.
                CO_tnPMVoidHistoricScrollWindow = CO_tnPMVoidHistoricWindow.PaymentScroll
                CO_tn_frmPMVoidOpen = Applications.ProjectAccounting.Forms.PmVoidVouchers
                CO_tnPMVoidOpenWindow = CO_tn_frmPMVoidOpen.PmVoidVouchers
                CO_tnPMVoidOpenScrollWindow = CO_tnPMVoidOpenWindow.TransactionsScroll
                ' This form, and the others read from Applications.Dynamics in this block, comes
                ' from the core dictionary rather than the ProjectAccounting dictionary. It is
                ' still bound only when CO_tgpProjectAccounting is True.
                CO_tn_frmPOPDistributionEntry = Applications.Dynamics.Forms.PopDistributionEntry
                CO_tnPOPDistributionEntryWindow = CO_tn_frmPOPDistributionEntry.PopDistributionEntry
                CO_tn_frm1099Details = Applications.Dynamics.Forms.Pm1099Detail
                CO_tn1099DetailWindow = CO_tn_frm1099Details.Pm1099Detail
                CO_tn_frmReceivings = Applications.ProjectAccounting.Forms.PopReceivingsEntry
                CO_tnReceivingsWindow = CO_tn_frmReceivings.PopReceivingsEntry
                CO_tn_frmPOPInvoices = Applications.ProjectAccounting.Forms.PopInvoiceEntry
                CO_tnPOPInvoiceWindow = CO_tn_frmPOPInvoices.PopInvoiceEntry
                CO_tn_frmPopSerial = Applications.Dynamics.Forms.PopSerialEntry
                CO_tnPopSerialWindow = CO_tn_frmPopSerial.PopSerialEntry
                CO_tn_frmPopLot = Applications.Dynamics.Forms.PopLotEntry
                CO_tnPOPLotWindow = CO_tn_frmPopLot.PopLotEntry
                CO_tn_frmPOItemDetailInq = Applications.ProjectAccounting.Forms.PopInquiryPoItemDetail
                ' The window name does not follow the form name: PopInquiryPurchasingItemDetail
                ' sits under PopInquiryPoItemDetail. The same mismatch appears for the receivings
                ' item detail inquiry and for cash apply (RmApplyDocument).
                CO_tnPOPItemDetailInqWindow = CO_tn_frmPOItemDetailInq.PopInquiryPurchasingItemDetail
                CO_tn_frmReceivingsTranInquiry = Applications.ProjectAccounting.Forms.PopInquiryReceivingsEntry
                CO_tnReceivingsTranInquiry = CO_tn_frmReceivingsTranInquiry.PopInquiryReceivingsEntry
                CO_tn_frmReceivingsItemDetailInq = Applications.ProjectAccounting.Forms.PopInquiryRecItemDetail
                CO_tnReceivingsItemDetailInqWindow = CO_tn_frmReceivingsItemDetailInq.PopInquiryReceivingsItemDetail
                CO_tn_frmPOInquirySerialLot = Applications.Dynamics.Forms.PopInquirySerialLot
                CO_tnPOInquirySerialLotWindow = CO_tn_frmPOInquirySerialLot.PopInquirySerialLot
                CO_tn_frmPurchasingInvoiceInq = Applications.ProjectAccounting.Forms.PopInquiryInvoiceEntry
                CO_tnPurchasingInvoiceInqWindow = CO_tn_frmPurchasingInvoiceInq.PopInquiryInvoiceEntry
                CO_tn_frmPODistributionInquiry = Applications.Dynamics.Forms.PopInquiryDistribution
                CO_tnPODistributionInqWindow = CO_tn_frmPODistributionInquiry.PopInquiryDistribution
                CO_tn_frmReceivables = Applications.ProjectAccounting.Forms.RmSalesEntry
                CO_tnReceivablesWindow = CO_tn_frmReceivables.RmSalesEntry
                CO_tn_frmReceivablesInquiry = Applications.Dynamics.Forms.RmSalesInquiry
                CO_tnReceivablesInquiryWindow = CO_tn_frmReceivablesInquiry.RmSalesInquiry
                CO_tn_frmRMCashApply = Applications.ProjectAccounting.Forms.RmCashApply
                CO_tnRMCashApplyWindow = CO_tn_frmRMCashApply.RmApplyDocument
                ' The applied-document scroll is taken from the cash apply window bound on the
                ' line above.
                CO_tnRMApplyDetailWindow = CO_tnRMCashApplyWindow.RmAppliedDocumentScroll
                CO_tn_frmRMBatch = Applications.ProjectAccounting.Forms.RmBatchEntry
                CO_tnRMBatchWindow = CO_tn_frmRMBatch.RmBatchEntry
                CO_tn_frmRMCashReceipts = Applications.ProjectAccounting.Forms.RmCashReceipts
                CO_tnRMCashReceiptsWindow = CO_tn_frmRMCashReceipts.RmCashReceipts
                CO_tn_frmPAExpense = Applications.ProjectAccounting.Forms.PaEmployeeExpenseEntry
                CO_tnPAExpenseWindow = CO_tn_frmPAExpense.PaEmployeeExpenseEntry
                CO_tn_frmPATimeSheet = Applications.ProjectAccounting.Forms.PaTimesheetEntry
                CO_tnPATimeSheetWindow = CO_tn_frmPATimeSheet.PaTimesheetEntry
                CO_tn_frmPAMiscLog = Applications.ProjectAccounting.Forms.PaMiscellaneousLogEntry
                CO_tnPAMiscLogWindow = CO_tn_frmPAMiscLog.PaMiscellaneousLogEntry
                CO_tn_frmEmployee = Applications.ProjectAccounting.Forms.UprEmployeeMnt
                CO_tnEmployeeWindow = CO_tn_frmEmployee.UprEmployeeMnt
                ' The employee form supplies two windows, the main maintenance window and the
                ' address window, and both are kept in separate shared fields.
                CO_tnEmployeeAddressWindow = CO_tn_frmEmployee.UprEmployeeMntAddress
                CO_tn_frmPAInventoryTransfer = Applications.ProjectAccounting.Forms.PaInventoryTransferEntry
                CO_tnPAInventoryTransferWindow = CO_tn_frmPAInventoryTransfer.PaInventoryTransferEntry
            End If

            ' All three delegates are created before any menu entry is added. A failure while
            ' creating them therefore leaves none of the three paste entries registered.
            If CO_tgpProjectAccounting = True And CO_EnabledCopyPaste = True And CO_rFeatureCopyPaste = True Then
                CO_tnPAExpense_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_PAExpensePaste)
                CO_tnPAMiscLog_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_PAMiscLogPaste)
                CO_tnPAInvXfer_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_PAInvTransferPaste)

                CO_tn_frmPAExpense.AddMenuHandler(CO_tnPAExpense_PasteHandler, "Paste", "Edit")
                CO_tn_frmPAMiscLog.AddMenuHandler(CO_tnPAMiscLog_PasteHandler, "Paste", "Edit")
                ' Each paste menu entry is attached to the form whose entry window the matching
                ' paste handler is named for.
                CO_tn_frmPAInventoryTransfer.AddMenuHandler(CO_tnPAInvXfer_PasteHandler, "Paste", "Edit")
            End If
        Catch ex As Exception
            MessageBox.Show("Error Turning On Project Accounting Specific Details: " & ex.Message, CO_tgpTGP)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the Field Service and Project Accounting methods, this method checks no module flag.
    ''' The HR and Time &amp; Attendance forms are bound on every call, and the paste and elastic
    ''' blocks depend only on their enabled and feature flags.
    ''' </summary>
    Public Shared Sub CO_TurnOnHumanResources()
        Try
            '****************************************
            '*  Human Resources
            '****************************************
            CO_tn_frmHRApplicant = Applications.HumanResources.Forms.HrApplicant
            ' Some of these HR forms, such as applicant costs, education, hire, interviews and
            ' offers, are only stored as forms here; no window is read from them in this method.
            CO_tn_frmHPApplicantCost = Applications.HumanResources.Forms.HrApplicantCosts
            CO_tn_frmHRApplicantEducation = Applications.HumanResources.Forms.HrApplicantEducation
            CO_tn_frmHRApplicantHire = Applications.HumanResources.Forms.HrApplicantHire
            CO_tn_frmHRApplicantInterviews = Applications.HumanResources.Forms.HrApplicantInterviewAreas
            CO_tn_frmHRApplicantOffers = Applications.HumanResources.Forms.HrApplicantOffer
            CO_tn_frmHRDiscipline = Applications.HumanResources.Forms.HrDisciplineV2
            CO_tnHRApplicantWindow = CO_tn_frmHRApplicant.HrApplicantTracking
            CO_tnHRDisciplineWindow = CO_tn_frmHRDiscipline.HrDiscipline

            '****************************************
            '*  Time & Attendance
            '****************************************
            CO_tn_frmTAAttendanceTransactionEntry = Applications.HumanResources.Forms.TaTransactionEntry
            ' Each Time & Attendance window is read from the form assigned just before it, so each
            ' pair must keep its order.
            CO_tnTAAttendanceTransactionEntryWindow = CO_tn_frmTAAttendanceTransactionEntry.TaTransactionEntry
            CO_tn_frmTAEmployeeAttendanceMaint = Applications.HumanResources.Forms.TaEmployeeMntPayType
            CO_tnTAEmployeeAttendanceMaintWindow = CO_tn_frmTAEmployeeAttendanceMaint.TaEmployeeMntPayType

            ' Paste here covers only the two Time & Attendance forms; none of the HR forms get a
            ' paste entry.
            If CO_EnabledCopyPaste And CO_rFeatureCopyPaste Then
                '****************************************
                '*  Time & Attendance
                '****************************************
                CO_tnAttendanceTransactionEntry_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_AttendanceTransactionEntryPaste)
                CO_tn_frmTAAttendanceTransactionEntry.AddMenuHandler(CO_tnAttendanceTransactionEntry_PasteHandler, "Paste", "Edit")

                CO_tnEmployeeAttendanceMaint_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_EmployeeAttendanceMaintPaste)
                CO_tn_frmTAEmployeeAttendanceMaint.AddMenuHandler(CO_tnEmployeeAttendanceMaint_PasteHandler, "Paste", "Edit")

            End If

            '****************************************
            '*  Human Resources Specific - Elastic
            '****************************************
            If CO_EnabledElastic And CO_rFeatureElastic Then

                ' Applicant and discipline each get an "Extension Maintenance" menu entry and
                ' their own display, open and save handlers.
                CO_tnHRApplicant_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ApplicantOperations)
                CO_tn_frmHRApplicant.AddMenuHandler(CO_tnHRApplicant_ExtHandler, "Extension Maintenance", "Utilities")

                AddHandler CO_tnHRApplicantWindow.ApplicantNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplicant_DisplayRecord
                AddHandler CO_tnHRApplicantWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplicant_OpenElastic
                ' Save is hooked through a Change on the SaveRecord field rather than a button
                ' click, so the handler runs when that field's value changes.
                AddHandler CO_tnHRApplicantWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplicant_Save

                CO_tnHRDiscipline_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_DisciplineOperations)
                CO_tn_frmHRDiscipline.AddMenuHandler(CO_tnHRDiscipline_ExtHandler, "Extension Maintenance", "Utilities")

                ' Discipline records are keyed by both employee id and entry number. Both fields
                ' feed the same DisplayRecord handler, so changing either one refreshes the
                ' extension data.
                AddHandler CO_tnHRDisciplineWindow.EmpId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnDiscipline_DisplayRecord
                AddHandler CO_tnHRDisciplineWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnDiscipline_OpenElastic
                AddHandler CO_tnHRDisciplineWindow.EntryNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnDiscipline_DisplayRecord
                AddHandler CO_tnHRDisciplineWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnDiscipline_Save

                ' BeforeModalDialog triggers let the handlers respond when either window is about
                ' to show a modal dialog.
                AddHandler CO_tnHRApplicantWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplicant_BeforeDialog
                AddHandler CO_tnHRDisciplineWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnDiscipline_BeforeDialog
                ' Here the close triggers are attached to the windows, whereas the Field Service
                ' close triggers are attached to the forms.
                AddHandler CO_tnHRApplicantWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseHRApplicationExtensionWindow
                AddHandler CO_tnHRDisciplineWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseHRDisciplineExtensionWindow

            End If

        Catch ex As Exception
            ' The failure is reported the same way as in the other TurnOn methods, with CO_tgpTGP
            ' as the caption.
            Dim msgResult As DialogResult = MessageBox.Show("Error Turning On Human Resources Specific Details: " & ex.Message, CO_tgpTGP)
        End Try
    End Sub

#End Region


End Class

End Namespace
