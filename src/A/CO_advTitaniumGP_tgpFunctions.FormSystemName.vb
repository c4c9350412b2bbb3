' Translates a form label into the internal system name of a form, or returns an empty string when
' no label matches. The function's return variable starts empty and is then overwritten by every
' matching check, so the last matching check decides the result.
Imports System.Data.OleDb
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.IO.StreamReader
Imports System.IO.StreamWriter
Imports TGPResources
Imports TGPResources.textboxsecure
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports System.Xml.Serialization
Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

#Region "Unknown"

    ''' <summary>
    ''' Several labels are aliases for one target, for example "Customer Lookup" and
    ''' "AR_Customer_Lookup". Matching is by exact equality, so a label with different spacing or
    ''' punctuation falls through to the empty result.
    ''' </summary>
    Public Shared Function CO_GetFormSystemName(ByVal strForm As String) As String
        Try
            ' This default is what an unknown label such as "Foo" returns, because no check below
            ' assigns to it.
            CO_GetFormSystemName = ""

            ' The Select covers only the credit card label, and the If checks that follow handle
            ' every other label. The If checks run even after the Select has matched.
            Select Case strForm
                Case "Credit Card Distribution"
                    CO_GetFormSystemName = "GL_frmCOALookupExt1"
            End Select

            If strForm = "Base Chart of Accounts Lookup" Or strForm = "Chart Of Accounts Lookup Addl Field 1" Then CO_GetFormSystemName = "GL_frmChartOfAccountsLookup"
            If strForm = "Customer Lookup" Or strForm = "AR_Customer_Lookup" Then CO_GetFormSystemName = "AR_frmCustomerLookup"
            If strForm = "Customer Hold" Or strForm = "AR_Customer_Hold" Then CO_GetFormSystemName = "AR_frmCustomerHold"
            If strForm = "Guarantor Maintenance" Then CO_GetFormSystemName = "AR_frmGuarantorMaintenance"
            If strForm = "TransferAccount" Or strForm = "Transfer_Account" Then CO_GetFormSystemName = "AR_frmTransferAccount"
            If strForm = "Void_Payment" Then CO_GetFormSystemName = "AR_frmVoidPayment"
            If strForm = "Void_Applied_Credit_Memo" Then CO_GetFormSystemName = "AR_frmVoidAppliedCreditMemo"
            If strForm = "Void_Finance_Charge" Then CO_GetFormSystemName = "AR_frmVoidFinanceCharges"
            If strForm = "Void_RM_Applied" Then CO_GetFormSystemName = "AR_frmVoidRMApplied"
            If strForm = "Void_On_Hold" Then CO_GetFormSystemName = "AR_frmOnHoldTransactionVoid"
            If strForm = "Address_Maintenance" Then CO_GetFormSystemName = "AR_frmAddressMaintenance"
            ' Five labels for the ship-via, freight and miscellaneous changes all map to the same
            ' combined form.
            If strForm = "Change_Ship_Via_Code" Or _
               strForm = "AR_Change_Freight_Misc" Or _
               strForm = "Change_Freight_Misc" Or _
               strForm = "Change_Misc" Or _
               strForm = "Change_Freight" Then CO_GetFormSystemName = "AR_frmChangeFrtMscAll"
            If strForm = "Write_Off" Then CO_GetFormSystemName = "AR_frmWriteOff"
            If strForm = "Clear_Write_Off Batch" Or strForm = "Clear_Write_Off_Batch" Then CO_GetFormSystemName = "AR_frmClearWriteOffBatch"
            If strForm = "Sales_Hold_Processing" Then CO_GetFormSystemName = "AR_frmSalesHoldProcessing"
            If strForm = "Advanced_Payment_Application" Then CO_GetFormSystemName = "AR_frmAdvancedPaymentApplication"
            If strForm = "Print_Invoices" Then CO_GetFormSystemName = "AR_frmPrintInvoices"
            If strForm = "PPS with Item Tax" Then CO_GetFormSystemName = "AR_frmPPSApplyWithItemTax"
            If strForm = "PPS No Item Tax" Then CO_GetFormSystemName = "AR_frmPPSApplyNoItemTax"
            If strForm = "PPS No Taxes" Then CO_GetFormSystemName = "AR_frmPPSApplyNoTaxes"
            If strForm = "Receipt_Processing" Then CO_GetFormSystemName = "AR_frmReceiptProcessing"
            If strForm = "Fiscal_Period_Setup" Then CO_GetFormSystemName = "frmFiscalPeriodSetup"
            If strForm = "Generate_GL_Journal_Entries" Then CO_GetFormSystemName = "CO_frmGenerateGLJournalEntries"
            If strForm = "Item_Maint" Then CO_GetFormSystemName = "IV_frmItemMaint"
            If strForm = "Item_Lookup_Window" Then CO_GetFormSystemName = "IV_frmItemLookupWindow"
            If strForm = "Adjustment_Batches" Then CO_GetFormSystemName = "AR_frmPostAdjustmentBatch"
            If strForm = "MC_Variance_Correction" Then CO_GetFormSystemName = "GL_frmMCVarianceCorrection"
            If strForm = "Deposits" Then CO_GetFormSystemName = "GL_frmCheckbook"
            ' Both Deposits checks run in sequence, and this later one overwrites the previous
            ' value. As a result, "Deposits" returns "CM_frmCheckbook".
            If strForm = "Deposits" Then CO_GetFormSystemName = "CM_frmCheckbook"
            If strForm = "Cash_Receipts_Entry" Then CO_GetFormSystemName = "AR_frmCashReceiptsEntry"

            ' A Nothing argument matches none of the comparisons above because it is compared as
            ' an empty string. Calling Trim on it here raises a NullReferenceException.
            If strForm.Trim() <> "" And CO_GetFormSystemName.Trim() = "" Then
            End If

            Return (CO_GetFormSystemName)
        Catch ex As Exception
            ' A bare Throw rethrows the exception with its original stack trace, so callers see
            ' the original failure unchanged.
            Throw
        End Try
    End Function
#End Region

End Class
End Namespace
