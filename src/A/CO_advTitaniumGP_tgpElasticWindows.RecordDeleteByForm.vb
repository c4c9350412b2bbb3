' Deletes the rows behind an elastic window from the extension tables registered for it, then
' clears the matching parts of the form. The window title picks up to six key column names, and
' the caller's batch value and auxiliary keys supply their values in that order. Each table listed
' in ADV_TGP_TgpElasticTables is checked in INFORMATION_SCHEMA for which key columns it has. Where
' a usable condition results, a parameterised DELETE runs for that table and its tab page is
' cleared. Locked rows are retried before the error goes to a single outer handler that logs it
' and returns False.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    '#################################################################################
    '#################################################################################
    '###SUB: CO_DeleteRecord                     #####################################
    '#################################################################################
    '#################################################################################
    Public Shared Function CO_DeleteRecord(ByVal CO_sFORM As CO_advTitaniumGP_frmElastic, ByVal CO_bDontRaiseErrors As Boolean, Optional ByVal CO_sModifyKeyNumber As String = "", Optional ByVal CO_sCurrentBatch As String = "", Optional ByVal CO_sAuxKey As String = "", Optional ByVal CO_sAuxKey2 As String = "", Optional ByVal CO_sAuxKey3 As String = "", Optional ByVal CO_sAuxKey4 As String = "", Optional ByVal CO_sAuxKey5 As String = "") As Object

        Dim CO_sWindowName As String = ""
        ' Three commands are needed because three shared connections are used. The table list
        ' reader stays open on the first for the whole loop, the second reads column names, and
        ' the third runs the deletes.
        Dim CO_ConnectionCommand As New SqlCommand
        Dim CO_ConnectionCommand2 As New SqlCommand
        Dim CO_ConnectionCommand3 As New SqlCommand
        ' Collects the details of every error in a SqlException that is not retried, so the outer
        ' handler can add them to the busy message.
        Dim CO_sSQLErrors As String = ""
        Dim CO_cMemoryStream As New System.IO.MemoryStream
        Dim CO_iMasterID As Integer = -1
        ' Defaults to 1 below, and some windows raise it to values up to 7. A value of 5 or more
        ' stops the first five key conditions from being used when the caller suppresses errors.
        Dim CO_iTabPage As Integer = 0
        Dim CO_bSuccess As Boolean = False
        Dim CO_sSQL As String = ""
        ' Up to six key column names, chosen by window. By position they pair with the values
        ' CO_sCurrentBatch, CO_sAuxKey, CO_sAuxKey2 through CO_sAuxKey5. An empty name means the
        ' window has no key in that place.
        Dim CO_sKeyfields As String = ""
        Dim CO_sKeyfields1 As String = ""
        Dim CO_sKeyfields2 As String = ""
        Dim CO_sKeyfields3 As String = ""
        Dim CO_sKeyfields4 As String = ""
        Dim CO_sKeyfields5 As String = ""
        Dim CO_bOneTimeUseOnly As Boolean = True
        ' Set by some windows from an auxiliary key. When the caller suppresses errors, a table is
        ' deleted from only if this is set, and otherwise every table is passed over.
        Dim CO_bResetCustomer As Boolean = False
        Dim CO_bIsChanged As Boolean = False
        Dim CO_bScreenOK As Boolean = True

        Dim CO_ForAllReader As SqlDataReader
        Dim CO_Reader As SqlDataReader
        ' Per-table flags holding 0 or 1. Each says whether the table has that key column and, for
        ' keys 2 to 5, also whether the matching value is non-empty. Because they are only 0 or 1,
        ' the bitwise And and Or used below act as logical tests.
        Dim CO_iFound As Integer
        Dim CO_iFound1 As Integer
        Dim CO_iFound2 As Integer
        Dim CO_iFound3 As Integer
        Dim CO_iFound4 As Integer
        Dim CO_iFound5 As Integer
        Dim CO_iError As Integer
        Dim CO_sTabPage As String
        Dim CO_iRowsAffected As Integer
        Dim CO_iIndex As Integer

        ' Default result. The early exit for a missing form keeps this value, so a null form
        ' returns True with nothing deleted.
        CO_DeleteRecord = True

        Try

            If IsNothing(CO_sFORM) = True Then
                GoTo CO_nogo
            End If

            'check the connection
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
            ' The table list reader opened on this connection stays open while the loop runs.
            ' Column lookups therefore go to CO_sCon1 and deletes to CO_sCon2, because a
            ' connection normally serves one open reader at a time.
            CO_ConnectionCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_ConnectionCommand2.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon1
            Dim CO_tabDetail As New TabControl
            ' The form's own tab control is used here. After each table's delete, the page for
            ' that table is looked up in it by name and cleared.
            CO_tabDetail = CO_sFORM.CO_advTabControl

            ' Asterisks are removed from the title before matching. The result must equal one of
            ' the window-name constants below, or no key names are set.
            CO_sWindowName = Replace(CO_sFORM.Text, "*", "")
            CO_iTabPage = 1
            ' Maps the window to its key column names, its tab page number and, for some windows,
            ' the reset flag. A title that matches no case leaves every key name empty, which ends
            ' the function with False.
            Select Case CO_sWindowName

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup
                    CO_sKeyfields = "CMPANYID"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress
                    CO_sKeyfields = "Master_Type"
                    CO_sKeyfields1 = "Master_ID"
                    CO_sKeyfields2 = "ADRSCODE"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance)  ' ************Accounts**************************************************************************
                    CO_sKeyfields = "ACTNUMST"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment)  ' ************Segments**************************************************************************
                    CO_sKeyfields = "SGMTNUMB"
                    CO_sKeyfields1 = "SGMNTID"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry)  ' ************Financials************************************************************************
                    CO_sKeyfields = "CO_sDocNumber"
                    CO_sKeyfields1 = "JRNENTRY"
                    CO_sKeyfields2 = "DSCRIPTN"

                    ' Val gives a Double, and with Option Strict Off True compares as -1. The
                    ' reset flag is therefore set only when this key reads as -1, for example
                    ' "-1"; "1" or "True" do not set it.
                    If Val(CO_sAuxKey2) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 5

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance)  ' ************Customer**************************************************************************
                    CO_sKeyfields = "CUSTNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry)
                    CO_sKeyfields = "CUSTNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry)
                    CO_sKeyfields = "ITEMNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry)
                    CO_sKeyfields = "ITEMNMBR"
                    CO_sKeyfields1 = "LOTNUMBR"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry
                    CO_sKeyfields = "ITEMNMBR"
                    CO_sKeyfields1 = "SERLNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry)
                    CO_sKeyfields = "VENDORID"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry
                    CO_sKeyfields = "EMPLOYID"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance)
                    CO_sKeyfields = "CUSTNMBR"
                    CO_sKeyfields1 = "ADRSCODE"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance)     ' ************CRM Prospect**************************************************************************
                    CO_sKeyfields = "CNTCPRSN"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance)     ' ************CRM Customer Items**************************************************************************
                    CO_sKeyfields = "CUSTNMBR"
                    CO_sKeyfields1 = "ITEMNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance)     ' ************Salesperson**************************************************************************
                    CO_sKeyfields = "SLPRSNID"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance
                    CO_sKeyfields = "TERRITOR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry)     ' ************Sales Documents**************************************************************************
                    CO_sKeyfields = "SOPTYPE"
                    CO_sKeyfields1 = "SOPNUMBE"
                    CO_sKeyfields2 = "CUSTNMBR"
                    CO_sKeyfields3 = "ITEMNMBR"
                    CO_sKeyfields4 = "CMPNTSEQ"
                    CO_sKeyfields5 = "TAXSCHID"

                    If Val(CO_sAuxKey4) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 5
                    ' The caller's CO_sAuxKey5 is replaced by a value looked up from the batch and
                    ' CO_sAuxKey, after CO_sAuxKey4 has already set the reset flag. CInt(Val(...))
                    ' turns a non-numeric batch into 0.
                    CO_sAuxKey5 = CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CInt(Val(CO_sCurrentBatch)), CO_sAuxKey)

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry)     ' ************Sales Serial**************************************************************************
                    CO_sKeyfields = "SOPTYPE"
                    CO_sKeyfields1 = "SOPNUMBE"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "CMPNTSEQ"
                    CO_sKeyfields4 = "CMPITNUM"
                    CO_sKeyfields5 = "LNITMSEQ"

                    If Val(CO_sAuxKey5) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 6

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry), (CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry)      ' ************Receivables Documents**************************************************************************
                    CO_sKeyfields = "DOCTYPE"
                    CO_sKeyfields1 = "RMDTYPAL"
                    CO_sKeyfields2 = "CUSTNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply)     ' ************Receivables Documents**************************************************************************
                    CO_sKeyfields = "CUSTNMBR"
                    CO_sKeyfields1 = "CO_sAuxKey"
                    CO_sKeyfields2 = "CO_sAuxKey2"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry)    ' ************Payables Documents*****************************************************************************
                    CO_sKeyfields = "DOCTYPE"
                    CO_sKeyfields1 = "VCHRNMBR"
                    CO_sKeyfields2 = "VENDORID"
                    CO_iTabPage = 7

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist)    ' ************Payables Documents*****************************************************************************
                    CO_sKeyfields = "DOCTYPE"
                    CO_sKeyfields1 = "DISTREF"
                    CO_sKeyfields2 = "ACTNUMST"
                    CO_sKeyfields3 = "DISTTYPE"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 7

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch)
                    CO_sKeyfields = "CHEKNMBR"
                    CO_sKeyfields1 = "VENDORID"
                    CO_sKeyfields2 = "DISTREF"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance)
                    CO_sKeyfields = "VENDORID"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance)
                    CO_sKeyfields = "VENDORID"
                    CO_sKeyfields1 = "ADRSCODE"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPORequisition, (CO_advTitaniumGP_TitaniumGP.CO_sWNPORequisitionInquiry)
                    CO_sKeyfields = "PRONumber"
                    CO_sKeyfields1 = "ITEMNMBR"
                    CO_sKeyfields2 = "PRONumberx"
                    CO_sKeyfields3 = "ORD"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 4

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry), (CO_advTitaniumGP_TitaniumGP.CO_sWNPOInquiry)
                    CO_sKeyfields = "ponumber"
                    CO_sKeyfields1 = "VENDORID"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "PRONumberx"
                    CO_sKeyfields4 = "ORD"

                    If Val(CO_sAuxKey4) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 4

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry)
                    CO_sKeyfields = "POPRCTNM"
                    CO_sKeyfields1 = "VENDORID"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "RCPTLNNM"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 4

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNPOPDistributionEntry)
                    CO_sKeyfields = "POPRCTNM"
                    CO_sKeyfields1 = "ACTNUMST"
                    CO_sKeyfields2 = "SEQNUMBR"

                    If Val(CO_sAuxKey2) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 4

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry)
                    CO_sKeyfields = "POPRCTNM"
                    CO_sKeyfields1 = "RCPTLNNM"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "CMPITNUM"
                    CO_sKeyfields4 = "LNITMSEQ"

                    If Val(CO_sAuxKey4) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 4

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices
                    CO_sKeyfields = "POPRCTNM"
                    CO_sKeyfields1 = "VENDORID"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "ponumber"
                    CO_sKeyfields4 = "POIType"
                    CO_sKeyfields5 = "RCPTLNNM"

                    If Val(CO_sAuxKey5) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 6

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance)
                    CO_sKeyfields = "ITEMNMBR"

                    'bill of materials
                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials)
                    CO_sKeyfields = "ITEMNMBR"
                    CO_sKeyfields1 = "PPN_I"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry), (CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyInquiry)
                    CO_sKeyfields = "iv40400assembly"
                    CO_sKeyfields1 = "ITEMNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance)     ' ************Sites maintenance**************************************************************************
                    CO_sKeyfields = "LOCNCODE"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning)
                    CO_sKeyfields = "ITEMNMBR"
                    CO_sKeyfields1 = "LOCNCODE"
                    CO_sKeyfields2 = "BUYERID"
                    CO_sKeyfields3 = "PLANNERID"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance)
                    CO_sKeyfields = "ITEMNMBR"
                    CO_sKeyfields1 = "LOCNCODE"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry), (CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransInquiry)
                    CO_sKeyfields = "co_sdocnumber"
                    CO_sKeyfields1 = "iv30300itemnmbr"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "IVDOCTYP"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 3

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry)
                    CO_sKeyfields = "co_sdocnumber"
                    CO_sKeyfields1 = "iv30300itemnmbr"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "IVDOCTYP"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 3

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionSerial, CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferSerial
                    CO_sKeyfields = "co_sdocnumber"
                    CO_sKeyfields1 = "iv30300itemnmbr"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "IVDOCTYP"

                    'Serial
                    CO_sKeyfields4 = "CMPITNUM"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 3

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionLot), (CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferLot)
                    CO_sKeyfields = "co_sdocnumber"
                    CO_sKeyfields1 = "iv30300itemnmbr"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_sKeyfields3 = "IVDOCTYP"

                    'lot
                    CO_sKeyfields4 = "CMPITNUM"
                    CO_sKeyfields5 = "LNITMSEQ"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If
                    CO_iTabPage = 3

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinTransfer), (CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinInquiry)    '*******************************************************************************************
                    CO_sKeyfields = "IVDOCNBR"
                    CO_sKeyfields1 = "ITEMNMBR"
                    CO_sKeyfields2 = "LOCNCODE"
                    CO_sKeyfields3 = "FROMBIN"
                    CO_sKeyfields4 = "TOBIN"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLot), (CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerial), (CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLotInquiry), (CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerialInquiry)  '*******************************************************************************************
                    CO_sKeyfields = "IVDOCNBR"
                    CO_sKeyfields1 = "ITEMNMBR"
                    CO_sKeyfields2 = "CMPITNUM"
                    CO_sKeyfields3 = "SEQNUMBR"
                    CO_sKeyfields4 = "FROMBIN"
                    CO_sKeyfields5 = "TOBIN"

                    If Val(CO_sAuxKey3) = True Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint)
                    CO_sKeyfields = "LOCNCODE"
                    CO_sKeyfields1 = "BIN"
                    ' Unlike the other windows, this reset flag depends on CO_sAuxKey being blank
                    ' rather than on a key of -1.
                    If RTrim(CO_sAuxKey) = "" Then
                        CO_bResetCustomer = True
                        CO_iMasterID = 0
                    End If

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance)     ' ************Employee**************************************************************************
                    CO_sKeyfields = "EMPLOYID"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction)
                    CO_sKeyfields = "EMPLOYID"
                    CO_sKeyfields1 = "DEDCTCOD"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit)
                    CO_sKeyfields = "EMPLOYID"
                    CO_sKeyfields1 = "BENEFITCODE"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms)
                    CO_sKeyfields = "PYMTRMID"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup
                    CO_sKeyfields = "CO_ID"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant
                    CO_sKeyfields = "ciapplid"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline
                    CO_sKeyfields = "DYDISID"
                    CO_sKeyfields1 = "DYEMPID"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint)
                    CO_sKeyfields = "CUSTNMBR"

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt)
                    CO_sKeyfields = "distcode"
                    CO_sKeyfields1 = "aaTrxDimCode"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry
                    CO_sKeyfields = "RMARTNNM"
                    CO_sKeyfields1 = "CUSTNMBR"
                    CO_sKeyfields2 = "ITEMNMBR"
                    CO_iTabPage = 2

                Case (CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit)     ' ************InTransit**************************************************************************
                    CO_sKeyfields = "co_sDocNumber"
                    CO_sKeyfields1 = "POIRcptNo"
                    CO_sKeyfields2 = "LOCNCODE"
                    CO_sKeyfields3 = "ITEMNMBR"
                    CO_sKeyfields4 = "CMPNTSEQ"
                    CO_iTabPage = 2

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance
                    CO_sKeyfields = "ASSETID"
                    CO_sKeyfields1 = "ITEMNMBR"
                    CO_sKeyfields2 = "CUSTNMBR"
                    CO_sKeyfields3 = "VENDORID"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNDeferrals
                    CO_sKeyfields = "DFRRNMBR"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry
                    CO_sKeyfields = "MANPRODNUM"
                    CO_sKeyfields1 = "ITEMNMBR"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry
                    CO_sKeyfields = "ITEMNMBR"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench
                    CO_sKeyfields = "ITEMNMBR"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView
                    CO_sKeyfields = "ITEMNMBR"

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry
                    CO_sKeyfields = "ITEMNMBR"

            End Select

            ' Start time shared with the logging calls; it is reset before each logged step, so
            ' each log entry measures from its own step.
            CO_advTitaniumGP_TitaniumGP.CO_LogStartTime = Now
            ' The joined names are empty only when the window matched no case. That returns False
            ' without touching the database.
            If Trim(CO_sKeyfields) & Trim(CO_sKeyfields1) & Trim(CO_sKeyfields2) & Trim(CO_sKeyfields3) & Trim(CO_sKeyfields4) & Trim(CO_sKeyfields5) = "" Then
                CO_DeleteRecord = False
                GoTo CO_nogo
            End If

            ' When a modify key number is given, it selects the registered tables instead of the
            ' window name. Both parameters are added every time, but the text references only one
            ' of them.
            CO_sSQL = "SELECT * FROM ADV_TGP_TgpElasticTables WHERE " + IIf(CO_sModifyKeyNumber.Trim <> "", "CO_sModifyKeyNumber = @CO_sModifyKeyNumber", "CO_sWindowName = @CO_sWindowName") + " ORDER BY CO_ID"
            CO_ConnectionCommand.Parameters.AddWithValue("@CO_sModifyKeyNumber", CO_sModifyKeyNumber)
            ' The stored window name is the title with " - Elastic" and ampersands removed and
            ' trailing spaces trimmed. For example, "&Sites - Elastic" becomes "Sites".
            CO_ConnectionCommand.Parameters.AddWithValue("@CO_sWindowName", RTrim(Replace(Replace(CO_sWindowName, " - Elastic", ""), "&", "")))
            CO_ConnectionCommand.CommandType = CommandType.Text
            CO_ConnectionCommand.CommandText = CO_sSQL
            CO_ForAllReader = CO_ConnectionCommand.ExecuteReader
            If CO_advTitaniumGP_TitaniumGP.CO_LoggingEnabled = True Then CO_advTitaniumGP_TitaniumGP.CO_advLogging("Get.Keys", "Elastic Windows", CO_sSQL, "Start: " & CO_advTitaniumGP_TitaniumGP.CO_LogStartTime.ToString.Trim)

            ' Deletes run on a third connection so they never share CO_sConn with the open table
            ' list reader.
            CO_ConnectionCommand3.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon2
            CO_ConnectionCommand3.CommandType = CommandType.Text
            ' One pass per registered table, in CO_ID order. The found flags are reset so one
            ' table's columns never carry over to the next.
            While CO_ForAllReader.Read
                CO_advTitaniumGP_TitaniumGP.CO_LogStartTime = Now
                CO_iFound = 0
                CO_iFound1 = 0
                CO_iFound2 = 0
                CO_iFound3 = 0
                CO_iFound4 = 0
                CO_iFound5 = 0

                'find which key columns the table holds
                CO_sSQL = "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = N'" + CO_ForAllReader("CO_sTable") + "' AND COLUMN_NAME IN ("
                ' The IN list is built from the non-empty key names. If the first name is empty
                ' but a later one is set, the list starts with a comma, for example
                ' "(,'LOTNUMBR')". The Replace below turns that into "('LOTNUMBR')".
                If CO_sKeyfields <> "" Then CO_sSQL = CO_sSQL & "'" & CO_sKeyfields & "'"
                If CO_sKeyfields1 <> "" Then CO_sSQL = CO_sSQL & ",'" & CO_sKeyfields1 & "'"
                If CO_sKeyfields2 <> "" Then CO_sSQL = CO_sSQL & ",'" & CO_sKeyfields2 & "'"
                If CO_sKeyfields3 <> "" Then CO_sSQL = CO_sSQL & ",'" & CO_sKeyfields3 & "'"
                If CO_sKeyfields4 <> "" Then CO_sSQL = CO_sSQL & ",'" & CO_sKeyfields4 & "'"
                If CO_sKeyfields5 <> "" Then CO_sSQL = CO_sSQL & ",'" & CO_sKeyfields5 & "'"
                CO_sSQL += ")"
                CO_sSQL = Replace(CO_sSQL, "(,", "(")
                CO_ConnectionCommand2.CommandText = CO_sSQL
                CO_Reader = CO_ConnectionCommand2.ExecuteReader
                While CO_Reader.Read
                    ' Keys 0 and 1 count as found when the column exists. Keys 2 to 5 also need
                    ' their value to be non-empty, so a blank auxiliary value leaves that column
                    ' out of the WHERE clause.
                    If CO_Reader("COLUMN_NAME") = CO_sKeyfields Then CO_iFound = 1
                    If CO_Reader("COLUMN_NAME") = CO_sKeyfields1 Then CO_iFound1 = 1
                    If CO_Reader("COLUMN_NAME") = CO_sKeyfields2 And CO_sAuxKey2 <> "" Then CO_iFound2 = 1
                    If CO_Reader("COLUMN_NAME") = CO_sKeyfields3 And CO_sAuxKey3 <> "" Then CO_iFound3 = 1
                    If CO_Reader("COLUMN_NAME") = CO_sKeyfields4 And CO_sAuxKey4 <> "" Then CO_iFound4 = 1
                    If CO_Reader("COLUMN_NAME") = CO_sKeyfields5 And CO_sAuxKey5 <> "" Then CO_iFound5 = 1
                End While
                ' Closed before the next pass runs another lookup on CO_sCon1.
                CO_Reader.Close()

                ' A blank first key name or blank batch value means no delete for this table.
                If CO_sKeyfields.Trim = "" Or CO_sCurrentBatch = "" Then
                    CO_DeleteRecord = False
                Else
                    ' The tab page name is the table name with the "ADV_TGP_<window>_" prefix
                    ' removed. For example, window "X - Elastic" and table "ADV_TGP_X_Detail" give
                    ' page "Detail". It must match a page key in the tab control for that page to be
                    ' cleared after the delete.
                    CO_sTabPage = Replace(CStr(CO_ForAllReader("CO_sTable")), "ADV_TGP_" & RTrim(Replace(CO_sWindowName, " - Elastic", "")) & "_", "")

                    CO_advTitaniumGP_TitaniumGP.CO_LogStartTime = Now
                    CO_bIsChanged = True
                    ' The statement is built without its DELETE FROM prefix, which is added when
                    ' it runs. The table name is bracketed, and key values go in only as
                    ' parameters.
                    CO_sSQL = "[" + CO_ForAllReader("CO_sTable") + "]"
                    CO_iError = 0
                    ' Parameters from the previous table are cleared before this table's clause is
                    ' built.
                    CO_ConnectionCommand3.Parameters.Clear()
                    ' Tables that hold none of the key columns are skipped.
                    If (CO_iFound Or CO_iFound1 Or CO_iFound2 Or CO_iFound3 Or CO_iFound4 Or CO_iFound5) <> 0 Then
                        CO_sSQL += " WHERE "
                    Else
                        CO_DeleteRecord = False
                        Continue While
                    End If

                    ' With errors suppressed, only windows that set the reset flag go on, and
                    ' every other table is passed over with no delete.
                    If CO_bDontRaiseErrors = True And CO_bResetCustomer = False Then Continue While

                    ' Key 0 matches the batch value. The last test reads as: errors not
                    ' suppressed, or suppressed with a tab page below 5. For example, the sales
                    ' transaction window sets page 5, so with errors suppressed none of keys 0 to
                    ' 4 enters its clause.
                    If CO_sKeyfields <> "" And CO_iFound And CO_sCurrentBatch.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then
                        CO_sSQL = CO_sSQL & " " & CO_sKeyfields & " = @CO_sKey0"
                        CO_ConnectionCommand3.Parameters.AddWithValue("@CO_sKey0", CO_sCurrentBatch)
                    End If

                    ' An AND goes in only when an earlier found flag shows a condition may already
                    ' be present. Example: customer address, batch "C100", CO_sAuxKey "MAIN", and
                    ' a table with both columns gives "[table] WHERE  CUSTNMBR = @CO_sKey0 AND
                    ' ADRSCODE = @CO_sKey1".
                    If CO_iFound And CO_iFound1 And CO_sAuxKey.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then CO_sSQL += " AND "
                    If CO_sKeyfields1 <> "" And CO_iFound1 And CO_sAuxKey.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then
                        CO_sSQL = CO_sSQL & " " & CO_sKeyfields1 & " = @CO_sKey1"
                        CO_ConnectionCommand3.Parameters.AddWithValue("@CO_sKey1", CO_sAuxKey)
                    End If

                    If (CO_iFound Or CO_iFound1) And CO_iFound2 And CO_sAuxKey2.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then CO_sSQL += " AND "
                    If CO_sKeyfields2 <> "" And CO_iFound2 And CO_sAuxKey2.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then
                        CO_sSQL = CO_sSQL & " " & CO_sKeyfields2 & " = @CO_sKey2"
                        CO_ConnectionCommand3.Parameters.AddWithValue("@CO_sKey2", CO_sAuxKey2)
                    End If

                    If (CO_iFound Or CO_iFound1 Or CO_iFound2) And CO_iFound3 And CO_sAuxKey3.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then CO_sSQL += " AND "
                    If CO_sKeyfields3 <> "" And CO_iFound3 And CO_sAuxKey3.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then
                        CO_sSQL = CO_sSQL & " " & CO_sKeyfields3 & " = @CO_sKey3"
                        CO_ConnectionCommand3.Parameters.AddWithValue("@CO_sKey3", CO_sAuxKey3)
                    End If

                    If (CO_iFound Or CO_iFound1 Or CO_iFound2 Or CO_iFound3) And CO_iFound4 And CO_sAuxKey4.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then CO_sSQL += " AND "
                    If CO_sKeyfields4 <> "" And CO_iFound4 And CO_sAuxKey4.Trim <> "" And (CO_bDontRaiseErrors = False Or CO_bDontRaiseErrors And CO_iTabPage < 5 = True) Then
                        CO_sSQL = CO_sSQL & " " & CO_sKeyfields4 & " = @CO_sKey4"
                        CO_ConnectionCommand3.Parameters.AddWithValue("@CO_sKey4", CO_sAuxKey4)
                    End If

                    ' The sixth key has no tab page test. Its AND is guarded by checking that the
                    ' text no longer ends in " WHERE ", so it can also stand as the only
                    ' condition.
                    If (CO_iFound Or CO_iFound1 Or CO_iFound2 Or CO_iFound3 Or CO_iFound4) And CO_iFound5 And CO_sAuxKey5.Trim <> "" And CO_sSQL.EndsWith(" WHERE ") = False Then CO_sSQL += " AND "
                    If CO_sKeyfields5 <> "" And CO_iFound5 And CO_sAuxKey5.Trim <> "" Then
                        CO_sSQL = CO_sSQL & " " & CO_sKeyfields5 & " = @CO_sKey5"
                        CO_ConnectionCommand3.Parameters.AddWithValue("@CO_sKey5", CO_sAuxKey5)
                    End If
                    ' If every key was dropped, nothing follows WHERE and the table is skipped, so
                    ' a DELETE with no condition is not run.
                    If CO_sSQL.EndsWith(" WHERE ") Then Continue While

                    ' Allows up to 100 attempts, 10 ms apart, plus whatever time DoEvents takes,
                    ' before a busy error is passed on.
                    Dim CO_iRetries As Integer = 100
                    Dim CO_bDeleted As Boolean = False
                    If CO_sKeyfields.Trim <> "" And CO_sCurrentBatch.Trim <> "" Then
                        Do While CO_iRetries > 0 AndAlso CO_bDeleted = False
                            Try
                                ' The connection and text are set inside the loop so every retry
                                ' runs the same statement on CO_sCon2.
                                CO_ConnectionCommand3.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon2
                                CO_ConnectionCommand3.CommandText = "DELETE FROM " & CO_sSQL
                                CO_ConnectionCommand3.CommandType = CommandType.Text
                                ' Zero affected rows still counts as done: the page is cleared and
                                ' the loop ends.
                                CO_iRowsAffected = CO_ConnectionCommand3.ExecuteNonQuery
                                CO_ConnectionCommand3.Dispose()
                                ' Clears only the tab page whose key is derived from this table's
                                ' name, as described above.
                                CO_ClearExtensionForm(CO_tabDetail.TabPages(CO_sTabPage), True)
                                ' Logged when logging is on, or whenever a modify key number was
                                ' given.
                                If CO_advTitaniumGP_TitaniumGP.CO_LoggingEnabled Or CO_sModifyKeyNumber.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_advLogging("Delete.Record", "Elastic Windows", "DELETE FROM " & CO_sSQL, "Start: " & CO_advTitaniumGP_TitaniumGP.CO_LogStartTime.ToString.Trim)
                                ' Leaves the command with no parameters once this table is
                                ' finished.
                                CO_ConnectionCommand3.Parameters.Clear()
                                CO_bDeleted = True

                            Catch CO_SQLERROR As SqlException
                                ' Error numbers outside this list are not retried. The details of
                                ' every error in the exception are added to CO_sSQLErrors, and it
                                ' is rethrown to the outer handler. Numbers in the list are
                                ' treated as a busy record and retried.
                                If CO_SQLERROR.Number <> 1205 And CO_SQLERROR.Number <> 1222 And CO_SQLERROR.Number <> -2 And CO_SQLERROR.Number <> 53 And CO_SQLERROR.Number <> 233 And CO_SQLERROR.Number <> 10054 Then
                                    For CO_iIndex = 0 To CO_SQLERROR.Errors.Count - 1
                                        CO_sSQLErrors = CO_sSQLErrors & "Index #" & CO_iIndex.ToString & vbCrLf & "Message: " & CO_SQLERROR.Errors(CO_iIndex).Message & vbCrLf & "Error Number: " & CO_SQLERROR.Errors(CO_iIndex).Number & vbCrLf & "LineNumber: " & CO_SQLERROR.Errors(CO_iIndex).LineNumber & vbCrLf & "Source: " & CO_SQLERROR.Errors(CO_iIndex).Source & vbCrLf & "Procedure: " & CO_SQLERROR.Errors(CO_iIndex).Procedure & vbCrLf
                                    Next
                                    Throw
                                End If

                                'the record is busy - wait and try again
                                CO_sFORM.CO_lElasticStatus.Text = "Record busy, retrying delete..."

                                ' When CO_GPIsClosing is set, the form's blink timer is switched
                                ' off during retries.
                                If CO_advTitaniumGP_TitaniumGP.CO_GPIsClosing = True Then CO_sFORM.CO_tmrBlink.Enabled = False

                                ' DoEvents lets the form repaint the status text and handle input
                                ' between attempts, and the short sleep spaces the attempts out.
                                System.Windows.Forms.Application.DoEvents()
                                System.Threading.Thread.Sleep(10)

                                CO_iRetries = CO_iRetries - 1
                                ' After the last attempt the busy error is rethrown. It leaves
                                ' both loops for the outer handler, so later tables are not
                                ' processed.
                                If CO_iRetries > 0 = False Then Throw
                            End Try
                        Loop
                    End If
                End If
            End While

            ' Frees CO_sConn once every registered table has been handled.
            CO_ForAllReader.Close()
            ' The result is set back to True after all tables, so the False values set for skipped
            ' tables never reach the caller. Only a window name with no key columns, or an error,
            ' returns False.
            CO_DeleteRecord = True
            ' When a modify key number was given, the form's changed state and fields are left as
            ' they are. Otherwise the changed flag is reset, its label hidden and the whole form
            ' cleared.
            If CO_sModifyKeyNumber.Trim = "" Then
                If (CO_sFORM Is Nothing) = False Then
                    CO_sFORM.CO_AmIChanged = False
                    CO_sFORM.CO_lblChanged.Visible = False
                    CO_ClearExtensionForm(CO_sFORM)
                End If
            End If

        Catch CO_ERROR As Exception
            ' The table reader on the shared connection is closed, or every later command on it fails.
            If CO_ForAllReader IsNot Nothing AndAlso CO_ForAllReader.IsClosed = False Then CO_ForAllReader.Close()
            ' A message is shown only when the error text contains "busy" in any letter case. It
            ' includes the last SQL text and any collected error details.
            If CO_ERROR.Message.ToLower.Contains("busy") = True Then
                CO_DeleteRecord = False
                ' The form is taken off top-most before the message is shown.
                CO_sFORM.TopMost = False
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("The record is busy and could not be deleted - " & CO_ERROR.Message & vbCrLf & "Elastic Property 0:" & vbCrLf & CO_sSQL & vbCrLf & CO_sSQLErrors, "Record Busy", MessageBoxButtons.OK, MessageBoxIcon.Warning, "", Color.Red, "0")

                CO_sFORM.TopMost = False
            End If
            ' Any exception is logged and the caller gets False. The busy message box is
            ' shown only when the error text contains "busy".
            CO_DeleteRecord = False
            ' This error log is written whatever CO_LoggingEnabled holds, unlike the logging in
            ' the normal path.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("ERROR ON DELETE RECORD FUNCTION.", CO_sWindowName, CO_sSQL, CO_ERROR.Message)

        End Try

' Reached from a missing form, which returns True, and from a window with no key names, which
' returns False. The function returns the value last assigned to CO_DeleteRecord.
CO_nogo:
    End Function

End Class
End Namespace
