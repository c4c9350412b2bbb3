' Handles a record-deleted callback by matching the deleted record's alias against each extended
' screen's alias and then removing that screen's stored data for the record. For the matching
' screen, it reads the record's key values from the matching open window and passes them, with a
' screen-type flag, to CO_DeleteRecord. An alias that matches no screen is only logged, and any
' exception is logged and swallowed. Shared fields hold a rectangle, a list view and two
' event-bound check boxes used by the rest of the partial class.
#Region " Imports "

Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "DELETE EVENTS FOR TABLES"

    ''' <summary>
    ''' Shared, so every part of this partial class reads and writes the same rectangle value.
    ''' </summary>
    Public Shared CO_r As CO_advTitaniumGP_TitaniumGP.CO_RECT

    ''' <summary>
    ''' Shared list view reference; one instance is visible to all code in the class, not one per
    ''' caller.
    ''' </summary>
    Public Shared CO_TempListView As daltaDex.advListView

    ''' <summary>
    ''' Of the four event inputs, only the alias (inParam2) chooses a branch; Button, Ptype and
    ''' DictionaryID are read but not used here. Key values come from the window fields at the
    ''' moment the event fires, so the window must still show the record being deleted. The Account
    ''' and Customer branches pass CO_pScreenTitle, and the other branches pass the screen object
    ''' itself, so CO_DeleteRecord must accept both forms through overloads.
    ''' </summary>
    Public Shared Sub CO_TGPDeleteElasticRecord(ByVal sender As Object, ByVal e As DynamicsDictionary.AddRecordDeletedRecordProcedure.InvokeEventArgs)
        Try
            Dim IsWindow As Boolean
            Dim Button As String = e.inParam1.ToString
            Dim [alias] As String = e.inParam2.ToString
            Dim Ptype As Integer = e.inParam3
            Dim DictionaryID As Integer = e.inParam4

            ' Cases are tried from top to bottom and only the first alias that matches runs, so
            ' two screens sharing one alias would never both be cleared.
            Select Case [alias]
                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint.CO_pAlias  'Account
                    ' IsWindow is True only when the screen type is exactly 1; any other value,
                    ' including 0, gives False.
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint.CO_pScreenType = 1)
                    ' The composite account value is turned into an account by
                    ' CO_CompositeToAccount before it becomes a string. Key slots that this table
                    ' does not need are filled with empty strings so that the argument positions
                    ' stay fixed.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint.CO_pScreenTitle, IsWindow, "", CO_advTitaniumGP_tgpFunctions.CO_CompositeToAccount(CO_advTitaniumGP_TitaniumGP.CO_tnActMaintWindow.AccountNumberCs.Value).ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.CO_pAlias  'CustomerAddress
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.CO_pScreenType = 1)
                    ' Customer address records need two keys, customer number then address code,
                    ' in the fourth and fifth arguments.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.AddressCode.Value.ToString, "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer.CO_pAlias  'Customer
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer.CO_pScreenTitle, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem.CO_pAlias  'CustomerItem
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem.CO_pScreenType = 1)
                    ' Two keys, customer then item, so one customer's items are told apart.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.ItemNumber.Value.ToString, "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee.CO_pAlias  'Employee
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeWindow.EmployeeId.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress.CO_pAlias  'InetAddress
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress.CO_pScreenType = 1)
                    ' Internet addresses are keyed by three values in order: master type, master
                    ' ID, then address code.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.LocalMasterType.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.MasterId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.AddressCode.Value.ToString, "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction.CO_pAlias  'InvTransactionWork
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction.CO_pScreenType = 1)
                    ' Document type is passed before document number, matching the key order the
                    ' other two-key branches use.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtItem.CO_pAlias  'Item
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtItem.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItem, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry.CO_pAlias  'JournalEntry
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtPayables.CO_pAlias  'Payables
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtPayables.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtPayables, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.DocumentType.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.VoucherNumberWork.Value.ToString, "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtProspects.CO_pAlias  'Prospects
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtProspects.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtProspects, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnProspectsWindow.ProspectId.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables.CO_pAlias  'Receivables
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables.CO_pScreenType = 1)
                    ' Both keys are trimmed here, so padding in the window fields does not reach
                    ' the key. Branches without Trim pass the field text exactly as it stands.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.DocumentType.Value.ToString.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.RmDocumentNumberWork.Value.Trim, "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms.CO_pAlias  'SYPaymentTerms
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms.CO_pScreenType = 1)
                    ' Only the payment terms ID is needed, and it is trimmed before it is passed.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnSYPaymentTermsWindow.PaymentTermsId.Value.ToString.Trim, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs.CO_pAlias  'SalesPrs
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnSalesPersonWindow.SalespersonId.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtSite.CO_pAlias  'Site
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtSite.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSite, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnSiteWindow.LocationCode.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint.CO_pAlias  'SiteBinMaint
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint.CO_pScreenType = 1)
                    ' The bin is read from the scrolling window's current line, so the key uses
                    ' whichever bin line is active when the delete fires, together with the
                    ' trimmed site code.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.LocationCode.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.LineScroll.Bin.Value.Trim, "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory.CO_pAlias  'Territory
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnTerritoryWindow.SalesTerritory.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup.CO_pAlias  'UserSetup
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup.CO_pScreenType = 1)
                    ' User setup records are keyed by the user ID alone.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnUserSetupWindow.UserId.Value.ToString, "", "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.CO_pAlias  'VendAddr
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.CO_pScreenType = 1)
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.AddressCode.Value.ToString, "", "", "", "")

                Case Is = CO_advTitaniumGP_TitaniumGP.CO_fExtVendor.CO_pAlias  'Vendor
                    IsWindow = (CO_advTitaniumGP_TitaniumGP.CO_fExtVendor.CO_pScreenType = 1)
                    ' Vendor is the last alias checked, after vendor address, but only exact
                    ' matches count, so the order between them does not change which branch runs.
                    CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor, IsWindow, "", CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.VendorId.Value.ToString, "", "", "", "", "")

                Case Else
                    ' Logs the unmatched alias in the message text and its upper-cased form as the
                    ' detail, so aliases that should be matched can be found in the log.
                    CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_advTitaniumGP_GlobalConstants.STR_CATAGORY_MODULE_INFO, CO_advTitaniumGP_GlobalConstants.STR_RECORD_INFO, CO_advTitaniumGP_GlobalConstants.STR_TABLE_NOT_FOUND + "in the Elastic Screen List." + [alias], e.inParam2.ToString.ToUpper)
            End Select
        Catch ex As Exception
            ' Errors from any branch, including from CO_DeleteRecord, are logged with the message
            ' and the full exception text and are not rethrown. The caller that raised the event
            ' therefore never sees the failure.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_advTitaniumGP_GlobalConstants.STR_CATAGORY_MODULE_INFO, CO_advTitaniumGP_GlobalConstants.STR_RECORD_INFO, ex.Message, ex.ToString)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' WithEvents on a Shared field means assigning a new check box detaches the Handles-bound
    ''' handlers from the old one and attaches them to the new one, for the whole class.
    ''' </summary>
    Private Shared WithEvents CO_cCheckBox As daltaDex.advCheckBox

    ''' <summary>
    ''' A second event-bound check box, kept apart from the first so that each can have its own
    ''' handlers.
    ''' </summary>
    Private Shared WithEvents CO_nCheckBox As daltaDex.advCheckBox

End Class
End Namespace
