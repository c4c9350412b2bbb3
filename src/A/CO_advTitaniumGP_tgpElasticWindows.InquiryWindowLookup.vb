' Maps a window name to the name of its companion window, so a caller holding one window of an
' entry/inquiry or maintenance/inquiry pair can find the other. A single shared function compares
' the given name against a fixed set of window-name constants and returns the matching partner. It
' returns an empty string when the name is listed without a partner or is not listed at all. It
' keeps no state, so calls need no particular order.
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "GetInquiryWindow"
        ''' <summary>
        ''' Callers must treat an empty result as "no companion window", since that is what both
        ''' unmatched and partnerless names produce.
        ''' </summary>
        Public Shared Function CO_DisplayRecord_GetInquiryWindow(ByVal callingWindow As String) As String
            Dim inquirywin As String
            Try
                ' Starting from the empty string means every Case without its own assignment, and
                ' any name matching no Case, falls through to return "".
                inquirywin = ""
                ' Select Case compares strings by value and runs only the first Case that matches,
                ' so moving a constant to an earlier Case changes which partner it gets.
                Select Case callingWindow
                    ' These bare Cases have no body: the window is recognised but deliberately
                    ' left with the empty result, the same outcome as an unknown name.
                    Case CO_sWNCompanySetup
                    Case CO_sWNAccountMaintenance
                    Case CO_sWNGLSegment

                    Case CO_sWNInternetAddress

                    Case CO_sWNTransactionEntry
                    Case CO_sWNJEInquiry
                    ' Customer maintenance and customer inquiry point at each other, so the lookup
                    ' can be applied again to get back to the starting window.
                    Case CO_sWNCustomerMaintenance : inquirywin = CO_sWNCustomerInquiry
                    Case CO_sWNCustomerInquiry : inquirywin = CO_sWNCustomerMaintenance
                    Case CO_sWNItemInquiry : inquirywin = CO_sWNItemMaintenance
                    ' One-way link: assembly entry finds assembly inquiry, but no Case maps the
                    ' inquiry back to the entry.
                    Case CO_sWNAssemblyEntry : inquirywin = CO_sWNAssemblyInquiry
                    Case CO_sWNLotNumberInquiry
                    Case CO_sWNSerialNumberInquiry
                    Case CO_sWNVendorInquiry
                    Case CO_sWNEmployeeInquiry
                    Case CO_sWNCustomerAddressMaintenance

                    Case CO_sWNSalesProspectMaintenance
                    Case CO_sWNCustomerItemMaintenance
                    Case CO_sWNSalespersonMaintenance
                    Case CO_sWNSalesTerritoryMaintenance
                    Case CO_sWNSalesTransactionEntry : inquirywin = CO_sWNSalesTransactionInquiry
                    Case CO_sWNSalesTransactionInquiry : inquirywin = CO_sWNSalesTransactionEntry
                    Case CO_sWNSalesSerialEntry
                    Case CO_sWNReceivablesTransactionEntry
                    ' Receivables is one-way in the opposite direction: the inquiry leads to the
                    ' entry, while the entry Case above returns "".
                    Case CO_sWNReceivablesTransactionInquiry : inquirywin = CO_sWNReceivablesTransactionEntry
                    Case CO_sWNRMCashApply
                    Case CO_sWNPayablesTransactionEntry
                    Case CO_sWNVoidHistoric
                    Case CO_sWNVoidOpen
                    Case CO_sWNPayablesTransactionEntryDist
                    Case CO_sWNEditPayablesCheckBatch
                    Case CO_sWNPayablesTransactionInq

                    ' Vendor maintenance leads to vendor inquiry, but the vendor inquiry Case
                    ' earlier returns "", so there is no path back.
                    Case CO_sWNVendorMaintenance : inquirywin = CO_sWNVendorInquiry
                    Case CO_sWNVendorAddressMaintenance
                    Case CO_sWNPORequisition
                    Case CO_sWNPORequisitionInquiry : inquirywin = CO_sWNPORequisition
                    Case CO_sWNPurchaseOrderEntry : inquirywin = CO_sWNPOInquiry
                    Case CO_sWNPOInquiry : inquirywin = CO_sWNPurchaseOrderEntry
                    Case CO_sWNReceivingsTransactionEntry

                    Case CO_sWNPOPDistributionEntry
                    Case CO_sWNPOPInvoices
                    ' Both the serial and lot receiving entries share one serial/lot inquiry
                    ' window.
                    Case CO_sWNRecSerialTransactionEntry : inquirywin = CO_sWNPOInquirySerialLot
                    Case CO_sWNRecLotTransactionEntry : inquirywin = CO_sWNPOInquirySerialLot
                    ' The shared inquiry can return only one window, and it returns the lot entry;
                    ' for example, starting from the serial entry, two lookups end at the lot
                    ' entry rather than the serial one.
                    Case CO_sWNPOInquirySerialLot : inquirywin = CO_sWNRecLotTransactionEntry
                    Case CO_sWNItemMaintenance : inquirywin = CO_sWNItemInquiry
                    Case CO_sWNItemCurrency
                    Case CO_sWNItemVendorMaintenance
                    Case CO_sWNPriceSheetMnt
                    Case CO_sWNItemPriceList
                    Case CO_sWNSiteMaintenance

                    Case CO_sWNItemResourcePlanning
                    Case CO_sWNItemQuantitiesMaintenance
                    Case CO_sWNItemTransactionEntry : inquirywin = CO_sWNItemTransInquiry
                    Case CO_sWNItemTransInquiry : inquirywin = CO_sWNItemTransactionEntry
                    Case CO_sWNInvTransactionSerial
                    Case CO_sWNInvTransferSerial
                    Case CO_sWNInvTransInquirySerial
                    Case CO_sWNInvTransactionLot
                    Case CO_sWNInvTransferLot
                    Case CO_sWNInvTransInquiryLot
                    Case CO_sWNItemTransferEntry

                    ' Each bin-to-bin window, including the lot and serial variants, is paired
                    ' both ways with its own inquiry counterpart.
                    Case CO_sWNIvBinToBinTransfer : inquirywin = CO_sWNIvBinToBinInquiry
                    Case CO_sWNIvBinToBinInquiry : inquirywin = CO_sWNIvBinToBinTransfer
                    Case CO_sWNIvBinToBinLot : inquirywin = CO_sWNIvBinToBinLotInquiry
                    Case CO_sWNIvBinToBinSerial : inquirywin = CO_sWNIvBinToBinSerialInquiry
                    Case CO_sWNIvBinToBinLotInquiry : inquirywin = CO_sWNIvBinToBinLot
                    Case CO_sWNIvBinToBinSerialInquiry : inquirywin = CO_sWNIvBinToBinSerial
                    Case CO_sWNSiteBinMaint

                    ' Employee maintenance leads to employee inquiry, but the employee inquiry
                    ' Case earlier returns "".
                    Case CO_sWNEmployeeMaintenance : inquirywin = CO_sWNEmployeeInquiry
                    Case CO_sWNEmployeeDeduction
                    Case CO_sWNEmployeeBenefit
                    Case CO_sWNHRApplicant
                    Case CO_sWNHRDiscipline

                    Case CO_sWNAATrxDimCodeMnt
                    Case CO_sWNSYPaymentTerms
                    Case CO_sWNUserSetup
                    Case CO_sWNCollectionsMaint
                    Case CO_sWNRMAEntry
                    Case CO_sWNInTransit
                    Case CO_sWNEquipmentMaintenance
                    Case CO_sWNDeferrals
                    Case CO_sWNMOEntry
                    Case CO_sWNMRPItemInquiry
                    Case CO_sWNMRPWorkbench

                    Case CO_sWNMFGBillOfMaterialsView
                    Case CO_sWNMFGBillOfMaterialsEntry

                End Select

                ' The returned value is either a window-name constant from one of the assigning
                ' Cases or the empty string set before the Select.
                Return inquirywin

            Catch ex As Exception
                ' A bare Throw rethrows the caught exception with its original stack trace, so
                ' callers see the same exception as if there were no Try block.
                Throw
            End Try

        End Function

#End Region


    End Class
End Namespace
