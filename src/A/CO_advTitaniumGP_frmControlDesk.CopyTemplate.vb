' Turns the node picked in the copy/paste tree into a call to one paste-template routine. The
' click handler compares the selected node's text with strings returned by GetDexteritySQLString,
' one key per case. The first match picks the CO_advTitaniumGP_tgpPasteTemplates method to run,
' and a confirmation message follows once that method returns. If nothing matches, the user gets a
' "no selection" message and nothing is copied. Any exception, whether from the lookup, the
' template method or the message calls, is handed to adv_FriendlyError and not rethrown.
Imports System

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region " Document Events "


    ''' <summary>
    ''' Bound to the copy-template button through the Handles clause, so it runs on every click
    ''' whatever the tree currently shows; the tree's selection is its only input.
    ''' </summary>
    Private Sub CO_btnCopyTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles CO_btnCopyTemplate.Click
        ' The whole dispatch sits in this Try, so an exception stops it and the success message is
        ' not shown. That includes the NullReferenceException from reading Text when no node is
        ' selected.
        Try
            ' Never assigned, so it keeps the default System.Drawing.Color value (Color.Empty).
            ' The no-selection message receives that default, while the success message passes
            ' Color.LimeGreen.
            Dim adv_Icon As System.Drawing.Color
            ' The node text is read once, then each Case expression is evaluated top to bottom,
            ' calling GetDexteritySQLString each time, until one is equal. For example, if the
            ' text equals the string for "GL210001", the first five lookups fail, the sixth
            ' matches and only the journal entry template runs. If two keys ever returned the same
            ' text, only the earlier case could be reached.
            Select Case CO_tvCopyPaste.SelectedNode.Text
                ' Each case pairs one lookup key with one template method. A node added to the
                ' tree needs a case here whose key yields exactly the node's text, or it falls
                ' through to Case Else.
                Case GetDexteritySQLString("CO102.CO_BankTrans")    'Bank Transactions
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetBankTransactionTemplate()
                Case GetDexteritySQLString("CO102.CO_FieldSvcManagementPost")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetFSContract()
                Case GetDexteritySQLString("CO102.CO_IntransitTransfer")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetInTransitTransferTemplate()
                Case GetDexteritySQLString("CO102.CO_IVTReceiptsReturns")   'Inventory RMA Returns
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetRMATemplate()
                Case GetDexteritySQLString("GL029002") 'Account Maintenance
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetAccountMaintTemplate()
                Case GetDexteritySQLString("GL210001")  'Journal Entry
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetJournalEntryTemplate()
                Case GetDexteritySQLString("CO102.CO_FAMaintenance")    'Asset Maintenance
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetAssetBookTemplate()
                Case GetDexteritySQLString("CO102.CO_FAGeneralMaint")    'Asset General Maint
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetAssetGeneralTemplate()
                Case GetDexteritySQLString("CO102.CO_PayrollTimeSheets")    'Time Sheets
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetAttendanceTransactionTemplate()
                Case GetDexteritySQLString("GL029036")  'Bill Of Materials Inquiry
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetBillOfMaterialsTemplate()
                Case GetDexteritySQLString("CO102.CO_CustomerItemSet-up")   'Customer Items
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetCustomerItemsTemplate()
                Case GetDexteritySQLString("CO102.CO_ItemCurrency-Up")      'Item Currency
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemCurrencyTemplate()
                Case GetDexteritySQLString("INVITE")    'Item Maintenance
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemMaintenanceTemplate()
                Case GetDexteritySQLString("CO102.CO_ItemPriceList-Set-up")   'Item Price List
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemPriceListTemplate()
                Case GetDexteritySQLString("CO102.CO_ItemSiteAdd")   'Item Site
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemSiteTemplate()
                Case GetDexteritySQLString("CO102.CO_ItemVendors-Up")   'Item Vendors
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemVendorsTemplate()
                Case GetDexteritySQLString("CO102.CO_PriceSheets")   'Price Sheet
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPriceSheetTemplate()
                Case GetDexteritySQLString("IV009101")  'Site Bin Maintenance
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetSiteBinMaintenanceTemplate()
                Case GetDexteritySQLString("CO102.CO_BinAddUp")     'Site Maintenance
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetSiteMaintenanceTemplate()
                Case GetDexteritySQLString("IV100003")      'Bin To Bin Transfer 
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetInvBinToBinTransferTemplate()
                Case GetDexteritySQLString("IV302002")      'Item Transactions
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetInventoryTransactionTemplate()
                Case GetDexteritySQLString("IV100001")      'Inventory Transfer
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetInventoryTransferTemplate()
                Case GetDexteritySQLString("CO102.CO_stockcounting")      'Stock Count Entry
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetStockCountEntryTemplate()
                Case GetDexteritySQLString("AP010101")      'Vendor Maintenance
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetVendorMaintenanceTemplate()
                Case GetDexteritySQLString("CO102.CO_Vendor-setAddress")      'Vendor Addresses
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetVendorAddressTemplate()
                Case GetDexteritySQLString("CO102.CO_PayablesTransactions")      'Payable Transactions
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPayableTransactionsTemplate()
                Case GetDexteritySQLString("AP302002")      'PM Manual Payments
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPMManualCheckTemplate()
                Case GetDexteritySQLString("CO102.CO_EmployeeMaint-Up")     'Employee Maintenance
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetEmployeeMaintenanceTemplate()
                Case GetDexteritySQLString("CO102.CO_Benefit-Accrual")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetEmployeeBenefitTemplate()
                Case GetDexteritySQLString("CO102.CO_DeductionUp")      'Employee Deduction
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetEmployeeDeductionTemplate()
                Case GetDexteritySQLString("CO102.CO_PayrollTransactions")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPayrollTransactionTemplate()
                Case GetDexteritySQLString("CO102.CO_Misc/ExpenseByEmployee")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPAExpenseTemplate()
                Case GetDexteritySQLString("CO102.CO_ProjectInventoryByItem")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPAInventoryTransferTemplate()
                Case GetDexteritySQLString("CO102.CO_PAMiscellaneousLog")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPAMiscellaneousLogTemplate()
                Case GetDexteritySQLString("CO102.CO_PATimesheets")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPATimesheetTemplate()
                Case GetDexteritySQLString("PO_POEntry_Title")     'Purchase Order
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPurchaseOrderTemplate()
                Case GetDexteritySQLString("IV301001")     'Purchasing Invoice
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPurchasingInvoicesTemplate()
                Case GetDexteritySQLString("IV300001")   'Receiving Returns
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetReceivingsTemplate()
                Case GetDexteritySQLString("AR010102")      'Customer Address
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetCustomerAddressTemplate()
                Case GetDexteritySQLString("CO102.CO_CustomerUp")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetCustomersTemplate()
                Case GetDexteritySQLString("CO102.CO_PropectsUp")       'Prospects
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetProspectsTemplate()
                Case GetDexteritySQLString("RM000103")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetSalespersonTemplate()
                Case GetDexteritySQLString("CO102.CO_Sales-by-Territory")
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetSalesTerritoryTemplate()
                Case GetDexteritySQLString("AR301002")      'Cash Entry 
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetCashReceiptsTemplate()
                Case GetDexteritySQLString("AR300001")      'Receivable Transactions
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetReceivableTransactionsTemplate()
                Case GetDexteritySQLString("AR380002")      'Transaction Applcations
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetRMApplyTemplate()
                Case GetDexteritySQLString("SOP10102")      'Sales Order
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetSalesOrderTemplate()
                Case GetDexteritySQLString("CO102.CO_SopItemUpdate")      'Sales Order Item Update
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetSalesOrderItemUpdateTemplate()
                ' Reached for any node text that none of the lookups above produced, including
                ' text from a node with no case here.
                Case Else
                    ' Uses the same "CO102.CO_Info" title key as the success message below. Only
                    ' the body text and the colour argument differ between the two calls.
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(GetDexteritySQLString("CO102.CO_NoSelection"), _
                                                GetDexteritySQLString("CO102.CO_Info"), 2, 1, "", adv_Icon)
                    ' Leaving here keeps the "CO102.CO_TemplateCopied" confirmation below from
                    ' appearing when no template method ran.
                    Exit Sub
            End Select
            ' Reached only when a matching case's template method returned without throwing. The
            ' message claims success without checking anything that method produced.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(GetDexteritySQLString("CO102.CO_TemplateCopied"), _
                                                      GetDexteritySQLString("CO102.CO_Info"), 2, 1, "", _
                                                      Color.LimeGreen)
        Catch ex As Exception
            ' Every exception type takes this path, so a failed template copy and a missing
            ' selection both surface through adv_FriendlyError rather than escaping the click
            ' handler.
            adv_FriendlyError(ex)
            Exit Sub
        End Try
    End Sub
#End Region

End Class
End Namespace
