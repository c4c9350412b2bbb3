' The constants of the extension windows: captions and messages, the layout of the extension
' window beside its host, the names of the extension tables' columns and of the controls inside an
' extension window, and the pieces of SQL CO_InsertRecord assembles.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Clearing an extension form (CO_ClearExtensionForm)"
    ' Rich text boxes with these tags keep their text when the form is cleared.
    Friend Const CO_RTF_LinesRoot As String = "RTF_LinesRoot"
    Friend Const CO_RTF_Lines As String = "RTF_Lines"
    Friend Const CO_Expandir As String = "Expandir"
    ' A tab page holds its inputs in the panel of this name (the name the window's clearing reads);
    ' each input's caption is the label named CO_Label & (the input's Tag without CO_AfterName).
    Friend Const CO_FieldsPanel As String = "SaxPanel"
    Friend Const CO_TabControls As String = "TabControls"
    Friend Const CO_Label As String = "lbl"
    Friend Const CO_AfterName As String = "_After"
    Friend Const CO_TextBoxListView As String = "TextBoxListView"
    ''' <summary>A cleared date input shows the host's user date.</summary>
    Friend Shared ReadOnly Property CO_FechaDelSistema As Date
        Get
            Return Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value
        End Get
    End Property
#End Region

#Region "Flags and tables of the host windows' handlers"
    Friend Const CO_Yes As Integer = 1
    Friend Const CO_No As Integer = 0
    Friend Const CO_cStr_Blank As String = ""
    Friend Const CO_cBln_True As Boolean = True
    ' Whether an extension window stays above the host's dialogs (False lets a dialog show above it).
    Friend Shared CO_TopMostSalesPrsElastic As Boolean = False
    Friend Shared CO_TopMostSiteElastic As Boolean = False
    Friend Shared CO_TopMostIVRElastic As Boolean = False
    Friend Shared CO_TopMostTerritoryElastic As Boolean = False
    Friend Shared CO_TopMostVenDetailsElastic As Boolean = False
    Friend Shared CO_TopMostVenAddressElastic As Boolean = False
    Friend Shared CO_TopMostForms As Boolean = False
    Friend Shared CO_TopMostRTFEditor As Boolean = False
    Friend Shared CO_IsVendorExtended As Boolean = False
    ' The work tables of the host documents an extension window reads beside its own.
    Friend Const CO_tngPurchaseOrderHeaderWork As String = "POP10100"
    Friend Const CO_tngPurchaseOrderLineWork As String = "POP10110"
    Friend Const CO_tngPopReceiptWork As String = "POP10300"
    Friend Const CO_tngPayablesWork As String = "PM10000"
    Friend Const CO_tngItemTransactionWork As String = "IV10000"
    Friend Const CO_tngSerialLotWork As String = "IV10002"
    ' The manufacturing windows extend on open when the user's setting (key of segment 2000)
    ' holds the value of segment 2010 and the window is not extended yet.
    Friend Const CO_tgpCheckActivated As Boolean = True
    Friend Const CO_tgpCheckExecute As Boolean = True
    Friend Const CO_tgpCheckIsExtended As Boolean = False
    Friend Shared Function CO_TGPSegCode(ByVal CO_sSegment As String) As String
        Return "TGPSEG" & CO_sSegment
    End Function

    ''' <summary>The host tables and document types of the sales and receivables windows.</summary>
    Friend NotInheritable Class CO_advClassFactory
        Public Const CO_TGPTitaniumGP As String = "TitaniumGP"
        Public Const CO_TGPEmployeeMaster As String = "UPR00100"
        Public Const CO_TGPVendorMaintenance As String = "PM00200"
        Public Const CO_TGPProspectMaintenance As String = "SOP00200"
        Public Const CO_TGPReceivablesTransactionEntry As String = "Receivables Transaction Entry"
        Public Const CO_TGPReceivablesTransactionInquiry As String = "Receivables Transaction Inquiry"
        Public Const CO_TGPSalesTransaction_Entry As String = "Sales Transaction Entry"
        Public Const CO_TGPReceivablesTransactionTable As String = "RM20101"
        Public Const CO_TGPSOP30200 As String = "SOP30200"
        Public Const CO_TGPSOP30300 As String = "SOP30300"
        ' The setting that turns the sales windows' extension on, and its "on" value.
        Public Const CO_TGPSOPCheckRMCustomer As String = "SOPCheckRMCustomer"
        Public Const CO_TGPClassSOPConfig As String = "true"
        ' Receivables document types: the name the inquiry window shows, and its number.
        Public Const CO_TGPClassSOPTypeInvoice As String = "Invoice"
        Public Const CO_TGPClassSOPTypeDebitMemo As String = "Debit Memo"
        Public Const CO_TGPClassSOPTypeFinanceCharge As String = "Finance Charge"
        Public Const CO_TGPClassSOPTypeServiceRepair As String = "Service / Repairs"
        Public Const CO_TGPClassSOPTypeWarranty As String = "Warranty"
        Public Const CO_TGPClassSOPTypeCreditMemo As String = "Credit Memo"
        Public Const CO_TGPClassSOPTypeReturn As String = "Return"
        Public Const CO_TGPSOPTypeReceivables As Integer = 1
        Public Const CO_TGPSOPTypeInvoice As Integer = 1
        Public Const CO_TGPSOPTypeDebitMemo As Integer = 3
        Public Const CO_TGPSOPTypeFinanceCharge As Integer = 4
        Public Const CO_TGPSOPTypeServiceRepair As Integer = 5
        Public Const CO_TGPSOPTypeWarranty As Integer = 6
        Public Const CO_TGPSOPTypeCreditMemo As Integer = 7
        Public Const CO_TGPSOPTypeReturn As Integer = 8
    End Class
#End Region

#Region "Opening the extension window beside its host (CO_ExtendWindow)"
    Friend Const CO_DBG_ElasticWin As String = "Elastic"
    Friend Const CO_DBG_Start As String = "Start"
    Friend Const CO_DBG_CallBringWindowTop As String = "Bring host window to top"
    Friend Const CO_DBG_Warning As String = "Warning"
    Friend Const CO_DBG_Error_Occured As String = "Elastic window error"
    Friend Const CO_DIC_Warning As String = "Warning"
    Friend Const CO_DIC_Information As String = "Information"
    Friend Const CO_ADV_Response_OK As Integer = 0
    Friend Const CO_Msg_Warning As Integer = 0
    Friend Const CO_Msg_Information As Integer = 0
    Friend Const CO_Admin_ClientID_Question As String = ""
    Friend Const CO_Elastic_no_Admin_Esteem As String = "Extension windows are turned off. Ask your administrator to turn them on."
    Friend Const CO_Elastic_no_Admin As String = "Extension windows are not available while the add-in is turned off."
    Friend Const CO_Elastic_not_Avaible As String = "Extension windows are not available in the free version."
    Friend Const CO_Actions_not_possible1 As String = "not possible"
    ' The caption marker that lets a user drag the window; the window title follows it.
    Friend Const CO_WinMove As String = ""
    ' Layout of the extension window beside its host: the host's scroll bar width that the docked
    ' window overlaps, its vertical nudge, the width the frame takes and the horizontal offset.
    Friend Const CO_DockSpaceSB As Integer = 16
    Friend Const CO_DockNudge As Integer = 0
    Friend Const CO_WindowWidthAdd As Integer = 0
    Friend Const CO_WindowsOffset As Integer = 0
    ' Placement of the web client's message beside the host window.
    Friend Const CO_oMessageWidthDiv As Integer = 2
    Friend Const CO_oMessageHorRight As Integer = 2
    Friend Const CO_oMessageAdjX As Integer = 0
    Friend Const CO_oMessageAdjY As Integer = 40

    ''' <summary>The feature switches compared with CO_EnabledElastic and CO_rFeatureElastic.</summary>
    Friend Enum CO_Enabled
        DISABLED = 0
        ENABLED = 1
    End Enum
#End Region

#Region "Handlers of the host windows"
    ' The flags the handlers pass to CO_DisplayRecord and CO_DeleteRecord.
    Friend Const CO_ELASTIC_INQUIRY_ONLY As Integer = 1
    Friend Const CO_ELASTIC_PURGE_BATCH As Integer = 1
    Friend Const CO_Zoom_RowId As Integer = 0
    ' Inventory transaction types and the default series of the inventory documents.
    Friend Const CO_TRXTYPE_INVENTORY_ADJUSTMENT As Integer = 1
    Friend Const CO_TRXTYPE_INVENTORY_TRANSFER As Integer = 3
    Friend Const CO_TGP_DEFAULT_SERIES As Integer = 5
    Friend Const CO_TGP_DEFAULT_SERIES_IV As String = "IV"
    ' The message shown when a handler fails.
    Friend Const CO_CapAdvTMessage As String = "Extension window"
    Friend Const CO_MULTIPLE As Integer = 0
    Friend Const CO_JUSTNOW As Integer = 0
    Friend Shared ReadOnly CO_RUN_COLOR As Color = Color.Red
    Friend Const CO_NOTE As String = "Note"
    ' The setting value of a window whose extension is locked.
    Friend Const CO_trLocked As String = "locked"
    ' The last host window served, by name.
    Friend Const WINDOW_Inventory_transactions_by_Item_entry As String = "Item Transaction Entry"
    Friend Const WINDOW_Inventory_transactions_by_tranfers_entry As String = "Item Transfer Entry"
    Friend Const WINDOW_Inventory_transactions_by_Item_inquiry As String = "Item Transaction Inquiry"
    Friend Const WINDOW_Inventory_transaction_batch_entry As String = "Inventory Batch Entry"
    Friend Const WINDOW_Site_Bin_Maintenance As String = "Site Bin Maintenance"
    Friend Const WINDOW_Purchases_Transactions As String = "Purchasing Transactions"
    Friend Const WINDOW_Edit_Payables_Checkbook_Transaction As String = "Edit Payables Checks"
    ' Logging categories and setting keys of the window extension switches.
    Friend Const CL_DEXLOGTYPE As String = "Elastic"
    Friend Const CL_TRGLSEGCHART As String = "GL Segment"
    Friend Const CL_TRCUSTADDR As String = "Customer Address"
    Friend Const CL_TRCUSTOMERITEM As String = "Customer Item"
    Friend Const CL_TRCUSTOMER As String = "Customer"
    Friend Const CL_TRCUSTINQ As String = "Customer Inquiry"
    Friend Const CL_TRMACCTMNT As String = "Account Maintenance"
    Friend Const CL_TRJOURNALENTRY As String = "Journal Entry"
    Friend Const CL_TRJOURNALENTRY_I As String = "Journal Entry Inquiry"
    Friend Const CL_ConfigGroupKey As String = "ElasticGroup"
    Friend Const CL_ConfigExtDefault As String = "true"
    Friend Const CONFIG_ENABLE As Integer = 1
    Friend Const CONFIG_DISABLE As Integer = 0
    Friend Const CO_sFLEOWindowsPrefix As String = "FLEO "
    ''' <summary>The style of a message, passed as its message type.</summary>
    Friend NotInheritable Class Style
        Public Const CO_Desktop As String = "Desktop"
    End Class
    Friend Const CO_sEmptyString As String = ""
    ''' <summary>The current company's database (its intercompany id), where the batch posting check looks for duplicate orders.</summary>
    Friend Shared ReadOnly Property CO_TGPTieDB As String
        Get
            Return Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim
        End Get
    End Property
    ''' <summary>The log entry of a delete for a window alias that has no extension window.</summary>
    Friend NotInheritable Class CO_advTitaniumGP_GlobalConstants
        Public Const STR_CATAGORY_MODULE_INFO As String = "Module Information"
        Public Const STR_RECORD_INFO As String = "Record Information"
        Public Const STR_TABLE_NOT_FOUND As String = "Table not found "
    End Class
    Friend Const CO_vbBinaryCompare As CompareMethod = CompareMethod.Binary
#End Region

#Region "Files, notes and pictures tabs"
    ' Sub-item columns of a file list entry, and the statements on the [advFile] table.
    Friend Const CO_sListCabName As Integer = 0
    Friend Const CO_sListCabExt As Integer = 1
    Friend Const CO_sListCabNoteIndx As Integer = 2
    Friend Const CO_sListCabDcIndx As Integer = 3
    Friend Const CO_sListCabTable As Integer = 4
    Friend Const CO_sSelect As String = "SELECT"
    Friend Const CO_sFrom As String = " FROM"
    Friend Const CO_sDelFrom As String = "DELETE FROM"
    Friend Const CO_sFileImagePermittedExtensions As String = ".BMP.GIF.JPG.JPEG.PNG.TIF.TIFF"
    ' Names of the containers inside an extension window that hold a picture or rich text box.
    Friend Const D_advListView As String = "SCROLL"
    Friend Const D_Panel As String = "Panel"
    Friend Const D_BlankFileForms As String = ""
    ' The segments of a client command of a picture or rich text box, split on "\": prefix, form,
    ' container, control, then those of a second box.
    Friend Shared ReadOnly D_TitaniumGPClickerCommand As String() = {"TGP", "", "", "", "", "", "", ""}
    ' Layout of the notes panel on its tab page.
    Friend Const PadVertical As Integer = 4
    Friend Const PadHorizontal As Integer = 4
    Friend Const NavButtonHeight As Integer = 24
    Friend Const NavButtonTopOffset As Integer = 8
    Friend Const Percent05 As Double = 0.05
    Friend Const Percent20 As Double = 0.2
    Friend Const iiError As Integer = 0
    ' Address verification prompts.
    Friend Const Serialize As String = "Verified address:"
    Friend Const advMessageHead As String = "Address verification"
    Friend Const ExceptionMessage As String = "Error: "
#End Region

#Region "Tab definitions of a window (CO_ShowTabs)"
    Friend Const CSTR_SQL_Table As String = "SQLTable"
    Friend Const CSTR_SQLType As String = "SQLType"
    Friend Const CSTR_PostImage As String = "PostImage"
    Friend Const CSTR_SQLFriendlyName As String = "WindowCaption"
    Friend Const CSTR_SingleQuote As String = "'"
    Friend Const CSTR_DoubleQuote As String = """"
    Friend Const CBT_EndStatement As Integer = 59
    Friend Const CSTR_TGP01100 As String = "TGP01100"
    Friend Const CSTR_Show As String = "Show"
    Friend Const CSTR_Tabs As String = "Tabs "
    ' A tab's type: the custom fields of the record, or of its lines.
    Friend Const TGPMaster As String = "Master"
    Friend Const TGPMasterDetail As String = "MasterDetail"
    Friend Const TGPNormalCustom As String = "Normal"
    Friend Const TGPAdditionalCustom As String = "Additional"
    Friend Const CSTR_tgp As String = "tgp"
    Friend Const CSTR_WEPostCustom As String = "WEPostCustom"
    Friend Const CSTR_WEAVPostCustom As String = "WEAVPostCustom"
    Friend Const DE_NO As String = "false"
    ' The extension tables of the host windows.
    Friend Const CSTR_TGP00100 As String = "TGP00100"
    Friend Const CSTR_TGP00101 As String = "TGP00101"
    Friend Const CSTR_TGP00200 As String = "TGP00200"
    Friend Const CSTR_TGP00201 As String = "TGP00201"
    Friend Const CSTR_TGP00300 As String = "TGP00300"
    Friend Const CSTR_TGP00400 As String = "TGP00400"
    Friend Const CSTR_TGP00500 As String = "TGP00500"
    Friend Const CSTR_TGP00600 As String = "TGP00600"
    Friend Const CSTR_TGP00603 As String = "TGP00603"
    Friend Const CSTR_TGP00800 As String = "TGP00800"
    Friend Const CSTR_TGP00805 As String = "TGP00805"
    Friend Const CSTR_TGP00900 As String = "TGP00900"
    Friend Const CSTR_TGPPOP31100 As String = "TGPPOP31100"
    Friend Const CSTR_TGPPOP31110 As String = "TGPPOP31110"
    Friend Const CSTR_TGPRQ01000 As String = "TGPRQ01000"
    Friend Const CSTR_TGPRQ01100 As String = "TGPRQ01100"
    Friend Const CSTR_PM30200 As String = "PM30200"
#End Region

#Region "Recording the record of an extended window (CO_InsertRecord)"
    Friend Const CO_sWinYes As Integer = 1
    Friend Const CO_sWinNo As Integer = 0
    Friend Const CO_sWinOK As String = "OK"
    Friend Const CO_sWinObjectNotFound As String = "Object not found"
    Friend Const CO_sWinTabNumber As String = "CO_advTabControl"
    Friend Const CO_sWinTGP As String = " (TGP)"
    Friend Const CO_sWinTGPTitle As String = ""
    Friend Const CO_sDynamics As String = "Dynamics "
    Friend Const CO_sWinTabSuffix As String = "]"
    Friend Const CO_sDeleteInsert As String = "["
    Friend Const CO_sDBOwner As String = "dbo."
    Friend Const WITH_NOLOCK As String = " WITH (NOLOCK)"
    Friend Const CO_sSQLElasticTables As String = "dbo."
    Friend Const CO_sSQLElasticTablesEnd As String = ""
    Friend Const CO_sSQLSelectColumns As String = "SELECT COLUMN_NAME FROM "
    Friend Const CO_sSQLInformationSchema As String = "INFORMATION_SCHEMA.COLUMNS WHERE "
    Friend Const CO_sSQLColumnsTable As String = "TABLE_NAME = '"
    Friend Const CO_sSQLColumnsIn As String = "' AND COLUMN_NAME IN ("
    Friend Const CO_sSQLColumnsNext As String = ", '"
    Friend Const CO_sSQLColumnsEmpty As String = "IN ()"
    Friend Const CO_sSQLColumnsNone As String = "IN ('')"
    Friend Const CO_sSQLCloseParen As String = ")"
    Friend Const CO_sSQLComma As String = ", "
    Friend Const CO_sSQLValues As String = ") VALUES ("
    Friend Const CO_sSQLValueOpen As String = "'"
    Friend Const CO_sSQLColumnClose As String = "]"
    Friend Const CO_sSQLInsertColumns As String = " ("
    Friend Const CO_sWinArgumentsCheckRecord As String = "IF NOT EXISTS (SELECT 1 FROM "
    Friend Const CO_sWinArgumentsCheckRecordSec As String = ""
    Friend Const CO_sWinArgumentsCheckRecordThird As String = "["
    Friend Const CO_sFldWINArgumentsCheckFourth As String = "] = '"
    Friend Const CO_sWinArgumentsCheckConfirm As String = ") INSERT INTO "
    Friend Const WHERE As String = " WHERE "
    Friend Const AND_A As String = " AND "
    Friend Const CO_sFldColumnName As String = "COLUMN_NAME"
    Friend Const CO_sLogRecordElasticTables As String = "Record - extension tables"
    Friend Const CO_sLogRecordColumns As String = "Record - key columns"
    Friend Const CO_sLogRecordTrxMacroMessage As String = "Record - insert"
    Friend Const CO_WLogRecordPOP10400updateOK As String = "Record - line updated"
    Friend Const CO_sLogRecordPOP10400updateFAIL As String = "Record - line update failed"
    Friend Const CO_sWinMessageUpdate As String = "Updated"
    Friend Const CO_sTimedOut As String = "timeout"
    Friend Const CO_sWinMessage As String = "Extension window"
    Friend Const CO_iWinOK As Integer = 0
    Friend Const CO_sWinNoDefault As Integer = 0
    Friend Const CO_sWinInformation As String = "Information"
    Friend Const CO_sTypeDynError As String = "Database error: "
    Friend Const CO_sSaveFailed As String = " The record was not saved. "
    Friend Const CO_sMsgSaveFailed As String = "The record was not saved. "
    Friend Const CO_sSystemError As String = "System error"
    ' The key columns of the extension tables, by the host field they hold.
    Friend Const CO_sFldCompName As String = "CMPANYID"
    Friend Const CO_sFldURLID As String = "Master_Type"
    Friend Const CO_sFldDomName As String = "Master_ID"
    Friend Const CO_sFldName As String = "ADRSCODE"
    Friend Const CO_sFldAcct As String = "ACTNUMST"
    Friend Const CO_sFldSegName As String = "SGMTNUMB"
    Friend Const CO_sFldLDesc As String = "SGMNTID"
    Friend Const CO_sFldChknum As String = "DOCNUMBR"
    Friend Const CO_sFldInvoiceNumber As String = "JRNENTRY"
    Friend Const CO_sFldJrnEntry As String = "DSCRIPTN"
    Friend Const CO_sFldIVDocNumber As String = "IVDOCNBR"
    Friend Const CO_sFldIVDocType As String = "IVDOCTYP"
    Friend Const CO_sFldItemNumber As String = "ITEMNMBR"
    Friend Const CO_sFldTransQty As String = "TRXQTY"
    Friend Const CO_sFldSerialLotNum As String = "SERLTNUM"
    Friend Const CO_sFldQty As String = "QTY"
    Friend Const CO_sFldCustNum As String = "CUSTNMBR"
    Friend Const CO_sFldLotNumber As String = "LOTNUMBR"
    Friend Const CO_sFldSerialNumber As String = "SERLNMBR"
    Friend Const CO_sFldVendNumber As String = "VENDORID"
    Friend Const CO_sFldEmpNumber As String = "EMPLOYID"
    Friend Const CO_sFldProspNum As String = "PROSPID"
    Friend Const CO_sFldSalesID As String = "SLPRSNID"
    Friend Const CO_sFldTerrID As String = "TERRITOR"
    Friend Const CO_sFldTransNumber As String = "SOPNUMBE"
    Friend Const CO_sFldSOPType As String = "SOPTYPE"
    Friend Const CO_sFldQtyOrdered As String = "QTYORDER"
    Friend Const CO_sFldMasterNumber As String = "MSTRNUMB"
    Friend Const CO_sFldDocNumber As String = "DOCNUMBR"
    Friend Const CO_sFldDocType As String = "RMDTYPAL"
    Friend Const CO_sFldApplyDocType As String = "APTODCTY"
    Friend Const CO_sFldApplyDocNumber As String = "APTODCNM"
    Friend Const CO_sFldPMDocType As String = "DOCTYPE"
    Friend Const CO_sFldVoucherNumber As String = "VCHRNMBR"
    Friend Const CO_sFldAmount As String = "DOCAMNT"
    Friend Const CO_sFldBNumb As String = "BACHNUMB"
    Friend Const CO_sFldRequisitionNumber As String = "PRONumber"
    Friend Const CO_sFldLineNumber As String = "ORD"
    Friend Const CO_sFldQuantitytoInvoice As String = "QTYINVCD"
    Friend Const CO_sFldPurchaseOrder As String = "POPRCTNM"
    Friend Const CO_sFldPonumber As String = "PONUMBER"
    Friend Const CO_sFldLineItemSequence As String = "LNITMSEQ"
    Friend Const CO_sFldQuantity As String = "QUANTITY"
    Friend Const CO_sFldQtyReturned As String = "QTYRETRN"
    Friend Const CO_sFldCompNumber As String = "CMPNTSEQ"
    Friend Const CO_sFldTrxID As String = "TRX_ID"
    Friend Const CO_sFldCurType As String = "CURNCYID"
    Friend Const CO_sFldPsheetID As String = "PRCSHID"
    Friend Const CO_sFldSheetid As String = "PRCLEVEL"
    Friend Const CO_sFldSite As String = "LOCNCODE"
    Friend Const CO_sFldRPDocNumber As String = "RCPTLNNM"
    Friend Const CO_sFldSerialNum As String = "CMPITNUM"
    Friend Const CO_sFldBIN As String = "BIN"
    Friend Const CO_sFldFromBin As String = "FROMBIN"
    Friend Const CO_sFldToBin As String = "TOBIN"
    Friend Const CO_sFldBinNumber As String = "BIN"
    Friend Const CO_sFldDeductionCode As String = "DEDCTCOD"
    Friend Const CO_sFldBenefitCode As String = "BENEFITCODE"
    Friend Const CO_sFldTermsID As String = "PYMTRMID"
    Friend Const CO_sFldUserID As String = "USERID"
    Friend Const CO_sFldApplicantID As String = "ciapplid"
    Friend Const CO_sFldHREmpNumber As String = "DYEMPID"
    Friend Const CO_sFldDicsDate As String = "DYDISID"
    Friend Const CO_sFldAADiCode As String = "aaTrxDim"
    Friend Const CO_sFldAADimCodeInt As String = "aaTrxDimCode"
    Friend Const CO_sFldRMADocument As String = "RMARTNNM"
    Friend Const CO_sFldInTransitID As String = "ORDDOCID"
    Friend Const CO_sFldShipMethod As String = "SHIPMTHD"
    Friend Const CO_sFldEquipmentID As String = "ASSETID"
    Friend Const CO_sFldDeferralID As String = "DFRRNMBR"
    Friend Const CO_sFldMONumber As String = "MANPRODNUM"
#End Region

End Class
End Namespace
