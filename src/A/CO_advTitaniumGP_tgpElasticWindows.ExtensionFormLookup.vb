' Resolves a window name to the extension form held for that window in shared members of
' CO_advTitaniumGP_TitaniumGP. The caller passes the window name, and the function removes every
' underscore from it. It then compares the cleaned text with a fixed set of shared name members,
' each paired with a shared form member. On a match the paired form comes back; otherwise the
' caller gets a newly built CO_advTitaniumGP_frmElastic that belongs to no window. The lookup only
' reads shared members, so a paired member that has not been assigned yet is returned as whatever
' it holds at call time.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Dynamics

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' The window name is passed ByVal, so the underscore removal below changes only the local copy
    ''' and never the caller's string. Each call builds one default form, and a successful match
    ''' replaces it with a shared one.
    ''' </summary>
    Public Shared Function CO_GetExtForm(ByVal CO_sWindowName As String) As CO_advTitaniumGP_frmElastic
        ' This default is what the caller receives when no Case matches or when the Try block
        ' throws before an assignment. Because of this, the no-match path never returns Nothing,
        ' and a caller cannot use a Nothing check to tell that the window had no extension form.
        Dim formName As New CO_advTitaniumGP_frmElastic


        ' Both the name cleanup and the matching run inside this Try. The Catch is empty, so any
        ' exception stops here and is not passed to the caller, who then gets the default form
        ' built above.
        Try
            ' A start of 1 keeps the whole string, a count of -1 replaces every occurrence, and
            ' Binary compares characters exactly. For example, "Item_Vendor_Maint" becomes
            ' "ItemVendorMaint". Because every underscore is gone before matching, a CO_sWN member
            ' whose value contains an underscore can never match, so new name members must hold
            ' their text without underscores.
            CO_sWindowName = Replace(CO_sWindowName, "_", "", 1, -1, CompareMethod.Binary)

            ' Select Case takes the first Case whose value equals CO_sWindowName. If two CO_sWN
            ' members ever held the same string, only the earlier Case would run, so order matters
            ' when adding entries.
            Select Case CO_sWindowName
                ' Each Case compares the cleaned name with one shared name member and picks the
                ' form member paired with it. A new extension window needs both a name member and
                ' a form member on CO_advTitaniumGP_TitaniumGP, plus a Case line here.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtCompany
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry
                ' Entry and inquiry windows for the same records resolve to separate form members,
                ' so an extension added to one does not appear on the other.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I
                ' A comma-separated Case matches if the name equals any listed value. All three
                ' customer maintenance names therefore share one form. To send another name
                ' variant to an existing form, add it to that list instead of writing a new Case.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance_T, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance_T2
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtLotNumberInquiry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry
                ' The two customer address names resolve to one shared form in the same way as the
                ' customer maintenance names above.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance_T
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtProspects
                ' Both customer item names resolve to the same CO_fExtCustomerItem form.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance_T
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory
                ' Sales entry and its serial entry window map to different forms. A form attached
                ' to the entry window is not reused for the serial window.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSOPSerial
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPayables
                ' The payables distribution window gets its own form, separate from the payables
                ' entry form two lines above.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtEditPayablesCheckBatch
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPayInq
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtVendor
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPORequisition
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPOReq
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPORequisitionInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPOReqInq
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran
                ' Receiving lot and serial entry windows each have their own name and form
                ' members. Adding a lot case does not cover the serial one.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRecLotTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOInquirySerialLot
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquirySerialLot
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOPDistributionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtItem
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtBOM
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyInquiry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtItemCurrency
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSite
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction
                ' Inventory transaction, transfer and bin-to-bin each come as three separate
                ' cases: main, lot and serial. Each of the nine names maps to its own form member.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionLot
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionLot
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionSerial
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionSerial
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferLot
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferSerial
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial
                ' The bin-to-bin trio follows the same main, lot and serial pattern as the
                ' transaction and transfer cases above it.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinTransfer
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBin
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLot
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLot
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerial
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerial
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode
                ' RMA entry maps to a form member whose name mentions update. The match still
                ' relies only on the name member, so only the string value of CO_sWNRMAEntry
                ' matters.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNDeferrals
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtDeferrals
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtMOEntry
                ' Later cases run only when no earlier case matched. This matters only if two name
                ' members hold the same text.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup
                    formName = CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup
                ' The empty Case Else leaves formName as the default instance from the start of
                ' the function. A name that is not found therefore raises no error.
                Case Else

            End Select
        Catch ex As Exception

        End Try

        ' There is a single exit point. The result is either the paired shared form, the default
        ' new form, or the value held when an exception was caught.
        Return formName
    End Function

End Class
End Namespace
