' Translates a key string, which names one of this partial class's CO_sWN members, into the string
' that member holds, so a caller can pick a window by a name carried as data instead of by
' referencing the member in code. One shared function does all the mapping through a single Select
' Case and keeps no state of its own. It reads the CO_sWN members at the moment it is called, so
' it returns whatever they hold at that time. An unrecognised key gives back an empty string
' rather than raising an error.
#Region "Imports"
Option Explicit On

Imports System.Data.Common

Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports Microsoft.Win32

Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Shell

Imports VB = Microsoft.VisualBasic


Imports System.ServiceModel

Imports Microsoft.Office

#End Region  '//Imports

Imports GPWindows

Imports Microsoft.Office.Interop

Imports VSTO
Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn


#Region "Misc Functions"

    ''' <summary>
    ''' Shared, so callers use it through the class without an instance. The key must match a Case
    ''' literal below in full, CO_ prefix included. For example, "CO_sWNItemCurrency" returns the
    ''' current value of CO_sWNItemCurrency. "ItemCurrency" or Nothing matches no Case and returns
    ''' the empty string.
    ''' </summary>
    Public Shared Function CO_GetWindowName(sDictName As String) As String
        Dim sWindowName As String

        ' The empty default is what comes back when no Case matches, so the result is never
        ' Nothing for an unknown key. A member whose own value is empty produces the same result,
        ' so an empty return does not by itself prove the key was unrecognised.
        sWindowName = ""

        ' Each Case compares the whole key with one literal. Select Case runs only the first
        ' branch that matches and then leaves the block, so at most one assignment happens per
        ' call.
        Select Case sDictName
            Case "CO_sWNCompanySetup"
                ' Every branch follows the same pattern: the literal and the member it reads have
                ' the same name. A caller can therefore build the key from the member's name text.
                sWindowName = CO_sWNCompanySetup  'Company Setup 
            Case "CO_sWNInternetAddress"
                sWindowName = CO_sWNInternetAddress
            ' This literal spells "AAtrx" while the member read is written "AATrx". VB resolves
            ' identifiers regardless of case, but callers should pass the key exactly as this
            ' literal spells it.
            Case "CO_sWNAAtrxDimCodeMnt"
                sWindowName = CO_sWNAATrxDimCodeMnt
            Case "CO_sWNAccountMaintenance"
                sWindowName = CO_sWNAccountMaintenance
            Case "CO_sWNGLSegment"
                sWindowName = CO_sWNGLSegment
            Case "CO_sWNTransactionEntry"
                sWindowName = CO_sWNTransactionEntry

            ' Adding a window to the lookup takes both a member and a Case here. Without the Case,
            ' its key falls through to the empty default even though the member exists.
            Case "CO_sWNJEInquiry"
                sWindowName = CO_sWNJEInquiry
            Case "CO_sWNHRApplicant"
                sWindowName = CO_sWNHRApplicant

            Case "CO_sWNHRDiscipline"
                sWindowName = CO_sWNHRDiscipline

            Case "CO_sWNItemTransactionEntry"
                sWindowName = CO_sWNItemTransactionEntry


            Case "CO_sWNItemTransInquiry"
                sWindowName = CO_sWNItemTransInquiry
            Case "CO_sWNItemTransferEntry"
                sWindowName = CO_sWNItemTransferEntry


            Case "CO_sWNAssemblyEntry"
                sWindowName = CO_sWNAssemblyEntry

            Case "CO_sWNItemMaintenance"
                sWindowName = CO_sWNItemMaintenance
            Case "CO_sWNBillOfMaterials"
                sWindowName = CO_sWNBillOfMaterials
            Case "CO_sWNAssemblyEntry"
                sWindowName = CO_sWNAssemblyEntry
            Case "CO_sWNAssemblyInquiry"
                sWindowName = CO_sWNAssemblyInquiry

            Case "CO_sWNItemVendorMaintenance"
                sWindowName = CO_sWNItemVendorMaintenance
            Case "CO_sWNItemCurrency"
                sWindowName = CO_sWNItemCurrency


            Case "CO_sWNItemQuantitiesMaintenance"
                sWindowName = CO_sWNItemQuantitiesMaintenance
            Case "CO_sWNSiteBinMaint"
                sWindowName = CO_sWNSiteBinMaint
            Case "CO_sWNSiteMaintenance"
                sWindowName = CO_sWNSiteMaintenance
            Case "CO_sWNItemResourcePlanning"
                sWindowName = CO_sWNItemResourcePlanning
            Case "CO_sWNInTransit"
                sWindowName = CO_sWNInTransit

            Case "CO_sWNEquipmentMaintenance"
                sWindowName = CO_sWNEquipmentMaintenance
            Case "CO_sWNDeferrals"
                sWindowName = CO_sWNDeferrals


            ' Branches are grouped only for reading. Their order does not change which value a
            ' given key returns, because each literal is tested against the key independently.
            Case "CO_sWNEmployeeMaintenance"
                sWindowName = CO_sWNEmployeeMaintenance
            Case "CO_sWNPayrollTransactionEntry"
                sWindowName = CO_sWNPayrollTransactionEntry
            Case "CO_sWNEmployeeDeduction"
                sWindowName = CO_sWNEmployeeDeduction
            Case "CO_sWNEmployeeBenefit"
                sWindowName = CO_sWNEmployeeBenefit

            Case "CO_sWNEditPayablesCheckBatch"
                sWindowName = CO_sWNEditPayablesCheckBatch
            Case "CO_sWNPayablesTransactionEntryDist"
                sWindowName = CO_sWNPayablesTransactionEntryDist
            Case "CO_sWNPMManualPayment"
                sWindowName = CO_sWNPMManualPayment

            Case "CO_sWNPayablesTransactionInq"
                sWindowName = CO_sWNPayablesTransactionInq

            Case "CO_sWNPayablesTransactionEntry"
                sWindowName = CO_sWNPayablesTransactionEntry

            ' Renaming a member means changing both the identifier on the right and the literal on
            ' the left. Otherwise a caller passing the new name gets the empty string back.
            Case "CO_sWNPOPDistributionEntry"
                sWindowName = CO_sWNPOPDistributionEntry

            Case "CO_sWNPurchInvoiceDist"
                sWindowName = CO_sWNPurchInvoiceDist
            Case "CO_sWNPOPInvoices"
                sWindowName = CO_sWNPOPInvoices
            Case "CO_sWNPORequisition"
                sWindowName = CO_sWNPORequisition
            Case "CO_sWNPurchaseOrderEntry"
                sWindowName = CO_sWNPurchaseOrderEntry
            Case "CO_sWNPOInquiry"
                sWindowName = CO_sWNPOInquiry

            Case "CO_sWNVoidOpen"
                sWindowName = CO_sWNVoidOpen
            Case "CO_sWNVoidHistoric"
                sWindowName = CO_sWNVoidHistoric

            Case "CO_sWNReceivingsTransactionEntry"
                sWindowName = CO_sWNReceivingsTransactionEntry

            Case "CO_sWNVendorMaintenance"
                sWindowName = CO_sWNVendorMaintenance
            Case "CO_sWNVendorAddressMaintenance"
                sWindowName = CO_sWNVendorAddressMaintenance
            Case "CO_sWNVendorInquiry"
                sWindowName = CO_sWNVendorInquiry


            ' The member is read afresh on each call, so if its value changes between calls, the
            ' lookup returns the newer value.
            Case "CO_sWNRMCashApply"
                sWindowName = CO_sWNRMCashApply

            Case "CO_sWNCustomerAddressMaintenance"
                sWindowName = CO_sWNCustomerAddressMaintenance
            Case "CO_sWNCustomerInquiry"
                sWindowName = CO_sWNCustomerInquiry

            Case "CO_sWNItemInquiry"
                sWindowName = CO_sWNItemInquiry
            Case "CO_sWNVendorInquiry"
                sWindowName = CO_sWNVendorInquiry

            Case "CO_sWNEmployeeInquiry"
                sWindowName = CO_sWNEmployeeInquiry


            Case "CO_sWNCustomerItemMaintenance"
                sWindowName = CO_sWNCustomerItemMaintenance
            Case "CO_sWNCustomerMaintenance"
                sWindowName = CO_sWNCustomerMaintenance
            Case "CO_sWNSalesProspectMaintenance"
                sWindowName = CO_sWNSalesProspectMaintenance

            Case "CO_sWNReceivablesTransactionEntry"
                sWindowName = CO_sWNReceivablesTransactionEntry
            Case "CO_sWNReceivablesTransactionInquiry"
                sWindowName = CO_sWNReceivablesTransactionInquiry

            ' Keys are plain strings with no validation beyond the Case match. Leading or trailing
            ' spaces in a caller's key therefore miss every branch.
            Case "CO_sWNSalesTransactionEntry"
                sWindowName = CO_sWNSalesTransactionEntry

            Case "CO_sWNSalespersonMaintenance"
                sWindowName = CO_sWNSalespersonMaintenance
            Case "CO_sWNSalesTransactionInquiry"
                sWindowName = CO_sWNSalesTransactionInquiry

            Case "CO_sWNSalesSerialEntry"
                sWindowName = CO_sWNSalesSerialEntry

            Case "CO_sWNSalesTerritoryMaintenance"
                sWindowName = CO_sWNSalesTerritoryMaintenance

            Case "CO_sWNRMAEntry"
                sWindowName = CO_sWNRMAEntry

            Case "CO_sWNInTransit"
                sWindowName = CO_sWNInTransit
            Case "CO_sWNEquipmentMaintenance"
                sWindowName = CO_sWNEquipmentMaintenance

            Case "CO_sWNDeferrals"
                sWindowName = CO_sWNDeferrals


            ' These are the last branches checked. A key that gets past them without matching
            ' leaves sWindowName at its empty starting value.
            Case "CO_sWNUserSetup"
                sWindowName = CO_sWNUserSetup
            Case "CO_sWNSYPaymentTerms"
                sWindowName = CO_sWNSYPaymentTerms
            Case "CO_sWNCollectionsMaint"
                sWindowName = CO_sWNCollectionsMaint
        End Select

        ' Returns either the value taken from the matched member or the empty string set at the
        ' start. An unmatched key never causes an exception here.
        Return sWindowName

    End Function

#End Region  '//Misc Functions



End Class  '//Class
End Namespace  '//Namespace
