' Maps an object identifier string to the full name of a known window, and confirms that a host
' window is defined for it. The input is cut at its first "|", rejected if it starts with
' "frmdictionary" or has no dot after its first character, and then stripped of ".window". The
' result is compared with a fixed list of window constants on CO_advTitaniumGP_TitaniumGP. A match
' returns that window's full constant and also picks a host window constant shared by related
' windows; no match, or any exception, returns an empty string. The function reads only its
' argument and those shared constants, so it needs no call order.
Imports Microsoft.VisualBasic
Imports System

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The declared return type is Object, but every assignment to sRet is a String, so callers
    ''' always get either a window constant or "". Input such as "Abc.window|Field" is reduced to
    ''' "Abc" before it is looked up.
    ''' </summary>
    Private Function CO_GetGPWindowfromElasticObj(ByVal sElasticObj As String) As Object
        ' Each path through the Try or Catch assigns sRet before the final Return, so it is never
        ' returned unset.
        Dim sRet As Object
        ' This variable is reused in turn as a non-empty flag, then as the stripped lookup key,
        ' then as the value returned. It starts as "" so that the rejected paths fall through with
        ' an empty key.
        Dim sGPObj As String = ""
        ' The host window is never returned. Its only job is to show, after the Select, whether a
        ' case matched.
        Dim sGPWindow As String = ""

        Try
            ' The two "=" comparisons are evaluated left to right, as (IndexOf("|") = -1) = False,
            ' which is true only when a "|" is present. For example, "Abc.window|Field" has "|" at
            ' index 10 and is cut to "Abc.window".
            If sElasticObj.IndexOf("|") = -1 = False Then
                sElasticObj = sElasticObj.Substring(0, sElasticObj.IndexOf("|"))
            End If

            ' OrElse stops at the first true operand, so an empty identifier never reaches IndexOf
            ' with start index 1 and simply gives no match. A Nothing identifier already throws at
            ' the "|" check. The search starts at 1, so a dot in the first position is ignored, and
            ' the last test only holds when there is no dot after it.
            If sElasticObj.ToString.ToLower.StartsWith("frmdictionary") = True OrElse sElasticObj.Length < 1 OrElse sElasticObj.IndexOf(".", 1) < 1 Then
                ' Setting sRet here does not end the method. sGPObj stays "", so the strip step
                ' below is skipped, and the final assignment overwrites sRet anyway.
                sRet = ""
            Else
                ' The length is the dot's index minus one, so this keeps the text before the dot
                ' minus its last character. For "Abc.window" the dot is at 3, giving "Ab". Only
                ' whether this is non-empty matters. With a single character before the dot, as in
                ' "A.window", the length is 0 and the identifier is treated as rejected.
                sGPObj = sElasticObj.Substring(0, sElasticObj.IndexOf(".", 1) - 1)
            End If

            ' Trim means a prefix made only of spaces counts as empty, so such input is also
            ' treated as rejected.
            If sGPObj.Trim <> "" Then
                ' The whole identifier, not the cut prefix, becomes the key. String.Replace
                ' removes every ".window" occurrence and is case-sensitive, so "Abc.window"
                ' becomes "Abc" but "Abc.WINDOW" is left as it is.
                sGPObj = sElasticObj.Replace(".window", "")
            End If

            ' Cases are tested top to bottom, and only the first equal one runs. Each key is
            ' rebuilt on every call by stripping ".window" from its constant, so it lines up with
            ' the stripped input. A matching case sets the host window and replaces the key with
            ' the full constant, suffix included if the constant has one.
            Select Case sGPObj

                ' Company setup is one of the windows mapped to its own like-named host constant.
                ' The same holds for employee, item, payables, payment terms, RMA and MO entry.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCompanySetup
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup

                ' Account maintenance has no like-named host. It is grouped under the quick
                ' journal host, as are the dimension code, transaction entry and journal inquiry
                ' windows further down.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNQuickJournal
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNQuickJournal.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNQuickJournal
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNQuickJournal

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNQuickJournal
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt
                ' Customer address, customer item and customer maintenance all share the customer
                ' address maintenance host. Most sales and receivables windows below share it too.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNEmployeeMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance
                ' Item-related windows share the item maintenance host, from quantities,
                ' transactions, transfers and price lists here down to price sheet, site and
                ' resource planning further on.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList

                ' Payables entry, its distribution and inquiry windows, and both void windows all
                ' use the payables transaction entry host. The same host is reused below for
                ' purchase order, receiving, invoice and vendor windows.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry

                ' Prospect, territory and sales transaction windows reuse the customer address
                ' maintenance host rather than a sales-specific one.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNItemMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNQuickJournal
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry

                ' The vendor windows are grouped with payables, not with the customer windows.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNPayablesTransactionEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNCustomerAddressMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNQuickJournal
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry

                ' The applicant and discipline windows are hosted by employee maintenance.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNEmployeeMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNEmployeeMaintenance
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNSYPaymentTerms
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNRMAEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry

                ' The manufacturing windows in the remaining cases all share the MO entry host.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNMOEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry
                ' In this case the returned value is not the constant that matched. An input equal
                ' to the MRP item inquiry key returns the MRP workbench constant instead.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNMOEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNMOEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView
                ' This is the last case. There is no Case Else, so unmatched input leaves both
                ' variables as they were before the Select.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry.Replace(".window", "")
                    sGPWindow = CO_advTitaniumGP_TitaniumGP.CO_sGPWNMOEntry
                    sGPObj = CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry
            End Select

            ' An empty host window means no case matched. Without this reset, the stripped input
            ' itself would be returned as if it were a known window. For example, "Xyz.window"
            ' would come back as "Xyz".
            If sGPWindow = "" Then sGPObj = ""

            ' On success, sRet holds the full constant from the matching case.
            sRet = sGPObj

        Catch ex As Exception
            ' Any exception, including the one from Nothing input, gives "" after the
            ' message is shown, so callers only need to test for "".
            sRet = ""
            ' Only the exception text is passed to CO_advMessage, with fixed empty and zero
            ' arguments and the Gold color. The exception is not rethrown.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "", 0, 0, "", Color.Gold, "")

        End Try

        ' The result is always a String held in an Object, with "" meaning rejected, unknown or
        ' failed input.
        Return sRet
    End Function

End Class
End Namespace
