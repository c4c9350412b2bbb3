' Holds a flat set of named string slots as process-wide shared state that any code in the program
' can read or overwrite. None of the fields gets a value here, so each starts as Nothing and stays
' so until other code assigns it; assignment must therefore come before any read that needs text.
' Each field is an independent Public Shared String, with no grouping, checking or change notice
' between them.
Namespace A
''' <summary>
''' Because every member is Shared, creating an instance adds no storage of its own; all access sees
''' one copy per application domain.
''' </summary>
Public Class CO_advTitaniumGP_tgpConstants
    ''' <summary>
    ''' These are mutable Shared fields rather than Const or ReadOnly, so their values are set at
    ''' run time, and a later assignment replaces an earlier one for every reader.
    ''' </summary>
    Public Shared CO_advSO_DROP_eConnectError As String
    Public Shared CO_advSO_CREATE_eConnectError As String
    Public Shared CO_advSO_VendorAddress As String
    Public Shared CO_advSO_Vendor As String
    Public Shared CO_advSO_PriceSheet As String
    Public Shared CO_advSO_Employee As String
    Public Shared CO_advSO_CustomerAddress As String
    Public Shared CO_advSO_Customer As String
    ''' <summary>
    ''' The fields sharing the TGPSafe_ prefix are still separate variables; setting one leaves the
    ''' others untouched.
    ''' </summary>
    Public Shared CO_advSO_TGPSafe_UsersInARoleTask As String
    Public Shared CO_advSO_TGPSafe_UsersForWindow As String
    Public Shared CO_advSO_TGPSafe_TaskWindowChanges As String
    Public Shared CO_advSO_TGPSafe_TasksForAWindow As String
    Public Shared CO_advSO_TGPSafe_SecurityChanges As String
    Public Shared CO_advSO_TGPSafe_RoleTaskChanges As String
    ''' <summary>
    ''' RoleChanges2 is declared before RoleChanges1, but declaration order has no effect on how
    ''' either is read or assigned.
    ''' </summary>
    Public Shared CO_advSO_TGPSafe_RoleChanges2 As String
    Public Shared CO_advSO_TGPSafe_RoleChanges1 As String
    Public Shared CO_advSO_TGPSafe_PowerUsers As String
    Public Shared CO_advSO_TGPSafe_FiscalPeriodChanges As String
    Public Shared CO_advSO_TGPSafe_ClosedFiscal As String
    Public Shared CO_advSO_TGPRememberEWView As String
    Public Shared CO_advSO_TableFieldsList As String
    Public Shared CO_advSO_SOPVoidDoc As String
    Public Shared CO_advSO_SOPUpdate As String
    Public Shared CO_advSO_SOPProcHold As String
    ''' <summary>
    ''' The _BK field and SOPLineUpdate below it hold separate values; assigning one never copies
    ''' into the other.
    ''' </summary>
    Public Shared CO_advSO_SOPLineUpdate_BK As String
    Public Shared CO_advSO_SOPLineUpdate As String
    ''' <summary>
    ''' SOPDoc1 and SOPDoc2 are likewise two distinct slots, each Nothing until set.
    ''' </summary>
    Public Shared CO_advSO_SOPDoc1 As String
    Public Shared CO_advSO_SOPDoc2 As String
    Public Shared CO_advSO_SOPDeleteLine As String
    Public Shared CO_advSO_SOPDeleteDoc As String
    Public Shared CO_advSO_SiteBin As String
    Public Shared CO_advSO_Site As String
    Public Shared CO_advSO_SalesTerritory As String
    Public Shared CO_advSO_SalesRep As String
    Public Shared CO_advSO_RMTransaction As String
    Public Shared CO_advSO_RMCashReceipts As String
    Public Shared CO_advSO_RMApply As String
    Public Shared CO_advSO_RMA As String
    Public Shared CO_advSO_ResourcesView As String
    Public Shared CO_advSO_RememberView As String
    Public Shared CO_advSO_RememberTriggers As String
    Public Shared CO_advSO_PurchasingInvoice As String
    Public Shared CO_advSO_PurchaseOrderLine As String
    Public Shared CO_advSO_PurchaseOrderHeader As String
    Public Shared CO_advSO_Prospects As String
    Public Shared CO_advSO_PriceList As String
    Public Shared CO_advSO_POReceipt As String
    Public Shared CO_advSO_PO As String
    Public Shared CO_advSO_PMTransaction As String
    Public Shared CO_advSO_PayrollTransaction As String
    Public Shared CO_advSO_PATimesheet As String
    Public Shared CO_advSO_PAMiscLog As String
    Public Shared CO_advSO_PAExpense As String
    Public Shared CO_advSO_OpenDocs As String
    Public Shared CO_advSO_NextID As String
    Public Shared CO_advSO_ManualPayment As String
    Public Shared CO_advSO_JournalEntry As String
    Public Shared CO_advSO_ItemVendors As String
    Public Shared CO_advSO_ItemSite As String
    Public Shared CO_advSO_Items As String
    Public Shared CO_advSO_ItemCurrency As String
    Public Shared CO_advSO_ItemClassSetup As String
    Public Shared CO_advSO_InvTransfer As String
    Public Shared CO_advSO_InvTransaction As String
    Public Shared CO_advSO_InvBinToBinTransfer As String
    Public Shared CO_advSO_InTransitTransfer As String
    Public Shared CO_advSO_InternetAddress As String
    Public Shared CO_advSO_InserterRowView As String
    Public Shared CO_advSO_FSContract As String
    Public Shared CO_advSO_FixedAssetsBook As String
    Public Shared CO_advSO_FixedAssets As String
    Public Shared CO_advSO_EquipmentMaintenance As String
    Public Shared CO_advSO_EmployeePayCode As String
    Public Shared CO_advSO_EmployeeDeduction As String
    Public Shared CO_advSO_EmployeeBenefit As String
    Public Shared CO_advSO_EmployeeAttenanceMaint As String
    Public Shared CO_advSO_CustomerItems As String
    Public Shared CO_advSO_COA As String
    Public Shared CO_advSO_BillofMaterials As String
    Public Shared CO_advSO_BankTransaction As String
    Public Shared CO_advSO_AttendanceTransferEntry As String
    Public Shared CO_advSO_AssemblyEntry As String
    Public Shared CO_advSO_AAJournalEntry As String
    ''' <summary>
    ''' Code reading this last field, like any other here, must allow for Nothing if it runs before
    ''' the field is assigned.
    ''' </summary>
    Public Shared CO_advSO_AA As String
End Class
End Namespace
