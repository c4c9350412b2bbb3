' Turns an elastic-object descriptor string into the key of the module that owns its window, for
' use by the elastic designer form. The input may first be unwrapped from a leading "£" segment,
' is then filtered, and a window name is cut from a fixed position before the word "Account". That
' name, with its spaces removed, is compared against window-name constants held on
' CO_advTitaniumGP_TitaniumGP, and many windows share each of seven module keys. Unrecognised or
' unusable input gives "", and any exception is shown as a warning before "" is returned.
Namespace A
    Partial Public Class CO_advTitaniumGP_frmElasticDesigner
        Inherits System.Windows.Forms.Form

#Region "CO_GetModulefromElasticObj"
        ''' <summary>
        ''' Has no As clause, so it is declared to return Object, but each path hands back a String:
        ''' a module key or "".
        ''' </summary>
        Private Function CO_GetModulefromElasticObj(ByVal sElasticObj As String)
            Dim sModuleKey As String = ""
            Dim sNeat As String = ""
            ' Primes the implicit return variable so that the final Return, reached only after an
            ' exception, yields "".
            CO_GetModulefromElasticObj = ""
            Try    'this is to trap the case where it is Power Builder
                ' Unwraps a "£"-delimited form by keeping only the text between the leading "£"
                ' and the next one. For example, "£abc£def" becomes "abc". With no second "£",
                ' everything after the first character is kept. A Nothing input throws here and is
                ' handled by the Catch.
                If sElasticObj.IndexOf("£") = 0 Then
                    sElasticObj = sElasticObj.Substring(1).Split("£"c)(0)
                End If
                ' Because Or is not short-circuiting, all three tests run. A length of at least 25
                ' keeps the start index 16 used below inside the string. "Divider" is matched in
                ' any letter case, since the text is lowered first. Input without "Account" is
                ' rejected before the slice depends on its position.
                If sElasticObj.ToString.ToLower.StartsWith("divider") = True Or sElasticObj.Length < 25 Or sElasticObj.IndexOf("Account") < 0 Then Return ""
                ' Takes the characters from index 16 up to two characters before "Account". For
                ' example, if "Account" starts at index 30, the length is 12 and indices 16 to 27
                ' are kept. If "Account" starts at index 18, the slice is empty. Below 18 the
                ' length is negative, Substring throws, and the Catch returns "".
                sNeat = sElasticObj.Substring(16, sElasticObj.IndexOf("Account") - 18).Replace(" ", "")
                ' Both sides have their spaces removed, so only the remaining characters must
                ' match, under the Option Compare setting in effect. The first matching Case wins:
                ' if two window-name constants strip to the same text, only the earlier module is
                ' returned. No match leaves sModuleKey as "".
                Select Case sNeat
                    ' This is the only window that maps to CO_CompanySetup.
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup.Replace(" ", "")
                        sModuleKey = "CO_CompanySetup"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance.Replace(" ", "")
                        sModuleKey = "CO_GLTransactionEntry"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNQuickJournal.Replace(" ", "")
                        sModuleKey = "CO_GLTransactionEntry"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt.Replace(" ", "")
                        sModuleKey = "CO_GLTransactionEntry"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance.Replace(" ", "")
                        sModuleKey = "CO_HREmployee"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    ' The payables, purchase order, receivings and void windows down to the serial
                    ' receipt case all map to CO_PM. The vendor windows further down join the same
                    ' key.
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    ' The price sheet window sits among the sales cases but maps to CO_IVItem, not
                    ' to CO_RMCustomerAddress.
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry.Replace(" ", "")
                        sModuleKey = "CO_GLTransactionEntry"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance.Replace(" ", "")
                        sModuleKey = "CO_PM"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint.Replace(" ", "")
                        sModuleKey = "CO_RMCustomerAddress"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry.Replace(" ", "")
                        sModuleKey = "CO_GLTransactionEntry"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant.Replace(" ", "")
                        sModuleKey = "CO_HREmployee"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline.Replace(" ", "")
                        sModuleKey = "CO_HREmployee"
                    ' This is the only window that maps to CO_SystemMaintenance.
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms.Replace(" ", "")
                        sModuleKey = "CO_SystemMaintenance"
                    ' The manufacturing and MRP windows from here to the end of the Select all map
                    ' to CO_IVItem.
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView.Replace(" ", "")
                        sModuleKey = "CO_IVItem"
                End Select
                ' When no Case matched, sModuleKey is still "", so an unknown window name comes
                ' back as "" without raising an error.
                Return sModuleKey
            Catch ex As Exception
                ' Nothing input and a negative slice length both end up here. The exception text
                ' is shown with a warning icon, and control then falls through to the final Return
                ' instead of rethrowing.
                Dim px As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "No matching windows found in Titanium database", MessageBoxButtons.OK, MessageBoxIcon.Warning, "", Color.Gold, "Mods - Collaborative Solutions")
                'does not effect anything, is only used to decide whether the module is checked out or not in case of "Window is in use
            End Try
            ' This line runs only after an exception, because every path through the Try returns
            ' earlier. It yields the "" set at the top.
            Return CO_GetModulefromElasticObj
        End Function
#End Region

    End Class
End Namespace
