' Copies the key values of a record just saved in a window into the extra tables listed for that
' window, after checking which key columns each table really has. The window's caption, with its
' title text stripped, picks up to six key column names in a Select Case, and CO_sData1 to
' CO_sData6 supply their values in the same slot order. A reader on CO_sConn lists the target
' tables. For each listed table, a column query on CO_sCon1 sets found flags, and a statement
' built from only the found columns runs on CO_sCon2. Tables are skipped when their tab page is
' disabled or when an armed check slot is among their columns, and the normal path clears the
' window's changed flag once the whole list has been read.
Imports System.Data.SqlClient
Imports System.IO
Imports A.CO_advTitaniumGP_TitaniumGP


Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region " Insert Record "
    ''' <summary>
    ''' Returns CO_sWinObjectNotFound when the window or its tab control is missing, Boolean True
    ''' for the in-transit early exit, and CO_sWinYes on every other path: skipped tables, an empty
    ''' key value and a caught exception all give CO_sWinYes. The return value therefore does not
    ''' tell a caller whether rows were written. Each CO_sDataN is the value for the Nth key column
    ''' chosen by the Select Case, and unused slots can be left at their "" default.
    ''' </summary>
    Public Shared Function CO_InsertRecord(ByVal CO_lElasticWin As CO_advTitaniumGP_frmElastic, _
                                           Optional ByVal CO_sData1 As String = "", _
                                           Optional ByVal CO_sData2 As String = "", _
                                           Optional ByVal CO_sData3 As String = "", _
                                           Optional ByVal CO_sData4 As String = "", _
                                           Optional ByVal CO_sData5 As String = "", _
                                           Optional ByVal CO_sData6 As String = "") As Object

        ' Checked before any connection is used, so a missing window returns without touching the
        ' database.
        If CO_lElasticWin Is Nothing Then
            Return CO_sWinObjectNotFound
        End If

        ' The control found under CO_sWinTabNumber is cast to a TabControl below, and its pages
        ' are looked up by name for each target table, so the per-table enabled check depends on
        ' it.
        If CO_lElasticWin.Controls(CO_sWinTabNumber) Is Nothing Then
            Return CO_sWinObjectNotFound
        End If

        Dim CO_sWinSavedText As String = ""
        ' Each command is bound to its own connection field. The table-list reader stays open for
        ' the whole loop while the column queries and inserts run, and an open SqlDataReader
        ' blocks other commands on its connection unless multiple active result sets are enabled.
        Dim CO_btCommand_SaveField As New SqlCommand
        Dim CO_btCommand As New SqlCommand
        Dim CO_btCommand2 As New SqlCommand
        Dim CO_sDynErrorMessage As String = ""
        Dim CO_sSQLStringSaveField As String = ""
        Dim CO_sImage As New MemoryStream
        Dim CO_iCheckField As Integer = 0
        Dim CO_bApplyScribe As Boolean = CO_sWinNo
        ' When set by the Select Case, every table and schema reference built below is prefixed
        ' with CO_TGPSystemDatabase and a dot, so the lookups and inserts name that database
        ' explicitly.
        Dim CO_bSystemDatabase As Boolean = CO_sWinNo
        Dim CO_sSQLString As String = ""
        ' Key column names by slot, where "" marks an unused slot. Every Case fills slots from 1
        ' upward with no gaps, and the column-list builder below writes only slot 1 without a
        ' leading CO_sSQLColumnsNext.
        Dim CO_sFld1 As String = ""
        Dim CO_sFld2 As String = ""
        Dim CO_sFld3 As String = ""
        Dim CO_sFld4 As String = ""
        Dim CO_sFld5 As String = ""
        Dim CO_sFld6 As String = ""
        Dim CO_bInsertResults As Boolean = CO_sWinNo
        ' CO_bDoYouRecord together with CO_iCheckField arms a skip test on one slot: while armed,
        ' any table that has the column in slot CO_iCheckField is left untouched for this call.
        Dim CO_bDoYouRecord As Boolean = CO_sWinNo
        CO_bApplyScribe = CO_sWinNo
        Dim CO_bDoWeConfirm As Boolean = CO_sWinNo
        ' Per-table flags holding 0 or 1, combined with Booleans through And and Or, which are
        ' bitwise on integers in Visual Basic. With True converted to -1, 1 And True gives 1 and 1
        ' And False gives 0, so they act as logical tests only while they stay 0 or 1.
        Dim CO_iFld1Found As Integer
        Dim CO_iFld2Found As Integer
        Dim CO_iFld3Found As Integer
        Dim CO_iFld4Found As Integer
        Dim CO_iFld5Found As Integer
        Dim CO_iFld6Found As Integer
        Dim CO_btReader2 As SqlDataReader
        Dim CO_btReader As SqlDataReader
        ' Key of the tab page that belongs to the current target table, derived from that table's
        ' name on each pass.
        Dim CO_sWinSavedTextCurrentTab As String

        Try
            ' CO_sConnOpen runs first, and the commands are bound to CO_sConn and CO_sCon1 only
            ' afterwards; CO_sCon2 is bound to the insert command just before the loop.
            Call CO_sConnOpen(True)
            CO_btCommand_SaveField.Connection = CO_sConn
            CO_btCommand.Connection = CO_sCon1

            Dim CO_oTabNumber As New TabControl
            ' The guarded control is cast to a TabControl here, and its pages are read by key
            ' inside the loop.
            CO_oTabNumber = CO_lElasticWin.Controls(CO_sWinTabNumber)
            ' Removing CO_sWinTGPTitle from the caption leaves the window name that keys the
            ' Select Case, the in-transit check, the table-list name and the tab-name prefix. A
            ' remaining text that matches no Case leaves every key slot empty.
            CO_sWinSavedText = Replace(CO_lElasticWin.Text, CO_sWinTGPTitle, "")


            ' Each Case maps one window to its key columns in slot order. For some windows, Val of
            ' one CO_sDataN is compared with CO_sWinNo to arm the skip test on that slot. Val
            ' reads only a leading number, so "", "abc" and "0" all give 0, while "12 pcs" gives
            ' 12.
            Select Case CO_sWinSavedText
                Case CO_sWNCompanySetup
                    CO_sFld1 = CO_sFldCompName
                Case CO_sWNInternetAddress
                    CO_sFld1 = CO_sFldURLID
                    CO_sFld2 = CO_sFldDomName
                    CO_sFld3 = CO_sFldName
                Case CO_sWNAccountMaintenance
                    CO_sFld1 = CO_sFldAcct
                Case CO_sWNGLSegment
                    CO_sFld1 = CO_sFldSegName
                    CO_sFld2 = CO_sFldLDesc
                Case CO_sWNAccountLookup
                    CO_sFld1 = CO_sFldAcct
                Case CO_sWNTransactionEntry
                    CO_sFld1 = CO_sFldChknum
                    CO_sFld2 = CO_sFldInvoiceNumber
                    CO_sFld3 = CO_sFldJrnEntry
                    ' Here slot 3 is the check slot. With CO_sData3 = "", Val gives 0; if that
                    ' equals CO_sWinNo, any target table containing the CO_sFldJrnEntry column is
                    ' skipped, while tables without it are still written with slots 1 and 2.
                    If Val(CO_sData3) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 3
                    End If
                Case CO_sWNInvTransactionSerial, CO_sWNInvTransferSerial
                    CO_sFld1 = CO_sFldIVDocNumber
                    CO_sFld2 = CO_sFldIVDocType
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldTransQty
                    CO_sFld5 = CO_sFldSerialLotNum
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNInvTransactionLot, CO_sWNInvTransferLot
                    CO_sFld1 = CO_sFldIVDocNumber
                    CO_sFld2 = CO_sFldIVDocType
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldTransQty
                    CO_sFld5 = CO_sFldSerialLotNum
                    CO_sFld6 = CO_sFldQty
                    If Val(CO_sData6) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 6
                    End If

                Case CO_sWNCustomerMaintenance
                    CO_sFld1 = CO_sFldCustNum
                Case CO_sWNCustomerInquiry
                    CO_sFld1 = CO_sFldCustNum
                Case CO_sWNItemInquiry
                    CO_sFld1 = CO_sFldItemNumber
                Case CO_sWNLotNumberInquiry
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldLotNumber
                Case CO_sWNSerialNumberInquiry
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldSerialNumber
                Case CO_sWNVendorInquiry
                    CO_sFld1 = CO_sFldVendNumber
                Case CO_sWNEmployeeInquiry
                    CO_sFld1 = CO_sFldEmpNumber
                Case CO_sWNCustomerAddressMaintenance
                    CO_sFld1 = CO_sFldCustNum
                    CO_sFld2 = CO_sFldName
                Case CO_sWNSalesProspectMaintenance
                    CO_sFld1 = CO_sFldProspNum
                Case CO_sWNCustomerItemMaintenance
                    CO_sFld1 = CO_sFldCustNum
                    CO_sFld2 = CO_sFldItemNumber
                Case CO_sWNSalespersonMaintenance
                    CO_sFld1 = CO_sFldSalesID
                Case CO_sWNSalesTerritoryMaintenance
                    CO_sFld1 = CO_sFldTerrID
                Case CO_sWNSalesTransactionEntry
                    CO_sFld1 = CO_sFldTransNumber
                    CO_sFld2 = CO_sFldSOPType
                    CO_sFld3 = CO_sFldCustNum
                    CO_sFld4 = CO_sFldItemNumber
                    CO_sFld5 = CO_sFldQtyOrdered
                    CO_sFld6 = CO_sFldMasterNumber
                    ' The check reads the caller's CO_sData5 before CO_sData6 is replaced below,
                    ' so the replacement has no effect on whether the skip test is armed.
                    If Val(CO_sData5) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 5
                    End If
                    ' The caller's CO_sData6 is replaced by CO_GetSOPMasterNumber, looked up from
                    ' the numeric value of CO_sData1 and the text of CO_sData2; CInt(Val("")) is
                    ' 0, so a blank CO_sData1 passes 0. If the lookup gives "" and a table has the
                    ' slot 6 column, the empty-value test further down ends the call unless that
                    ' table was skipped first.
                    CO_sData6 = CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CInt(Val(CO_sData1)), CO_sData2)
                Case CO_sWNSalesSerialEntry
                    CO_sFld1 = CO_sFldTransNumber
                    CO_sFld2 = CO_sFldSOPType
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldQtyOrdered
                    CO_sFld5 = CO_sFldSerialLotNum
                    CO_sFld6 = CO_sFldQty
                    If Val(CO_sData6) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 6
                    End If
                Case CO_sWNReceivablesTransactionEntry, CO_sWNReceivablesTransactionInquiry
                    CO_sFld1 = CO_sFldDocNumber
                    CO_sFld2 = CO_sFldDocType
                    CO_sFld3 = CO_sFldCustNum
                Case CO_sWNRMCashApply
                    CO_sFld1 = CO_sFldCustNum
                    CO_sFld2 = CO_sFldApplyDocType
                    CO_sFld3 = CO_sFldApplyDocNumber
                Case CO_sWNPayablesTransactionEntry
                    CO_sFld1 = CO_sFldDocNumber
                    CO_sFld2 = CO_sFldPMDocType
                    CO_sFld3 = CO_sFldVendNumber
                Case CO_sWNPayablesTransactionEntryDist
                    CO_sFld1 = CO_sFldDocNumber
                    CO_sFld2 = CO_sFldVoucherNumber
                    CO_sFld3 = CO_sFldAcct
                    CO_sFld4 = CO_sFldAmount
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNEditPayablesCheckBatch
                    CO_sFld1 = CO_sFldBNumb
                    CO_sFld2 = CO_sFldVendNumber
                    CO_sFld3 = CO_sFldVoucherNumber
                Case CO_sWNVendorMaintenance
                    CO_sFld1 = CO_sFldVendNumber
                Case CO_sWNVendorAddressMaintenance
                    CO_sFld1 = CO_sFldVendNumber
                    CO_sFld2 = CO_sFldName
                Case CO_sWNPORequisition, CO_sWNPORequisitionInquiry
                    CO_sFld1 = CO_sFldRequisitionNumber
                    CO_sFld2 = CO_sFldItemNumber
                    CO_sFld3 = CO_sFldLineNumber
                    CO_sFld4 = CO_sFldQuantitytoInvoice
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNPurchaseOrderEntry, CO_sWNPOInquiry
                    CO_sFld1 = CO_sFldPurchaseOrder
                    CO_sFld2 = CO_sFldVendNumber
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldLineNumber
                    CO_sFld5 = CO_sFldQuantitytoInvoice
                    If Val(CO_sData5) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 5
                    End If
                Case CO_sWNReceivingsTransactionEntry
                    CO_sFld1 = CO_sFldPonumber
                    CO_sFld2 = CO_sFldVendNumber
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldLineItemSequence
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNPOPDistributionEntry
                    CO_sFld1 = CO_sFldPonumber
                    CO_sFld2 = CO_sFldAcct
                    CO_sFld3 = CO_sFldQuantity
                    If Val(CO_sData3) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 3
                    End If
                Case CO_sWNRecSerialTransactionEntry
                    CO_sFld1 = CO_sFldPonumber
                    CO_sFld2 = CO_sFldLineItemSequence
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldSerialLotNum
                    CO_sFld5 = CO_sFldQty
                    If Val(CO_sData5) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 5
                    End If
                Case CO_sWNRecLotTransactionEntry, CO_sWNPOInquirySerialLot
                    CO_sFld1 = CO_sFldPonumber
                    CO_sFld2 = CO_sFldLineItemSequence
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldSerialLotNum
                Case CO_sWNPOPInvoices
                    CO_sFld1 = CO_sFldPonumber
                    CO_sFld2 = CO_sFldVendNumber
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldPurchaseOrder
                    CO_sFld5 = CO_sFldQtyReturned
                    CO_sFld6 = CO_sFldLineItemSequence
                    If Val(CO_sData6) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 6
                    End If
                Case CO_sWNItemMaintenance
                    CO_sFld1 = CO_sFldItemNumber
                Case CO_sWNBillOfMaterials
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldCompNumber
                Case CO_sWNAssemblyEntry, CO_sWNAssemblyInquiry
                    CO_sFld1 = CO_sFldTrxID
                    CO_sFld2 = CO_sFldItemNumber
                Case CO_sWNItemCurrency
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldCurType
                Case CO_sWNItemVendorMaintenance
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldVendNumber
                Case CO_sWNPriceSheetMnt
                    CO_sFld1 = CO_sFldPsheetID
                    CO_sFld2 = CO_sFldItemNumber
                Case CO_sWNItemPriceList
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldSheetid
                Case CO_sWNSiteMaintenance
                    CO_sFld1 = CO_sFldSite
                Case CO_sWNItemResourcePlanning
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldSite
                    CO_sFld3 = CO_sFldRPDocNumber
                    CO_sFld4 = CO_sFldSerialNum
                Case CO_sWNItemQuantitiesMaintenance
                    CO_sFld1 = CO_sFldItemNumber
                    CO_sFld2 = CO_sFldSite
                Case CO_sWNItemTransactionEntry
                    CO_sFld1 = CO_sFldIVDocNumber
                    CO_sFld2 = CO_sFldIVDocType
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldTransQty
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNItemTransInquiry
                    CO_sFld1 = CO_sFldIVDocNumber
                    CO_sFld2 = CO_sFldDocType
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldTransQty
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNItemTransferEntry
                    CO_sFld1 = CO_sFldIVDocNumber
                    CO_sFld2 = CO_sFldIVDocType
                    CO_sFld3 = CO_sFldItemNumber
                    CO_sFld4 = CO_sFldTransQty
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNIvBinToBinTransfer, CO_sWNIvBinToBinInquiry
                    CO_sFld1 = CO_sFldBIN
                    CO_sFld2 = CO_sFldItemNumber
                    CO_sFld3 = CO_sFldSite
                    CO_sFld4 = CO_sFldFromBin
                    CO_sFld5 = CO_sFldToBin
                Case CO_sWNIvBinToBinLot, CO_sWNIvBinToBinSerial, _
                     CO_sWNIvBinToBinLotInquiry, CO_sWNIvBinToBinSerialInquiry
                    CO_sFld1 = CO_sFldBIN
                    CO_sFld2 = CO_sFldItemNumber
                    CO_sFld3 = CO_sFldSerialLotNum
                    CO_sFld4 = CO_sFldQuantity
                    CO_sFld5 = CO_sFldFromBin
                    CO_sFld6 = CO_sFldToBin
                    If Val(CO_sData4) = CO_sWinNo Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 4
                    End If
                Case CO_sWNSiteBinMaint
                    CO_sFld1 = CO_sFldSite
                    CO_sFld2 = CO_sFldBinNumber
                    ' Unlike the numeric checks, this slot is tested for blank text after RTrim. "
                    ' " therefore arms the skip test on slot 2, while a non-numeric value such as
                    ' "A1" does not.
                    If RTrim(CO_sData2) = "" Then
                        CO_bDoYouRecord = CO_sWinYes
                        CO_iCheckField = 2
                    End If
                Case CO_sWNEmployeeMaintenance
                    CO_sFld1 = CO_sFldEmpNumber
                Case CO_sWNEmployeeDeduction
                    CO_sFld1 = CO_sFldEmpNumber
                    CO_sFld2 = CO_sFldDeductionCode
                Case CO_sWNEmployeeBenefit
                    CO_sFld1 = CO_sFldEmpNumber
                    CO_sFld2 = CO_sFldBenefitCode
                ' Only this Case and the next one set CO_bSystemDatabase, which redirects all
                ' lookups and inserts to CO_TGPSystemDatabase.
                Case CO_sWNSYPaymentTerms
                    CO_sFld1 = CO_sFldTermsID
                    CO_bSystemDatabase = CO_sWinYes
                Case CO_sWNUserSetup
                    CO_sFld1 = CO_sFldUserID
                    CO_bSystemDatabase = CO_sWinYes
                Case CO_sWNHRApplicant
                    CO_sFld1 = CO_sFldApplicantID
                Case CO_sWNHRDiscipline
                    CO_sFld1 = CO_sFldHREmpNumber
                    CO_sFld2 = CO_sFldDicsDate
                Case CO_sWNCollectionsMaint
                    CO_sFld1 = CO_sFldCustNum
                Case CO_sWNAATrxDimCodeMnt
                    CO_sFld1 = CO_sFldAADiCode
                    CO_sFld2 = CO_sFldAADimCodeInt
                Case CO_sWNRMAEntry
                    CO_sFld1 = CO_sFldRMADocument
                    CO_sFld2 = CO_sFldCustNum
                    CO_sFld3 = CO_sFldItemNumber
                Case CO_sWNInTransit
                    CO_sFld1 = CO_sFldInTransitID
                    CO_sFld2 = CO_sFldShipMethod
                    CO_sFld3 = CO_sFldSite
                    CO_sFld4 = CO_sFldItemNumber
                    CO_sFld5 = CO_sFldQtyOrdered
                Case CO_sWNEquipmentMaintenance
                    CO_sFld1 = CO_sFldEquipmentID
                    CO_sFld2 = CO_sFldItemNumber
                    CO_sFld3 = CO_sFldCustNum
                    CO_sFld4 = CO_sFldVendNumber
                Case CO_sWNDeferrals
                    CO_sFld1 = CO_sFldDeferralID
                Case CO_sWNMOEntry
                    CO_sFld1 = CO_sFldMONumber
                    CO_sFld2 = CO_sFldItemNumber
                Case CO_sWNMRPItemInquiry
                    CO_sFld1 = CO_sFldItemNumber
                Case CO_sWNMRPWorkbench
                    CO_sFld1 = CO_sFldItemNumber
                Case CO_sWNMFGBillOfMaterialsView
                    CO_sFld1 = CO_sFldItemNumber
                Case CO_sWNMFGBillOfMaterialsEntry
                    CO_sFld1 = CO_sFldItemNumber
            End Select

            ' CO_LogStartTime is not declared in this method. It is reset before each logged query
            ' so that each log entry reports when its own statement began.
            CO_LogStartTime = Now

            ' For the in-transit window with Val(CO_sData5) equal to CO_sWinYes, the method
            ' returns True before any query. No tables are written, and CO_AmIChanged and
            ' CO_lblChanged are left as they were.
            If CO_sWinSavedText = CO_sWNInTransit And _
               Val(CO_sData5) = CO_sWinYes Then
                Return True
            End If

            ' Lists the target tables for this window. The bracketed table name is the window name
            ' with CO_sDynamics and CO_sWinTGP removed and trailing blanks trimmed. Each row read
            ' from it must carry a "Window Name" value, which names one target table below;
            ' reading a missing column throws into the Catch.
            CO_sSQLString = "SELECT " + _
                            "dex_row_id, DEX_ROW_TS " + _
                            "FROM " + IIf(CO_bSystemDatabase, CO_TGPSystemDatabase & ".", "") + _
                            CO_sSQLElasticTables + "[" + RTrim(Replace(Replace(CO_sWinSavedText, CO_sDynamics, ""), CO_sWinTGP, "")) + "] " + _
                            WITH_NOLOCK + CO_sSQLElasticTablesEnd

            ' Logging follows ExecuteReader, so a failed list query is never logged as started
            ' here. It goes straight to the Catch, which logs it under CO_sSystemError.
            CO_btCommand_SaveField.CommandType = CommandType.Text
            CO_btCommand_SaveField.CommandText = CO_sSQLString
            CO_btReader2 = CO_btCommand_SaveField.ExecuteReader
            If CO_LoggingEnabled Then
                Call CO_advLogging(CO_sLogRecordElasticTables, CO_sWinOK, CO_sSQLString, _
                             "Execution Started at: " & CO_LogStartTime.ToString.Trim)
            End If

            ' The insert command is bound to CO_sCon2 once, and only its CommandText changes from
            ' table to table.
            CO_btCommand2.Connection = CO_sCon2
            CO_btCommand2.CommandType = CommandType.Text

            ' One pass per target table. Every pass rebuilds all SQL from the same CO_sFldN and
            ' CO_sDataN values, so only the found flags and the table name differ between passes.
            While CO_btReader2.Read

                CO_LogStartTime = Now
                ' Flags are reset for each table, so a column found in an earlier table never
                ' counts as present in this one.
                CO_iFld1Found = 0
                CO_iFld2Found = 0
                CO_iFld3Found = 0
                CO_iFld4Found = 0
                CO_iFld5Found = 0
                CO_iFld6Found = 0

                ' Asks the schema which slot names exist as columns of this table, with the
                ' database prefix applied both to the schema view and to the table reference. Slot
                ' 1 is quoted without a separator, and each later non-empty slot is preceded by
                ' CO_sSQLColumnsNext.
                CO_sSQLString = CO_sSQLSelectColumns + IIf(CO_bSystemDatabase, CO_TGPSystemDatabase & ".", "") + _
                                CO_sSQLInformationSchema + IIf(CO_bSystemDatabase, CO_TGPSystemDatabase & ".", "") + _
                                CO_sSQLColumnsTable + CO_btReader2.Item("Window Name") + CO_sSQLColumnsIn

                If CO_sFld1 <> "" Then
                    CO_sSQLString = CO_sSQLString & "'" & CO_sFld1 & "'"
                End If
                If CO_sFld2 <> "" Then
                    CO_sSQLString = CO_sSQLString & CO_sSQLColumnsNext & CO_sFld2 & "'"
                End If
                If CO_sFld3 <> "" Then
                    CO_sSQLString = CO_sSQLString & CO_sSQLColumnsNext & CO_sFld3 & "'"
                End If
                If CO_sFld4 <> "" Then
                    CO_sSQLString = CO_sSQLString & CO_sSQLColumnsNext & CO_sFld4 & "'"
                End If
                If CO_sFld5 <> "" Then
                    CO_sSQLString = CO_sSQLString & CO_sSQLColumnsNext & CO_sFld5 & "'"
                End If
                If CO_sFld6 <> "" Then
                    CO_sSQLString = CO_sSQLString & CO_sSQLColumnsNext & CO_sFld6 & "'"
                End If
                CO_sSQLString &= CO_sSQLCloseParen
                ' When no slot name was appended, the built text can contain CO_sSQLColumnsEmpty,
                ' which is replaced by CO_sSQLColumnsNone. The Replace changes nothing when the
                ' text lacks that sequence.
                CO_sSQLString = Replace(CO_sSQLString, CO_sSQLColumnsEmpty, CO_sSQLColumnsNone)

                CO_btCommand.CommandText = CO_sSQLString
                CO_btReader = CO_btCommand.ExecuteReader

                ' Every returned column name is compared with all six slots, so the row order of
                ' the schema query does not matter. A repeat match leaves the flag at 1.
                While CO_btReader.Read
                    If CO_btReader.Item(CO_sFldColumnName) = CO_sFld1 Then
                        CO_iFld1Found = 1
                    End If
                    If CO_btReader.Item(CO_sFldColumnName) = CO_sFld2 Then
                        CO_iFld2Found = 1
                    End If
                    If CO_btReader.Item(CO_sFldColumnName) = CO_sFld3 Then
                        CO_iFld3Found = 1
                    End If
                    If CO_btReader.Item(CO_sFldColumnName) = CO_sFld4 Then
                        CO_iFld4Found = 1
                    End If
                    If CO_btReader.Item(CO_sFldColumnName) = CO_sFld5 Then
                        CO_iFld5Found = 1
                    End If
                    If CO_btReader.Item(CO_sFldColumnName) = CO_sFld6 Then
                        CO_iFld6Found = 1
                    End If
                End While

                ' The reader must be closed before the next pass calls ExecuteReader on the same
                ' command. Otherwise that call fails, because the connection still has an open
                ' reader.
                CO_btReader.Close()

                If CO_LoggingEnabled Then
                    Call CO_advLogging(CO_sLogRecordColumns, CO_sWinOK, CO_sSQLString, _
                                 "Execution Started at: " & CO_LogStartTime.ToString.Trim)
                End If

                ' Removes the joined text of CO_sDeleteInsert, the bare window name and
                ' CO_sWinTabSuffix from the table name, and what remains is the tab page key. For
                ' example, a table named prefix + window + suffix + "Notes" yields "Notes". If no
                ' page has that key, TabPages returns Nothing, and reading Enabled throws into the
                ' outer Catch.
                CO_sWinSavedTextCurrentTab = Replace(CO_btReader2.Item("Window Name"), CO_sDeleteInsert & RTrim(Replace(Replace(CO_sWinSavedText, CO_sDynamics, ""), CO_sWinTGP, "")) & CO_sWinTabSuffix, "")

                ' And binds tighter than Or, so a table is skipped either when the armed check
                ' slot is among its columns or, regardless of that, when its tab page is disabled.
                ' With CO_iCheckField = 4 and CO_iFld4Found = 1, the term 1 And True is 1 and the
                ' table is skipped; with CO_iFld4Found = 0 the term is 0. A skipped table gets no
                ' statement, the assignment only presets the return value, and the loop moves on.
                If CO_bDoYouRecord And (CO_iFld1Found And CO_iCheckField = 1 Or _
                                        CO_iFld2Found And CO_iCheckField = 2 Or _
                                        CO_iFld3Found And CO_iCheckField = 3 Or _
                                        CO_iFld4Found And CO_iCheckField = 4 Or _
                                        CO_iFld5Found And CO_iCheckField = 5 Or _
                                        CO_iFld6Found And CO_iCheckField = 6) Or _
                   CO_oTabNumber.TabPages(CO_sWinSavedTextCurrentTab).Enabled = False Then
                    CO_InsertRecord = CO_sWinYes
                Else
                    CO_LogStartTime = Now

                    ' Builds one batch per table: a check part whose WHERE tests the found slots
                    ' against the data, then a confirm part with a column list and a value list
                    ' for the same slots. Single quotes in the data are doubled, so a value like
                    ' it's stays inside its literal.
                    CO_sSQLString = CO_sWinArgumentsCheckRecord + IIf(CO_bSystemDatabase, CO_TGPSystemDatabase & ".", "") + _
                                    CO_sDBOwner + CO_btReader2.Item("Window Name") + CO_sWinArgumentsCheckRecordSec

                    ' WHERE is added only when at least one slot was found. A table with none of
                    ' the key columns gets a check part with no condition.
                    If CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found Or CO_iFld4Found Or CO_iFld5Found Or CO_iFld6Found Then
                        CO_sSQLString &= WHERE
                    End If
                    If CO_sFld1 <> "" And CO_iFld1Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld1 & _
                                 CO_sFldWINArgumentsCheckFourth & Replace(CO_sData1, "'", "''") & "'"
                    End If
                    ' The connector before slot N is added only when slot N was found and some
                    ' earlier slot was too. With slots 1 and 3 found and slot 2 missing, the text
                    ' becomes predicate 1, AND_A, predicate 3, with no connector for slot 2 and
                    ' none at the start.
                    If CO_iFld1Found And CO_iFld2Found Then
                        CO_sSQLString &= AND_A
                    End If
                    If CO_sFld2 <> "" And CO_iFld2Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld2 & _
                                 CO_sFldWINArgumentsCheckFourth & Replace(CO_sData2, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found) And CO_iFld3Found Then
                        CO_sSQLString &= AND_A
                    End If
                    If CO_sFld3 <> "" And CO_iFld3Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld3 & _
                                 CO_sFldWINArgumentsCheckFourth & Replace(CO_sData3, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found) And CO_iFld4Found Then
                        CO_sSQLString &= AND_A
                    End If
                    If CO_sFld4 <> "" And CO_iFld4Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld4 & _
                                 CO_sFldWINArgumentsCheckFourth & Replace(CO_sData4, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found Or CO_iFld4Found) And CO_iFld5Found Then
                        CO_sSQLString &= AND_A
                    End If
                    If CO_sFld5 <> "" And CO_iFld5Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld5 & _
                                 CO_sFldWINArgumentsCheckFourth & Replace(CO_sData5, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found Or CO_iFld4Found Or CO_iFld5Found) And CO_iFld6Found Then
                        CO_sSQLString &= AND_A
                    End If
                    If CO_sFld6 <> "" And CO_iFld6Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld6 & _
                                 CO_sFldWINArgumentsCheckFourth & Replace(CO_sData6, "'", "''") & "'"
                    End If

                    ' The column list follows the same connector rule as the WHERE, using
                    ' CO_sSQLComma, so it names exactly the found slots in slot order.
                    CO_sSQLString = CO_sSQLString + CO_sWinArgumentsCheckConfirm + IIf(CO_bSystemDatabase, CO_TGPSystemDatabase & ".", "") + _
                                    CO_sDBOwner + CO_btReader2.Item("Window Name") + CO_sSQLInsertColumns

                    If CO_sFld1 <> "" And CO_iFld1Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld1 & CO_sSQLColumnClose
                    End If
                    If CO_iFld1Found And CO_iFld2Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld2 <> "" And CO_iFld2Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld2 & CO_sSQLColumnClose
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found) And CO_iFld3Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld3 <> "" And CO_iFld3Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld3 & CO_sSQLColumnClose
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found) And CO_iFld4Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld4 <> "" And CO_iFld4Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld4 & CO_sSQLColumnClose
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found Or CO_iFld4Found) And CO_iFld5Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld5 <> "" And CO_iFld5Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld5 & CO_sSQLColumnClose
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found Or CO_iFld4Found Or CO_iFld5Found) And CO_iFld6Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld6 <> "" And CO_iFld6Found Then
                        CO_sSQLString = CO_sSQLString & CO_sWinArgumentsCheckRecordThird & CO_sFld6 & CO_sSQLColumnClose
                    End If
                    CO_sSQLString &= CO_sSQLValues

                    CO_bInsertResults = CO_sWinYes

                    ' Values are appended in the same slot order and under the same found flags as
                    ' the column list, which keeps each value paired with its column. With slots 2
                    ' and 5 found, the list is value 2, comma, value 5.
                    If CO_sFld1 <> "" And CO_iFld1Found Then
                        CO_sSQLString = CO_sSQLString & CO_sSQLValueOpen & Replace(CO_sData1, "'", "''") & "'"
                    End If
                    If CO_iFld1Found And CO_iFld2Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld2 <> "" And CO_iFld2Found Then
                        CO_sSQLString = CO_sSQLString & CO_sSQLValueOpen & Replace(CO_sData2, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found) And CO_iFld3Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld3 <> "" And CO_iFld3Found Then
                        CO_sSQLString = CO_sSQLString & CO_sSQLValueOpen & Replace(CO_sData3, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found) And CO_iFld4Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld4 <> "" And CO_iFld4Found Then
                        CO_sSQLString = CO_sSQLString & CO_sSQLValueOpen & Replace(CO_sData4, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found Or CO_iFld4Found) And CO_iFld5Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld5 <> "" And CO_iFld5Found Then
                        CO_sSQLString = CO_sSQLString & CO_sSQLValueOpen & Replace(CO_sData5, "'", "''") & "'"
                    End If
                    If (CO_iFld1Found Or CO_iFld2Found Or CO_iFld3Found Or CO_iFld4Found Or CO_iFld5Found) And CO_iFld6Found Then
                        CO_sSQLString &= CO_sSQLComma
                    End If
                    If CO_sFld6 <> "" And CO_iFld6Found Then
                        CO_sSQLString = CO_sSQLString & CO_sSQLValueOpen & Replace(CO_sData6, "'", "''") & "'"
                    End If
                    CO_sSQLString &= CO_sSQLCloseParen

                    ' If any found slot has an empty value, the method returns CO_sWinYes here
                    ' without running this table's batch. Rows already written to earlier tables
                    ' remain, later tables are not processed, the changed flag is not cleared, and
                    ' the Finally block closes the open table-list reader. An empty value in a
                    ' slot the table lacks stops nothing.
                    If CO_iFld1Found And CO_sData1 = "" Or _
                       CO_iFld2Found And CO_sData2 = "" Or _
                       CO_iFld3Found And CO_sData3 = "" Or _
                       CO_iFld4Found And CO_sData4 = "" Or _
                       CO_iFld5Found And CO_sData5 = "" Or _
                       CO_iFld6Found And CO_sData6 = "" Then
                        Return CO_sWinYes
                    End If

                    ' Runs the whole batch for this table on CO_sCon2. No transaction is opened in
                    ' this method, so an exception here leaves earlier tables written and sends
                    ' control to the outer Catch without processing later tables.
                    CO_btCommand2.CommandText = CO_sSQLString
                    CO_btCommand2.ExecuteNonQuery()
                    ' Logged only after the batch succeeds, using the start time recorded before
                    ' the statement was built.
                    If CO_LoggingEnabled Then
                        Call CO_advLogging(CO_sLogRecordTrxMacroMessage, CO_sWinOK, CO_sSQLString, _
                                     "Execution Started at: " & CO_LogStartTime.ToString.Trim)
                    End If
                    CO_LogStartTime = Now

                    If CO_bApplyScribe Then
                        CO_btCommand2.CommandText = CO_sSQLString
                        Dim CO_iRowsAffected As Integer
                        Dim CO_iRetries As Integer = 10
                        Dim CO_bExecuted As Boolean = CO_sWinNo
                        Do Until CO_iRetries <= 0 OrElse CO_bExecuted
                            Try
                                CO_iRowsAffected = CO_btCommand2.ExecuteNonQuery()
                                If CO_LoggingEnabled Then
                                    Call CO_advLogging(CO_WLogRecordPOP10400updateOK, CO_sWinOK, CO_sSQLString, _
                                                 "Execution Started at: " & CO_LogStartTime.ToString.Trim)
                                    Call CO_advLogging(CO_sLogRecordPOP10400updateFAIL, CO_sWinOK, CO_sSQLStringSaveField, _
                                                 "Execution Started at: " & CO_LogStartTime.ToString.Trim)
                                End If
                                CO_btCommand2.Parameters.Clear()
                                CO_bExecuted = CO_sWinYes
                            Catch Data_Exception As SqlException
                                If (Data_Exception.Number = 1205 And _
                                    Data_Exception.Number = 1205 And _
                                     Data_Exception.Number = 1205 And _
                                      Data_Exception.Number = 1205 And _
                                       Data_Exception.Number = 1205 And _
                                        Data_Exception.Number = 1205) Then

                                    For CO_i As Integer = 0 To Data_Exception.Errors.Count - 1
                                        CO_sDynErrorMessage = CO_sDynErrorMessage + "Index #" & CO_i.ToString() & ControlChars.NewLine & _
                                                   "Message: " & Data_Exception.Errors(CO_i).Message & ControlChars.NewLine & _
                                                   "Number: " & Data_Exception.Errors(CO_i).Number & ControlChars.NewLine & _
                                                   "LineNumber: " & Data_Exception.Errors(CO_i).LineNumber & ControlChars.NewLine & _
                                                   "Source: " & Data_Exception.Errors(CO_i).Source & ControlChars.NewLine & _
                                                   "Procedure: " & Data_Exception.Errors(CO_i).Procedure & ControlChars.NewLine
                                    Next CO_i
                                    Throw
                                End If
                                CO_lElasticWin.CO_lElasticStatus.Text = CO_sWinMessageUpdate
                                If CO_GPIsClosing Then
                                    CO_lElasticWin.CO_tmrBlink.Enabled = CO_sWinNo
                                End If
                                System.Windows.Forms.Application.DoEvents()
                                System.Threading.Thread.Sleep(2000)
                                CO_iRetries -= 1
                                If CO_iRetries <= 0 Then Throw
                            Finally

                            End Try
                        Loop
                        CO_lElasticWin.CO_lElasticStatus.Text = ""
                        CO_lElasticWin.CO_tmrBlink.Enabled = CO_sWinNo
                    End If
                End If
            End While

            ' Reached only after every listed table was either skipped or written. The reader on
            ' CO_sConn is closed before the form's state is changed.
            CO_btReader2.Close()

            ' CO_AmIChanged and the CO_lblChanged label are both cleared only on this path. The
            ' non-timeout Catch branch clears CO_AmIChanged alone, and an early Return leaves the
            ' window still marked as changed.
            CO_InsertRecord = CO_sWinYes

            CO_lElasticWin.CO_AmIChanged = CO_sWinNo
            CO_lElasticWin.CO_lblChanged.Visible = CO_sWinNo

        Catch Data_Exception As Exception
            ' Any exception lands here, whether from the list query, a column query, a batch or
            ' the tab lookup. The method still returns CO_sWinYes, and the failure is reported
            ' only through CO_advMessage, with any SQL error details already gathered in
            ' CO_sDynErrorMessage appended.
            CO_InsertRecord = CO_sWinYes
            CO_lElasticWin.TopMost = CO_sWinYes
            ' The exception message is lower-cased before the search for CO_sTimedOut. A match
            ' shows the raw exception text and keeps CO_AmIChanged as it was. Any other error
            ' shows CO_sMsgSaveFailed and clears CO_AmIChanged, but leaves CO_lblChanged as it is.
            If Data_Exception.Message.ToLower.Contains(CO_sTimedOut) Then
                CO_advMessage(CO_sTypeDynError & Data_Exception.Message & CO_sSaveFailed & CO_sDynErrorMessage, CO_sWinMessage, CO_iWinOK, CO_sWinNoDefault, "", Nothing, CO_sWinInformation)
            Else
                CO_advMessage(CO_sMsgSaveFailed & CO_sDynErrorMessage, CO_sWinMessage, CO_iWinOK, CO_sWinNoDefault, "", Nothing, CO_sWinInformation)
                CO_lElasticWin.CO_AmIChanged = CO_sWinNo
            End If

            ' Logged whether or not CO_LoggingEnabled is set, tagged with the window name and the
            ' last SQL text built. That text is the statement being run when the failure came from
            ' a query.
            Call CO_advLogging(CO_sSystemError, CO_sWinSavedText, CO_sSQLString, Data_Exception.Message)
            CO_lElasticWin.TopMost = CO_sWinYes
        Finally
            ' Closes any reader left open by an early Return or an exception. CO_btReader is still
            ' Nothing if no column query ran, which the IsNot Nothing checks allow for.
            If CO_btReader IsNot Nothing AndAlso Not CO_btReader.IsClosed Then CO_btReader.Close()
            If CO_btReader2 IsNot Nothing AndAlso Not CO_btReader2.IsClosed Then CO_btReader2.Close()
        End Try


    End Function

#End Region

End Class
End Namespace
