' Translates an internal window name into a display name that people can read. The shared function
' CO_GetWindowNameBack compares the given name against pairs of constants. The CO_sWN constants
' are the values it matches, and the WN constants are the values it returns. It keeps no state and
' needs no earlier setup, so it can be called without an instance of the add-in class.
Imports Dynamics
Imports Dynamics.Forms
Imports Dynamics.Reports
'Dexterity Shell
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports GpCustomizationPrimer

Namespace A
  Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    '%%%Constant Windows Names

    Public Shared Function CO_GetWindowNameBack(ByVal sWindowName As String) As String

      '--------------------------------------------------------------------------------------------------------------
      '  Description:  Get a window name for human translation
      '
      '  Parameters: sWindowName  - Window name to translate
      '
      '  Returns:    Translated Window Name
      '
      Dim sTranslatedWindowName As String

      Try
        ' The result starts as an empty string, so a name that matches no case below comes back
        ' empty rather than as Nothing. Callers can test for an empty result to detect a window
        ' this lookup does not know.
        sTranslatedWindowName = ""
        'Select case from GPTW Windows
        Select Case sWindowName
          ' Select Case checks the cases from top to bottom and takes only the first one whose
          ' constant equals sWindowName. If two CO_sWN constants ever share a value, only the
          ' higher case can be reached, so keep each constant distinct. Adding a window takes one
          ' line here that pairs its CO_sWN constant with its WN display name.
          Case CO_sWNCompanySetup : sTranslatedWindowName = WNCompanySetup
          Case CO_sWNInternetAddress : sTranslatedWindowName = WNInternetAddress
          Case CO_sWNTransactionEntry : sTranslatedWindowName = WNTransactionEntry
          Case CO_sWNItemMaintenance : sTranslatedWindowName = WNItemMaintenance
          Case CO_sWNBillOfMaterials : sTranslatedWindowName = WNBillOfMaterials
          Case CO_sWNAssemblyEntry : sTranslatedWindowName = WNAssemblyEntry
          Case CO_sWNAssemblyInquiry : sTranslatedWindowName = WNAssemblyInquiry
          Case CO_sWNItemVendorMaintenance : sTranslatedWindowName = WNItemVendorMaintenance
          Case CO_sWNItemCurrency : sTranslatedWindowName = WNItemCurrency
          Case CO_sWNItemTransInquiry : sTranslatedWindowName = WNItemTransInquiry
          Case CO_sWNItemTransactionEntry : sTranslatedWindowName = WNItemTransactionEntry
          Case CO_sWNItemTransferEntry : sTranslatedWindowName = WNItemTransferEntry
          Case CO_sWNSiteMaintenance : sTranslatedWindowName = WNSiteMaintenance
          Case CO_sWNItemResourcePlanning : sTranslatedWindowName = WNItemResourcePlanning
          Case CO_sWNInTransit : sTranslatedWindowName = WNInTransit
          Case CO_sWNEquipmentMaintenance : sTranslatedWindowName = WNEquipmentMaintenance
          Case CO_sWNDeferrals : sTranslatedWindowName = WNDeferrals
          Case CO_sWNItemQuantitiesMaintenance : sTranslatedWindowName = WNItemQuantitiesMaintenance
          Case CO_sWNEmployeeMaintenance : sTranslatedWindowName = WNEmployeeMaintenance
          Case CO_sWNEmployeeDeduction : sTranslatedWindowName = WNEmployeeDeduction
          Case CO_sWNPayrollTransactionEntry : sTranslatedWindowName = WNPayrollTransactionEntry
          Case CO_sWNEmployeeBenefit : sTranslatedWindowName = WNEmployeeBenefit
          Case CO_sWNVendorMaintenance : sTranslatedWindowName = WNVendorMaintenance
          Case CO_sWNVendorAddressMaintenance : sTranslatedWindowName = WNVendorAddressMaintenance
          Case CO_sWNPayablesTransactionEntry : sTranslatedWindowName = WNPayablesTransactionEntry
          Case CO_sWNPMManualPayment : sTranslatedWindowName = WNPMManualPayment
          Case CO_sWNPayablesTransactionEntryDist : sTranslatedWindowName = WNPayablesTransactionEntryDist
          Case CO_sWNEditPayablesCheckBatch : sTranslatedWindowName = WNEditPayablesCheckBatch
          Case CO_sWNPORequisition : sTranslatedWindowName = WNPORequisition
          Case CO_sWNPurchaseOrderEntry : sTranslatedWindowName = WNPurchaseOrderEntry
          Case CO_sWNPOInquiry : sTranslatedWindowName = WNPOInquiry
          Case CO_sWNVoidOpen : sTranslatedWindowName = WNVoidOpen
          Case CO_sWNVoidHistoric : sTranslatedWindowName = WNVoidHistoric
          Case CO_sWNReceivingsTransactionEntry : sTranslatedWindowName = WNReceivingsTransactionEntry
          Case CO_sWNCustomerMaintenance : sTranslatedWindowName = WNCustomerMaintenance
          Case CO_sWNCustomerInquiry : sTranslatedWindowName = WNCustomerInquiry
          Case CO_sWNItemInquiry : sTranslatedWindowName = WNItemInquiry
          Case CO_sWNVendorInquiry : sTranslatedWindowName = WNVendorInquiry
          Case CO_sWNEmployeeInquiry : sTranslatedWindowName = WNEmployeeInquiry
          Case CO_sWNCustomerAddressMaintenance : sTranslatedWindowName = WNCustomerAddressMaintenance
          Case CO_sWNCustomerItemMaintenance : sTranslatedWindowName = WNCustomerItemMaintenance
          Case CO_sWNSalesProspectMaintenance : sTranslatedWindowName = WNSalesProspectMaintenance
          Case CO_sWNSalesTransactionEntry : sTranslatedWindowName = WNSalesTransactionEntry
          Case CO_sWNSalespersonMaintenance : sTranslatedWindowName = WNSalespersonMaintenance
          Case CO_sWNSalesTerritoryMaintenance : sTranslatedWindowName = WNSalesTerritoryMaintenance
          Case CO_sWNRMAEntry : sTranslatedWindowName = WNRMAEntry
          ' This is the last pair. Any name that equals none of these constants falls through with
          ' the empty result set above.
          Case CO_sWNSYPaymentTerms : sTranslatedWindowName = WNSYPaymentTerms
        End Select

        ' The value is returned from inside the Try block, and nothing runs after it. The function
        ' therefore ends either with this string or with the exception rethrown below.
        Return sTranslatedWindowName

      Catch ex As Exception

        ' A bare Throw rethrows the caught exception as it is and keeps its original stack trace.
        ' Callers see any failure exactly as it was raised, and nothing is logged or replaced
        ' here.
        Throw

      End Try

    End Function
  End Class
End Namespace
