' Runs once per arming of a shared delay timer to attach an extension form to the host window
' recorded in CO_DelayedWindowTitle, then loads that form with the keys of the record the host
' window is showing. The tick handler first stops the timer and strips a read-only marker from the
' recorded title. It then matches the cleaned title against a set of window-title constants. For
' most titles it calls CO_ExtendWindow with the matching extension form and, when the host
' window's key fields are filled, CO_DisplayRecord with up to six string keys taken from that
' window's fields, scrolls or table buffers; a few titles are handed to separate routines, and
' unmatched titles are ignored. The handler depends on shared state set elsewhere: the title, the
' closing flag, the timer and the window and form references named in each case.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Bridge
Imports System.ServiceModel
Imports System.Data.SqlClient

Imports SAXSS = Microsoft.Office.Interop.Excel
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "CO_tmrDelayExtend_Tick"
    ''' <summary>
    ''' Matches the EventHandler signature (Object, EventArgs), so it can be wired as the timer's
    ''' tick handler; neither argument is read. It works as a one-shot: it disables its own timer
    ''' before doing any work, so each arming gives at most one pass through the Select, and a
    ''' failure inside the Select is not retried.
    ''' </summary>
    Public Shared Sub CO_tmrDelayExtend_Tick(ByVal e As System.Object, ByVal g As System.EventArgs)
        Try
            ' When the closing flag is set, the handler leaves before touching the timer, so the
            ' timer keeps its Enabled and Interval values and nothing is extended during shutdown.
            If CO_GPIsClosing Then Exit Sub  '2022-01-12
            ' Interval is reset to 100 before the timer is stopped, so the next caller that sets
            ' Enabled to True gets that delay unless it changes Interval first. For the standard
            ' .NET timers the value is in milliseconds.
            CO_tmrDelayExtend.Interval = 100
            ' Stopping the timer here, before any window work, keeps the tick from firing again
            ' while a slow CO_ExtendWindow or CO_DisplayRecord call is still running.
            CO_tmrDelayExtend.Enabled = False

            ' A window opened read-only carries the marker in its title, so removing it lets one
            ' Case match both modes; for example "X - Read-Only" becomes "X". Replace removes
            ' every occurrence anywhere in the string, and the result is written back to the
            ' shared field, so later readers also see the title without the marker.
            CO_DelayedWindowTitle = Replace(CO_DelayedWindowTitle, " - Read-Only", "")

            ' Any exception thrown while extending a window or reading its fields is caught and
            ' dropped by the empty Catch below, and the tick ends quietly. Because the timer is
            ' already disabled, the window stays unextended or unfilled until something arms the
            ' timer again.
            Try
                ' A string Select Case matches exact titles only, with case sensitivity set by the
                ' project's Option Compare setting. Each standard case follows one pattern:
                ' CO_ExtendWindow(title, form) first, then CO_DisplayRecord(form, False, k1..k6),
                ' with unused key slots passed as "". Keys are positional, so a new case must put
                ' each value in the slot its form expects.
                Select Case CO_DelayedWindowTitle


                    Case CO_sWNCompanySetup
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtCompany)
                        ' Company setup has no guard and always displays a record, keyed by the
                        ' intercompany ID from Dynamics.Globals rather than by a field of the
                        ' window.
                        CO_DisplayRecord(CO_fExtCompany, False, Dynamics.Globals.IntercompanyId.Value, "", "", "", "", "")

                    Case CO_sWNInternetAddress
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInternetAddress)
                        ' This case is also unguarded: the three keys come from LocalMasterType,
                        ' MasterId and AddressCode, and they are passed through even when empty.
                        CO_DisplayRecord(CO_fExtInternetAddress, False, CO_tnInternetAddressWindow.LocalMasterType.Value.ToString, CO_tnInternetAddressWindow.MasterId.Value.ToString, CO_tnInternetAddressWindow.AddressCode.Value.ToString, "", "", "")

                    Case CO_sWNAccountMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtActMaint)
                        ' Most cases use this guard: the record is displayed only when the key
                        ' field, converted to text and trimmed, is non-empty. A blank window
                        ' therefore gets the extension form but no record load.
                        If CO_tnActMaintWindow.AccountNumberCs.Value.ToString.Trim <> "" Then
                            ' CO_CompositeToAccount converts the composite account field into an
                            ' account value, which is then turned into text and passed as the only
                            ' key.
                            CO_DisplayRecord(CO_fExtActMaint, False, CO_CompositeToAccount(CO_tnActMaintWindow.AccountNumberCs.Value).ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNGLSegment
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtGLSegment)
                        If CO_tnGLSegmentWindow.SegmentId.Value.ToString.Trim <> "" Then
                            ' Two keys are passed, segment ID and segment number. Only the ID is
                            ' checked, so the number is passed as whatever text its field holds.
                            CO_DisplayRecord(CO_fExtGLSegment, False, CO_tnGLSegmentWindow.SegmentId.Value.ToString, CO_tnGLSegmentWindow.SegmentNumber.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNTransactionEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtJEntry)
                        ' The journal number is an Integer, so its empty state is 0 rather than a
                        ' blank string; 0 means no journal is loaded, and the display is skipped.
                        Dim tmpJournal As Integer = CO_tnJEWindow.JournalEntry.Value
                        If tmpJournal <> 0 Then
                            ' The second and third keys, account index and sequence line, come
                            ' from the transaction scroll's current row, so the record shown
                            ' follows the line that has focus when the timer fires.
                            CO_DisplayRecord(CO_fExtJEntry, False, CO_tnJEWindow.JournalEntry.Value.ToString, CO_tnJEWindow.TransactionScroll.AccountIndex.Value.ToString, CO_tnJEWindow.TransactionScroll.SequenceLine.Value.ToString, "", "", "")
                        End If

                    Case CO_sWNJEInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtJEntry_I)
                        Dim tmpJournal As Integer = CO_tnJE_I_Window.JournalEntry.Value
                        If tmpJournal <> 0 Then
                            ' Unlike the entry window, the inquiry scroll exposes an account
                            ' number rather than an index. The index is derived with
                            ' CO_CompositeToAccount followed by CO_GetAccountIndex and passed as
                            ' the second key.
                            CO_DisplayRecord(CO_fExtJEntry_I, False, CO_tnJE_I_Window.JournalEntry.Value.ToString, CO_GetAccountIndex(CO_CompositeToAccount(CO_tnJE_I_Window.TransactionScroll.AccountNumber.Value)), CO_tnJE_I_Window.TransactionScroll.SequenceLine.Value.ToString, "", "", "")
                        End If

                    Case CO_sWNCustomerMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtCustomer)
                        If CO_tnCustomerWindow.CustomerNumber.Value.Trim <> "" Then
                            ' The customer number is read as a string and trimmed before it is
                            ' passed, so leading and trailing spaces are removed; most other cases
                            ' pass the untrimmed value after a trimmed check.
                            CO_DisplayRecord(CO_fExtCustomer, False, CO_tnCustomerWindow.CustomerNumber.Value.Trim, "", "", "", "", "")
                        End If

                    Case CO_sWNCustomerInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtCustomerInquiry)
                        If CO_tnCustomerInquiryWindow.CustomerNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtCustomerInquiry, False, CO_tnCustomerInquiryWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNItemInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtItemInquiry)
                        If CO_tnItemInquiryWindow.ItemNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtItemInquiry, False, CO_tnItemInquiryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNLotNumberInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtLotNumberInquiry)
                        If CO_tnLotNumberInquiryWindow.ItemNumber.Value.ToString.Trim <> "" Then
                            ' The second key is the lot number on the inquiry scroll's current
                            ' row. It is passed unchecked, because only the item number is tested.
                            CO_DisplayRecord(CO_fExtLotNumberInquiry, False, CO_tnLotNumberInquiryWindow.ItemNumber.Value.ToString, CO_tnLotNumberInquiryWindow.IvLotNumberInquiryScroll.LotNumber.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNSerialNumberInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSerialNumberInquiry)
                        If CO_tnSerialNumberInquiryWindow.ItemNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtSerialNumberInquiry, False, CO_tnSerialNumberInquiryWindow.ItemNumber.Value.ToString, CO_tnSerialNumberInquiryWindow.IvSerialNumberInquiryScroll.SerialNumber.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNVendorInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtVendorInquiry)
                        If CO_tnVendorInquiryWindow.VendorId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtVendorInquiry, False, CO_tnVendorInquiryWindow.VendorId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNEmployeeInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtEmployeeInquiry)
                        If CO_tnEmployeeInquiryWindow.EmployeeId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtEmployeeInquiry, False, CO_tnEmployeeInquiryWindow.EmployeeId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNCustomerAddressMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtCustAddr)
                        ' This is a two-part key, so both customer number and address code must be
                        ' non-blank. VB's And does not short-circuit, so both fields are read
                        ' every time.
                        If CO_tnCustAddrWindow.CustomerNumber.Value.ToString.Trim <> "" And CO_tnCustAddrWindow.AddressCode.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtCustAddr, False, CO_tnCustAddrWindow.CustomerNumber.Value.ToString, CO_tnCustAddrWindow.AddressCode.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNEmployeeMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtEmployee)
                        If CO_tnEmployeeWindow.EmployeeId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtEmployee, False, CO_tnEmployeeWindow.EmployeeId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNEmployeeDeduction
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtEmployeeDeduction)
                        If CO_tnEmployeeDeductionWindow.EmployeeId.Value.ToString.Trim <> "" Then
                            ' Keys are the employee and the deduction code, and only the employee
                            ' is checked; the benefit case below uses the same layout with the
                            ' benefit code.
                            CO_DisplayRecord(CO_fExtEmployeeDeduction, False, CO_tnEmployeeDeductionWindow.EmployeeId.Value.ToString, CO_tnEmployeeDeductionWindow.Deduction.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNEmployeeBenefit
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtEmployeeBenefit)
                        If CO_tnEmployeeBenefitWindow.EmployeeId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtEmployeeBenefit, False, CO_tnEmployeeBenefitWindow.EmployeeId.Value.ToString, CO_tnEmployeeBenefitWindow.Benefit.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNSalesProspectMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtProspects)
                        If CO_tnProspectsWindow.ProspectId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtProspects, False, CO_tnProspectsWindow.ProspectId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNCustomerItemMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtCustomerItem)
                        If CO_tnCustomerItemWindow.CustomerNumber.Value.ToString.Trim <> "" And CO_tnCustomerItemWindow.CustomerItemNumber.Value.ToString.Trim <> "" Then
                            ' The guard tests CustomerNumber and CustomerItemNumber, while the
                            ' second key passed is the window's ItemNumber field.
                            CO_DisplayRecord(CO_fExtCustomerItem, False, CO_tnCustomerItemWindow.CustomerNumber.Value.ToString, CO_tnCustomerItemWindow.ItemNumber.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNSalespersonMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSalesPrs)
                        If CO_tnSalesPersonWindow.SalespersonId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtSalesPrs, False, CO_tnSalesPersonWindow.SalespersonId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNSalesTerritoryMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtTerritory)
                        If CO_tnTerritoryWindow.SalesTerritory.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtTerritory, False, CO_tnTerritoryWindow.SalesTerritory.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNSalesTransactionEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSOPEntry)
                        If CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString.Trim <> "" And CO_tnSOPEntryWindow.SopNumber.Value.ToString.Trim <> "" Then
                            ' Six keys are passed: SOP type, SOP number, customer, the focused
                            ' line's item number and line sequence, and a master number looked up
                            ' by CO_GetSOPMasterNumber. The type text is converted with CInt; if
                            ' it is not numeric, CInt throws, the inner Catch swallows the
                            ' exception and no record is displayed.
                            CO_DisplayRecord(CO_fExtSOPEntry, False, CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_tnSOPEntryWindow.SopNumber.Value.ToString, CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, CStr(CO_GetSOPMasterNumber(CInt(CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString), CO_tnSOPEntryWindow.SopNumber.Value.ToString)))
                        End If

                    Case CO_sWNSalesSerialEntry
                        ' Serial entry is extended, but no record is displayed for it here.
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSOPSerial)

                    Case CO_sWNSalesTransactionInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSOPInquiry)
                        If CO_tnSOPInquiryWindow.SopType.Value.ToString.Trim <> "" And CO_tnSOPInquiryWindow.SopNumber.Value.ToString.Trim <> "" Then
                            ' Same six-key layout as sales transaction entry, except the type
                            ' comes from the inquiry window's SopType field instead of
                            ' SopTypeDatabase.
                            CO_DisplayRecord(CO_fExtSOPInquiry, False, CO_tnSOPInquiryWindow.SopType.Value.ToString, CO_tnSOPInquiryWindow.SopNumber.Value.ToString, CO_tnSOPInquiryWindow.CustomerNumber.Value.ToString, CO_tnSOPInquiryWindow.LineScroll.ItemNumber.Value.ToString, CO_tnSOPInquiryWindow.LineScroll.LineItemSequence.Value.ToString, CStr(CO_GetSOPMasterNumber(CInt(CO_tnSOPInquiryWindow.SopType.Value.ToString), CO_tnSOPInquiryWindow.SopNumber.Value.ToString)))
                        End If

                    Case CO_sWNPayablesTransactionEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtPayables)
                        If CO_tnPayablesWindow.DocumentType.Value.ToString.Trim <> "" And CO_tnPayablesWindow.VoucherNumberWork.Value.ToString.Trim <> "" Then
                            ' Keys are document type, voucher number and vendor. The vendor is
                            ' passed even though only the first two are checked.
                            CO_DisplayRecord(CO_fExtPayables, False, CO_tnPayablesWindow.DocumentType.Value.ToString, CO_tnPayablesWindow.VoucherNumberWork.Value.ToString, CO_tnPayablesWindow.VendorId.Value.ToString, "", "", "")
                        End If

                    Case CO_sWNPayablesTransactionEntryDist
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtPayablesDist)
                        If CO_tnPayablesDistWindow.DocumentType.Value.ToString.Trim <> "" And CO_tnPayablesDistWindow.VoucherNumber.Value.ToString.Trim <> "" Then
                            ' The third key is the distribution scroll's account converted by
                            ' CO_CompositeToAccount. The fourth is the distribution sequence read
                            ' from the form's PmDistributionWorkOpen table buffer rather than from
                            ' a window field, so it reflects whichever row that buffer holds when
                            ' the timer fires.
                            CO_DisplayRecord(CO_fExtPayablesDist, False, CO_tnPayablesDistWindow.DocumentType.Value.ToString, CO_tnPayablesDistWindow.VoucherNumber.Value.ToString, CO_CompositeToAccount(CO_tnPayablesDistWindow.DistributionScroll.DistributionAccountNumber.Value), CO_tn_frmPayablesDist.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString, "", "")
                        End If

                    Case CO_sWNEditPayablesCheckBatch
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtEditPayablesCheckBatch)
                        If CO_tnEditPayablesCheckBatchWindow.BatchNumber.Value.Trim <> "" Then
                            ' Batch, vendor and voucher are string fields trimmed directly. The
                            ' vendor comes from the window's Vendors group and the voucher from
                            ' its Debits group, and only the batch is checked.
                            CO_DisplayRecord(CO_fExtEditPayablesCheckBatch, False, CO_tnEditPayablesCheckBatchWindow.BatchNumber.Value.Trim, CO_tnEditPayablesCheckBatchWindow.Vendors.VendorId.Value.Trim, CO_tnEditPayablesCheckBatchWindow.Debits.VoucherNumber.Value.Trim, "", "", "")
                        End If

                    Case CO_sWNVendorMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtVendor)
                        If CO_tnVendorWindow.VendorId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtVendor, False, CO_tnVendorWindow.VendorId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNVendorAddressMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtVendAddr)
                        If CO_tnVendAddrWindow.VendorId.Value.ToString.Trim <> "" And CO_tnVendAddrWindow.AddressCode.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtVendAddr, False, CO_tnVendAddrWindow.VendorId.Value.ToString, CO_tnVendAddrWindow.AddressCode.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNPurchaseOrderEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtPOEntry)
                        If CO_tnPOEntryWindow.PoNumber.Value.ToString.Trim <> "" And CO_tnPOEntryWindow.VendorId.Value.ToString.Trim <> "" Then
                            ' Five keys are passed: PO number, vendor, the focused line's item
                            ' number and line number, and the window's Ord field in the fifth
                            ' slot.
                            CO_DisplayRecord(CO_fExtPOEntry, False, CO_tnPOEntryWindow.PoNumber.Value.ToString, CO_tnPOEntryWindow.VendorId.Value.ToString, CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, CO_tnPOEntryWindow.Ord.Value.ToString, "")
                        End If

                    Case CO_sWNReceivingsTransactionEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtRecTran)
                        ' PopType is used only in the guard. It is not passed to CO_DisplayRecord,
                        ' whose keys are receipt number, vendor, item and receipt line number.
                        If CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString.Trim <> "" And CO_tnReceivingsWindow.PopType.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtRecTran, False, CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString, CO_tnReceivingsWindow.VendorId.Value.ToString, CO_tnReceivingsWindow.LineScroll.ItemNumber.Value.ToString, CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "")
                        End If


                    Case CO_sWNRecLotTransactionEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtRecLot)
                        ' These guards compare without Trim, so a field holding only spaces passes
                        ' and the display still runs. Keys come from the window's
                        ' PopReceiptLineData group, its item number and the selected row of
                        ' SelectedScroll.
                        If CO_tnPOPLotWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString <> "" And CO_tnPOPLotWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString <> "" Then
                            CO_DisplayRecord(CO_fExtRecLot, False, CO_tnPOPLotWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString, CO_tnPOPLotWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString, CO_tnPOPLotWindow.ItemNumber.Value.ToString, CO_tnPOPLotWindow.SelectedScroll.SerialLotNumber.Value.ToString, "", "")
                        End If

                    Case CO_sWNPOInquirySerialLot
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtPOInquirySerialLot)
                        If CO_tnPOInquirySerialLotWindow.PopReceiptNumber.Value.ToString <> "" And CO_tnPOInquirySerialLotWindow.ItemNumber.Value.ToString <> "" Then
                            ' The second key slot is passed as "", which keeps the item number in
                            ' the third slot and the serial/lot number in the fourth, the same
                            ' slots the receivings lot case uses for those values.
                            CO_DisplayRecord(CO_fExtPOInquirySerialLot, False, CO_tnPOInquirySerialLotWindow.PopReceiptNumber.Value.ToString, "", CO_tnPOInquirySerialLotWindow.ItemNumber.Value.ToString, CO_tnPOInquirySerialLotWindow.SerialLotScroll.SerialLotNumber.Value.ToString, "", "")
                        End If


                    Case CO_sWNRecSerialTransactionEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtRecSerial)
                        If CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString <> "" And CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString <> "" Then
                            ' Same layout as the receivings lot case, with the selected serial's
                            ' sequence number added in the fifth slot.
                            CO_DisplayRecord(CO_fExtRecSerial, False, CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString, CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString, CO_tnPopSerialWindow.ItemNumber.Value.ToString, CO_tnPopSerialWindow.SelectedScroll.SerialLotNumber.Value.ToString, CO_tnPopSerialWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString, "")
                        End If

                    Case CO_sWNItemMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtItem)
                        If CO_tnItemWindow.ItemNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtItem, False, CO_tnItemWindow.ItemNumber.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNBillOfMaterials
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtBOM)
                        If CO_tnBillOfMaterialsWindow.ItemNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtBOM, False, CO_tnBillOfMaterialsWindow.ItemNumber.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNAssemblyEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtAssembly)
                        If CO_tnAssemblyEntryWindow.TrxId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtAssembly, False, CO_tnAssemblyEntryWindow.TrxId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNAssemblyInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtAssemblyInq)
                        If CO_tnAssemblyInquiryWindow.TrxId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtAssemblyInq, False, CO_tnAssemblyInquiryWindow.TrxId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNSYPaymentTerms
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSYPaymentTerms)
                        If CO_tnSYPaymentTermsWindow.PaymentTermsId.Value.ToString.Trim <> "" Then
                            ' Here the key is trimmed before being passed, matching the trimmed
                            ' guard.
                            CO_DisplayRecord(CO_fExtSYPaymentTerms, False, CO_tnSYPaymentTermsWindow.PaymentTermsId.Value.ToString.Trim, "", "", "", "", "")
                        End If

                    Case CO_sWNSiteMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSite)
                        If CO_tnSiteWindow.LocationCode.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtSite, False, CO_tnSiteWindow.LocationCode.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNItemResourcePlanning
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtItemRP)
                        If CO_tnItemResourcePlanningWindow.ItemNumber.Value.ToString.Trim <> "" Then
                            ' Four keys are passed: item, site, buyer and planner from the window.
                            ' Only the item is checked.
                            CO_DisplayRecord(CO_fExtItemRP, False, CO_tnItemResourcePlanningWindow.ItemNumber.Value.ToString, CO_tnItemResourcePlanningWindow.LocationCode.Value.ToString, CO_tnItemResourcePlanningWindow.BuyerId.Value.ToString, CO_tnItemResourcePlanningWindow.LocalPlanner.Value.ToString, "", "")
                        End If

                    Case CO_sWNRMAEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtRMAEntryUpdate)
                        If CO_tnRMAEntryUpdateWindow.ReturnDocumentId.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtRMAEntryUpdate, False, CO_tnRMAEntryUpdateWindow.ReturnDocumentId.Value.ToString, "", "", "", "", "")
                        End If

                    Case CO_sWNInTransit
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInTransit)
                        If CO_tnInTransitEntryWindow.DocumentNumber.Value.ToString.Trim <> "" Then
                            ' The guard checks DocumentNumber, but the first key passed is
                            ' OrderDocumentId. Transfer-from site, site, the focused line's item
                            ' and its line sequence follow.
                            CO_DisplayRecord(CO_fExtInTransit, False, CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString, CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString, CO_tnInTransitEntryWindow.LocationCode.Value.ToString, CO_tnInTransitEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "")
                        End If

                    Case CO_sWNEquipmentMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtEquipmentMaint)
                        If CO_tnEquipmentMaintWindow.EquipmentId.Value.ToString.Trim <> "" Then
                            ' This is the only case here that fills all six key slots: equipment,
                            ' item, customer, vendor, service area and technician. Only the
                            ' equipment ID is checked.
                            CO_DisplayRecord(CO_fExtEquipmentMaint, False, CO_tnEquipmentMaintWindow.EquipmentId.Value.ToString, CO_tnEquipmentMaintWindow.ItemNumber.Value.ToString, CO_tnEquipmentMaintWindow.CustomerNumber.Value.ToString, CO_tnEquipmentMaintWindow.VendorId.Value.ToString, CO_tnEquipmentMaintWindow.ServiceArea.Value.ToString, CO_tnEquipmentMaintWindow.TechId.Value.ToString)
                        End If

                    Case CO_sWNItemQuantitiesMaintenance
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtItemQuantities)
                        If CO_tnItemQuantitiesWindow.ItemNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtItemQuantities, False, CO_tnItemQuantitiesWindow.ItemNumber.Value.ToString, CO_tnItemQuantitiesWindow.LocationCode.Value.ToString, "", "", "", "")
                        End If

                    Case CO_sWNItemTransactionEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransaction)
                        If CO_tnInvTransactionWindow.IvDocumentType.Value.ToString.Trim <> "" And CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtInvTransaction, False, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")
                        End If

                    Case CO_sWNInvTransactionLot
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransactionLot)
                        ' Lot entry is guarded and keyed by the parent item transaction window,
                        ' CO_tnInvTransactionWindow, not by the lot window itself. Only the fifth
                        ' and sixth keys, the selected lot number and its sequence, come from the
                        ' lot window.
                        If CO_tnInvTransactionWindow.IvDocumentType.Value.ToString.Trim <> "" And CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtInvTransactionLot, False, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, CO_tnInvTransactionLotsWindow.IvTransactionLotSelected.SerialLotNumber.Value.ToString, CO_tnInvTransactionLotsWindow.IvTransactionLotSelected.SerialLotSeqNumber.Value.ToString)
                        End If

                    Case CO_sWNInvTransactionSerial
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransactionSerial)
                        If CO_tnInvTransactionWindow.IvDocumentType.Value.ToString.Trim <> "" And CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString.Trim <> "" Then
                            ' The serial variant puts the trimmed selected-serials field in the
                            ' fourth slot in place of the line sequence and passes no fifth or
                            ' sixth key.
                            CO_DisplayRecord(CO_fExtInvTransactionSerial, False, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionSerialsWindow.LocalSerialNumbersSelected.Value.ToString.Trim, "", "")
                        End If

                    Case CO_sWNItemTransferEntry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransfer)
                        If CO_tnInvTransferWindow.IvDocumentType.Value.ToString.Trim <> "" And CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString.Trim <> "" Then
                            CO_DisplayRecord(CO_fExtInvTransfer, False, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "")
                        End If

                    Case CO_sWNInvTransferLot
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransferLot)
                        If CO_tnInvTransferWindow.IvDocumentType.Value.ToString.Trim <> "" And CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString.Trim <> "" Then
                            ' Transfer lot uses the same layout as item transaction lot, taking
                            ' fields from the parent transfer window plus the trimmed number and
                            ' sequence of the selected lot.
                            CO_DisplayRecord(CO_fExtInvTransferLot, False, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, CO_tnInvTransferLotsWindow.IvTransferSelected.SerialLotNumber.Value.ToString.Trim, CO_tnInvTransferLotsWindow.IvTransferSelected.SerialLotSeqNumber.Value.ToString.Trim)
                        End If

                    Case CO_sWNInvTransferSerial
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransferSerial)
                        If CO_tnInvTransferWindow.IvDocumentType.Value.ToString.Trim <> "" And CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString.Trim <> "" Then
                            ' As with transaction serials, the fourth slot carries the
                            ' selected-serials field, so the line sequence is not passed.
                            CO_DisplayRecord(CO_fExtInvTransferSerial, False, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferSerialsWindow.LocalSerialNumbersSelected.Value.ToString.Trim, "", "")
                        End If


                    Case CO_sWNItemTransInquiry
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransInq)
                        ' The inquiry cases check only the document number, and without Trim. The
                        ' document type is passed but not checked.
                        If CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString <> "" Then
                            CO_DisplayRecord(CO_fExtInvTransInq, False, CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString, CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")
                        End If

                    Case CO_sWNInvTransInquiryLot
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransInquiryLot)
                        If CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString <> "" Then
                            CO_DisplayRecord(CO_fExtInvTransInquiryLot, False, CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString, CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, CO_tnInvTransInquiryLotsWindow.IvTransactionInquiryLotsScroll.SerialLotNumber.Value.ToString, CO_tnInvTransInquiryLotsWindow.IvTransactionInquiryLotsScroll.SerialLotSeqNumber.Value.ToString)
                        End If

                    Case CO_sWNInvTransInquirySerial
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtInvTransInquirySerial)
                        If CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString <> "" Then
                            ' The serial number is passed as the field's own Value, with no
                            ' ToString or Trim.
                            CO_DisplayRecord(CO_fExtInvTransInquirySerial, False, CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString, CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, CO_tnInvTransInquirySerialsWindow.IvTransactionInquirySerialsScroll.SerialLotNumber.Value, "")
                        End If

                    Case CO_sWNSiteBinMaint
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtSiteBinMaint)
                        If CO_tnSiteBinMaintWindow.LocationCode.Value.Trim <> "" Then
                            ' The location code and the focused bin row are trimmed string values
                            ' passed as the first two keys.
                            CO_DisplayRecord(CO_fExtSiteBinMaint, False, CO_tnSiteBinMaintWindow.LocationCode.Value.Trim, CO_tnSiteBinMaintWindow.LineScroll.Bin.Value.Trim, "", "", "", "")
                        End If

                    Case CO_sWNUserSetup
                        CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtUserSetup)
                        ' The user ID check has no Trim, unlike most cases.
                        If CO_tnUserSetupWindow.UserId.Value.ToString <> "" Then
                            CO_DisplayRecord(CO_fExtUserSetup, False, CO_tnUserSetupWindow.UserId.Value.ToString, "", "", "", "", "")
                        End If

                    ' The collections window is handed entirely to CO_tmrDelayExtendCollections,
                    ' which is called with no arguments; this case does not call CO_ExtendWindow.
                    Case CO_sWNCollectionsMaint
                        '2023-05-16 if is hyperlinked collections window, set DelayedCollections
                        CO_tmrDelayExtendCollections()

                    ' This window is handed entirely to CO_tmrDelayExtendAnalyticalAccounting,
                    ' also with no arguments.
                    Case CO_sWNAATrxDimCodeMnt
                        '2022-04-19
                        CO_tmrDelayExtendAnalyticalAccounting()

                    ' Several manufacturing titles share one branch, and the cleaned title is
                    ' passed so that CO_tmrDelayManufacturing receives the specific window.
                    Case CO_sWNMOEntry, CO_sWNMRPItemInquiry, CO_sWNMRPWorkbench, CO_sWNMFGBillOfMaterialsView, CO_sWNMFGBillOfMaterialsEntry
                        '2023-07-04 move these windows to Manufacturing as hyperlinked window - should be same as ON BEFORE eDictionary window 
                        CO_tmrDelayManufacturing(CO_DelayedWindowTitle)


                    ' The two human-resources titles follow the same pattern, each passed with its
                    ' title to CO_tmrDelayHumanResources.
                    Case CO_sWNHRApplicant, CO_sWNHRDiscipline
                        CO_tmrDelayHumanResources(CO_DelayedWindowTitle)

                    ' Any other title is ignored: the timer stays disabled, and nothing is
                    ' extended or displayed.
                    Case Else

                End Select

            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its stack trace. The inner
            ' Catch absorbs everything inside the Select, so only failures in the opening steps
            ' reach the caller: reading the closing flag, setting the timer or cleaning the title.
            Throw
        End Try
    End Sub


#End Region

End Class
End Namespace
