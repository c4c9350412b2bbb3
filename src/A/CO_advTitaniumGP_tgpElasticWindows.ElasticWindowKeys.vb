' Translates a window identifier into the key string for that window's elastic extension, through
' one shared lookup that keeps no state. Callers pass a window name and get back one of the key
' constants, or an empty string when no Case names the window. Several windows share one key
' constant, often an inquiry window paired with its entry or maintenance window, so their
' extensions are keyed the same way.
Imports System.Data.SqlClient

Imports Dynamics
Imports Microsoft.Dexterity.Bridge
Imports System.Windows.Forms.LinkLabel
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Maps psWin to its key constant with a Select Case over window constants. The first Case
    ''' whose value equals psWin wins and later Cases are not tested, so the order of Cases decides
    ''' the result if two constants ever hold the same text.
    ''' </summary>
    Public Shared Function CO_GetElasticWindowKeys(ByVal psWin As String) As String
        Dim sKeys As String
        ' Starting empty makes the empty string the result for any window that no Case names, so
        ' callers can tell unsupported windows apart from supported ones.
        sKeys = ""
        Select Case psWin
            Case CO_sWNCompanySetup
                sKeys = CO_sKYCompanySetup
            Case CO_sWNInternetAddress
                sKeys = CO_sKYInternetAddress
            Case CO_sWNTransactionEntry
                sKeys = CO_sKYTransEntry
            ' Journal entry inquiry reuses the transaction entry keys, so an extension opened from
            ' either window receives the same key constant.
            Case CO_sWNJEInquiry
                sKeys = CO_sKYTransEntry
            Case CO_sWNAccountMaintenance
                sKeys = CO_sKYAccountMaintenance
            Case CO_sWNGLSegment
                sKeys = CO_sKYGLSegmentNumber
            Case CO_sWNCustomerMaintenance
                sKeys = CO_sKYCustomerMaintenance
            Case CO_sWNCustomerInquiry
                sKeys = CO_sKYCustomerMaintenance
            Case CO_sWNItemInquiry
                sKeys = CO_sKYActiveItemMaintenance
            Case CO_sWNLotNumberInquiry
                sKeys = CO_sKYLotNumberInquiry
            Case CO_sWNSerialNumberInquiry
                sKeys = CO_sKYSerialNumberInquiry
            Case CO_sWNVendorInquiry
                sKeys = CO_sKYVendorMaintenance
            Case CO_sWNEmployeeInquiry
                sKeys = CO_sKYEmployeeMaintenance
            Case CO_sWNCustomerAddressMaintenance
                sKeys = CO_sKYCustomerAddressMaintenance
            Case CO_sWNSalesProspectMaintenance
                sKeys = CO_sKYSalesProspectMaintenance
            Case CO_sWNCustomerItemMaintenance
                sKeys = CO_sKYCustomerItemMaint
            Case CO_sWNSalespersonMaintenance
                sKeys = CO_sKYSalespersonMaint
            Case CO_sWNSalesTerritoryMaintenance
                sKeys = CO_sKYSalesTerritoryMaint
            Case CO_sWNSalesTransactionEntry
                sKeys = CO_sKYSalesTransactionEntry
            Case CO_sWNSalesTransactionInquiry
                sKeys = CO_sKYSalesTransactionEntry
            Case CO_sWNSalesSerialEntry
                sKeys = CO_sKYSalesSerialEntry
            ' A comma list lets one Case cover several windows; here receivables entry and its
            ' inquiry share the receivables entry keys.
            Case CO_sWNReceivablesTransactionEntry, CO_sWNReceivablesTransactionInquiry
                sKeys = CO_sKYReceivablesTransactionEntry
            Case CO_sWNRMCashApply
                sKeys = CO_sKYRMCashReceipt
            Case CO_sWNPayablesTransactionEntry
                sKeys = CO_sKYPayablesTransactionEntry
            Case CO_sWNPayablesTransactionEntryDist
                sKeys = CO_sKYPayablesTransactionEntryDist
            Case CO_sWNEditPayablesCheckBatch
                sKeys = CO_sKYEditPayablesBatch
            ' Payables inquiry maps to the historical keys rather than the entry keys used by
            ' payables entry, while the distribution inquiry below shares the entry distribution
            ' keys.
            Case CO_sWNPayablesTransactionInq
                sKeys = CO_sKYPayablesHistorical
            Case CO_sWNPayablesTransactionDistInq
                sKeys = CO_sKYPayablesTransactionEntryDist
            Case CO_sWNVendorMaintenance
                sKeys = CO_sKYVendorMaintenance
            Case CO_sWNVendorAddressMaintenance
                sKeys = CO_sKYVendorAddressMaintenance
            Case CO_sWNPORequisition, CO_sWNPORequisitionInquiry
                sKeys = CO_sKYPORequisition
            Case CO_sWNPurchaseOrderEntry, CO_sWNPOInquiry
                sKeys = CO_sKYPurchaseOrderHistorical
            Case CO_sWNReceivingsTransactionEntry
                sKeys = CO_sKYPurchaseOrderReceiptTransactionEntry
            Case CO_sWNPOPDistributionEntry
                sKeys = CO_sKYPurchaseOrderReceiptHistorical
            Case CO_sWNPOPInvoices
                sKeys = CO_sKYPOPInvoices
            ' Serial receipt entry, lot receipt entry and the serial/lot inquiry all resolve to
            ' the same receipt serial-lot keys, even though they are split across two Cases.
            Case CO_sWNRecSerialTransactionEntry
                sKeys = CO_sKYPurchaseOrderReceiptSerialLot
            Case CO_sWNRecLotTransactionEntry, CO_sWNPOInquirySerialLot
                sKeys = CO_sKYPurchaseOrderReceiptSerialLot
            Case CO_sWNItemMaintenance
                sKeys = CO_sKYActiveItemMaintenance
            ' Bill of materials is keyed by the BOM estimate code keys, not by the item keys that
            ' most item windows use.
            Case CO_sWNBillOfMaterials
                sKeys = CO_sKYBOMEstimateCodeMaintenance
            ' Assembly entry and inquiry resolve to the manufacturing order historical keys.
            Case CO_sWNAssemblyEntry, CO_sWNAssemblyInquiry
                sKeys = CO_sKYManufacturingOrderHistorical
            Case CO_sWNSiteMaintenance
                sKeys = CO_sKYSiteMaintenance
            Case CO_sWNItemResourcePlanning
                sKeys = CO_sKYItemResourcePlan
            Case CO_sWNSiteBinMaint
                sKeys = CO_sKYSiteBinMaint
            Case CO_sWNItemQuantitiesMaintenance
                sKeys = CO_sKYItemQuantitiesMaintenance
            ' Item transaction entry, its inquiry and, further down, item transfer entry all
            ' resolve to the inventory historical keys.
            Case CO_sWNItemTransactionEntry, CO_sWNItemTransInquiry
                sKeys = CO_sKYInventoryTransHistorical
            Case CO_sWNInvTransactionSerial, CO_sWNInvTransferSerial
                sKeys = CO_sKYInventoryTransSerial
            Case CO_sWNInvTransactionLot, CO_sWNInvTransferLot
                sKeys = CO_sKYInventoryTransLot
            Case CO_sWNItemTransferEntry
                sKeys = CO_sKYInventoryTransHistorical
            Case CO_sWNIvBinToBinTransfer, CO_sWNIvBinToBinInquiry
                sKeys = CO_sKYIvBinToBinTransfer
            Case CO_sWNEmployeeMaintenance
                sKeys = CO_sKYEmployeeMaintenance
            Case CO_sWNEmployeeDeduction
                sKeys = CO_sKYEmployeeDeduction
            Case CO_sWNEmployeeBenefit
                sKeys = CO_sKYEmployeeBenefit
            Case CO_sWNSYPaymentTerms
                sKeys = CO_sKYPaymentTermsMaintenance
            Case CO_sWNUserSetup
                sKeys = CO_sKYUserMaintenance
            Case CO_sWNHRApplicant
                sKeys = CO_sKYHRApplicant
            Case CO_sWNHRDiscipline
                sKeys = CO_sKYHRDisciplineDate
            ' Collections maintenance is keyed like customer maintenance, as is customer inquiry
            ' above.
            Case CO_sWNCollectionsMaint
                sKeys = CO_sKYCustomerMaintenance
            Case CO_sWNAATrxDimCodeMnt
                sKeys = CO_sKYAnalyticalTrxDimCode
            ' RMA Entry hands its extension the return, customer and current line's item.
            Case CO_sWNRMAEntry
                sKeys = CO_sKYRMAEntryLine
            Case CO_sWNInTransit
                sKeys = CO_sKYInTransit
            Case CO_sWNRMAEntry
                sKeys = CO_sKYRMAEntryLine
            Case CO_sWNMOEntry
                sKeys = CO_sKYMOEntry
            ' Every manufacturing item window from here to the end returns the active item
            ' maintenance keys, the same as item inquiry and item maintenance.
            Case CO_sWNMRPItemInquiry
                sKeys = CO_sKYActiveItemMaintenance
            Case CO_sWNMRPWorkbench
                sKeys = CO_sKYActiveItemMaintenance
            Case CO_sWNMFGBillOfMaterialsView
                sKeys = CO_sKYActiveItemMaintenance
            Case CO_sWNMFGBillOfMaterialsEntry
                sKeys = CO_sKYActiveItemMaintenance
        End Select
        ' Returns either the chosen constant or the empty default; no error is raised for a window
        ' without a Case.
        Return (sKeys)
    End Function
End Class
End Namespace
