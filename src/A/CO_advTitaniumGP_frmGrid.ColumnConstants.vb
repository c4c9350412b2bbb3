Namespace A
Partial Public Class CO_advTitaniumGP_frmGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ' Column positions of the purchase order and inventory transfer results shown by CO_GetPO,
    ' CO_GetInvTransfer and CO_GetInvTransaction, in the order their queries return them.
    Private Const EMPTY As Integer = 0
    Private Const EDI_DateFormat As String = "d"

    Private Const COLUMN_POXML_POLineNumber As Integer = 0
    Private Const COLUMN_POXML_POItemNO As Integer = 1
    Private Const COLUMN_POXML_VendorItemNO As Integer = 2
    Private Const COLUMN_POXML_POItemDescription As Integer = 3
    Private Const COLUMN_POXML_POUnitofmeasure As Integer = 4
    Private Const COLUMN_POXML_POQty As Integer = 5
    Private Const COLUMN_POXML_POUnitPrice As Integer = 6
    Private Const COLUMN_POXML_POExtendedPrice As Integer = 7
    Private Const COLUMN_POXML_POTotalAmount As Integer = 8
    Private Const COLUMN_POXML_POExpectedDate As Integer = 9
    Private Const COLUMN_POXML_POPromisedDate As Integer = 10
    Private Const COLUMN_POXML_PODocumentDate As Integer = 11
    Private Const COLUMN_POXML_POUpdateDate As Integer = 12
    Private Const COLUMN_POXML_POElectronicMsgID As Integer = 13

    Private Const COLUMN_INVTRANSXML_TRANSFERNO As Integer = 0
    Private Const COLUMN_INVTRANSXML_ITEMNO As Integer = 1
    Private Const COLUMN_INVTRANSXML_ITEMDESC As Integer = 2
    Private Const COLUMN_INVTRANSXML_FROMSITEQTY As Integer = 3
    Private Const COLUMN_INVTRANSXML_TOSITEQTY As Integer = 4
    Private Const COLUMN_INVTRANSXML_ITEMQTY As Integer = 5

    ' Column positions, widths, formats and source columns of the journal and receivings results
    ' shown by CO_GetJournal_I, CO_GetQuickJournal, CO_GetReceivings and CO_GetPMBatch.
    Private Const CO_Zero_Int As Integer = 0
    Private Const CO_Int_One As Integer = 1
    Private Const CO_TxtInt As Integer = 4
    Private Const CO_UnChecked As Boolean = False
    Private Const CO_Amount_Format As String = "N2"
    Private Const CO_Date_Format As String = "d"
    Private Const CO_FORMAT_Amount As String = "N2"
    Private Const CO_FORMAT_Number As String = "N0"
    Private Const CO_FORMAT_Number_4DP As String = "N4"

    Private Const CO_Dim_Rec_Grid_Def As Integer = 0
    Private Const CO_Entry_Number_Col_Temp As Integer = 0
    Private Const CO_Amount_Col_Temp As Integer = 1
    Private Const CO_Dim_Temp_Col As Integer = 1
    Private Const CO_Dim_Amount_Col As Integer = 1
    Private Const CO_Dim_Rec_Grid_Total As Integer = 1
    Private Const MO_Grd_Pay_Amt_DBO As Integer = 1
    Private Const CO_Entry_Date_Col_Temp As Integer = 2
    Private Const CO_Remark_Col_Temp As Integer = 3
    Private Const CO_Reference_Col_Temp As Integer = 3
    Private Const CO_Journal_Str_Loop_Int As Integer = 3
    Private Const CO_Source_Col_Temp As Integer = 4
    Private Const CO_Entry_Number_Int As Integer = 4
    Private Const CO_Batch_Number_Col_Temp As Integer = 5
    Private Const CO_Cash_Sweep_Temp_Two As Integer = 5
    Private Const MO_Grd_Pay_Paid As Integer = 5
    Private Const MO_Grd_Pay_Checked As Integer = 5

    Private Const CO_Batch_NumberForce_Temp As Integer = 100
    Private Const CO_JournalEntry_ForceFormed_Temp As Integer = 100
    Private Const CO_JournalBatchForceFormed_Temp As Integer = 100
    Private Const CO_JournalEntryForceFormed_Temp As Integer = 100
    Private Const CO_JournalEntryDateForceFormed_Temp As Integer = 90
    Private Const CO_JournalReferenceForceFormed_Temp As Integer = 200
    Private Const CO_JournalForceFormed_Temp As Integer = 34
    Private Const CO_Due_Date_Col_Temp As Integer = 90

    Private Const CO_MoneyDBOI As String = "DEBITAMT"
    Private Const CO_MoneyCROI As String = "CRDTAMNT"
    Private Const CO_DateDBO As String = "TRXDATE"
    Private Const CO_NumberDBOI As String = "REFRENCE"
    Private Const CO_MemoDBOI As String = "SOURCDOC"
    Private Const CO_MoneyDBRI As String = "EXTDCOST"
    Private Const CO_MoneyCRERI As String = "CRDTAMNT"
    Private Const CO_DateDBRI As String = "DOCDATE"
    Private Const CO_VoodooDBRI As String = "SOURCDOC"
    Private Const CO_MemoDBRI As String = "RELTRXNO"
    Private Const CO_MemoCRERI As String = "RELDOCNO"
    Private Const CO_DateInventroyRI As String = ", EXPNDATE"

End Class
End Namespace
