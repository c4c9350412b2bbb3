' Translates a setup name from which the resource number-sign text has been removed back into the
' full window-name constant held on CO_advTitaniumGP_TitaniumGP. CO_GetSWName strips every
' occurrence of My.Resources.ML_numberSign from each known constant and compares the result with
' its argument. On the first match it returns the unstripped constant. An unmatched name, or any
' exception raised while the case values are computed, yields an empty string. The method keeps no
' state between calls; the constants and the resource string are read again on every call.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This method returns the scenario window name for the custom tracker items
    ''' </summary>
    ''' <param name="p_sSetupName">Scenario name</param>
    ''' <returns>Scenario windowname</returns>
    ''' <remarks>Sets the scenario name for term visibility.</remarks>
    Private Function CO_GetSWName(ByVal p_sSetupName As String) As Object

        ' Declared as Object though it only ever receives a String, so callers get the text typed
        ' as Object and need a cast or late binding to use it as a String.
        Dim functionReturnValue As Object = Nothing

        ' Starting at the empty string gives the not-found result. It survives unchanged when no
        ' case matches, or when an exception stops the search before any assignment.
        Dim sWName As String = ""

        ' The Try wraps the whole search so that a failing Replace call cannot escape to the
        ' caller. For example, calling Replace on a constant that is Nothing throws a
        ' NullReferenceException.
        Try

            ' Case expressions are evaluated one by one from the top, and the first whose value
            ' equals the argument wins. If two constants strip to the same text, only the earlier
            ' one can ever be returned. String equality here follows the project's Option Compare
            ' setting, and a Nothing argument compares equal to an empty string.
            Select Case p_sSetupName

                ' Each case value is computed at call time by removing every occurrence of the
                ' resource text from the constant. Example: if the resource text were X and a
                ' constant read AbcXDef, the case value is AbcDef. An argument AbcDef then selects
                ' this case, and the method returns AbcXDef.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup.Replace(My.Resources.ML_numberSign, "")

                    ' The unstripped constant is what comes back, so the result carries the
                    ' resource text that the argument lacked.
                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance.Replace(My.Resources.ML_numberSign, "")
                    ' Every remaining case follows the same pattern. A new window needs its
                    ' constant plus one more case with the same Replace call, placed with care if
                    ' its stripped value could equal that of an existing case.
                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry

                ' This is the last case; an argument matching none of the stripped constants
                ' leaves the Select with sWName still empty.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry.Replace(My.Resources.ML_numberSign, "")

                    sWName = CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry

            End Select

        Catch ex As Exception

        Finally
            ' This runs on success, on no match and after a caught exception alike, so the result
            ' is whatever sWName held at that moment. Because the Catch does nothing, an exception
            ' thrown before a match returns the empty string.
            functionReturnValue = sWName
        End Try

        ' This value is never Nothing. sWName starts as an empty string and is only assigned a
        ' constant whose Replace call has just succeeded, which means that constant was not
        ' Nothing.
        Return functionReturnValue
    End Function


End Class
End Namespace
