' Rebuilds the tab pages of an elastic window from the tab definition rows stored for the window's
' title. CO_ShowTabs builds a SELECT over tgp_FormTabs, narrows it by PopulateFields when certain
' per-window configuration checks return DE_NO, and reads the rows one by one. For each row it
' appends entries to the form's parallel lists, sets the GP table names for the window, adds a tab
' page, and passes that page to the field, notes or address verification builder according to
' SQLType and PostImage. Progress is appended to CO_ProcessLog at each stage, and exceptions are
' caught without being rethrown.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports System.Runtime.InteropServices
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Expects CO_fElastic.CO_pScreenTitle to match the SQLWindow values in tgp_FormTabs and the
    ''' tab control's parent to be a CO_advTitaniumGP_frmElastic. The per-row lists and flags are
    ''' written to that parent form, found through TC.Parent, rather than to the CO_fElastic
    ''' argument itself.
    ''' </summary>
    Public Shared Sub CO_ShowTabs(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic)
        Dim TC As Windows.Forms.TabControl
        Dim SystemDatabase As Boolean
        Dim tCmd As New SqlCommand
        Dim dataReader As SqlClient.SqlDataReader
        Dim sSQLi As String
        Dim sTabname As String
        Dim sWindow As String

        ' Decides whether every table reference in the query is qualified with the system database
        ' name.
        SystemDatabase = False
        sWindow = CO_fElastic.CO_pScreenTitle
        TC = CO_fElastic.CO_advTabControl
        CO_ProcessLog = "Show Tabs for window: " & Now.ToString

        CO_sConnOpen(False)

        ' Nothing in this method changes this flag, so CO_ShowAdditionalFields always receives
        ' False from here.
        Dim StatusInactive As Boolean = False

        ' Tabs for these two windows are read from the system database. With CO_TGPSystemDatabase
        ' set to SYS, each reference becomes [SYS].[VelveTia_tgp01100].[tgp_FormTabs] instead of
        ' [VelveTia_tgp01100].[tgp_FormTabs].
        If sWindow = CO_sWNUserSetup Or sWindow = CO_sWNSYPaymentTerms Then
            SystemDatabase = True
        End If

        ' The tab rows are read on CO_sCon1: the fields, notes and sizes built for each row run
        ' their own commands on CO_sConn while this reader is still open.
        tCmd.Connection = CO_sCon1
        ' Processes pending window messages so the form can repaint before the query runs.
        Application.DoEvents()

        CO_ProcessLog = CO_ProcessLog & "Show Tabs - Connection Opened: " & Now.ToString

        'First stage is to build up the SQL statement and then
        'run it to obtain the column header name.
        Try
            CO_LogStartTime = Now
            ' The title is escaped by doubling single and double quotes and trimming trailing
            ' spaces, so O'Brien becomes 'O''Brien'. The trailing space after the closing quote
            ' lets the optional AND filters below be appended directly.
            sSQLi = "/* VelveTia */ " & "SELECT [" & _
                IIf(SystemDatabase = True, CO_TGPSystemDatabase & "].[", "") & _
                "VelveTia_tgp01100].[tgp_FormTabs]" & _
                ".[SQLTable],[" & _
                IIf(SystemDatabase = True, CO_TGPSystemDatabase & "].[", "") & _
                 "VelveTia_tgp01100].[tgp_FormTabs]" & _
               ".[SQLType],[" & _
                IIf(SystemDatabase = True, CO_TGPSystemDatabase & "].[", "") & _
                 "VelveTia_tgp01100].[tgp_FormTabs]" & _
               ".[PostImage],[" & _
                IIf(SystemDatabase = True, CO_TGPSystemDatabase & "].[", "") & _
                 "VelveTia_tgp01100].[tgp_FormTabs]" & _
               ".[WindowCaption],[" & _
                IIf(SystemDatabase = True, CO_TGPSystemDatabase & "].[", "") & _
                 "VelveTia_tgp01100].[tgp_FormTabs]" & _
               ".[Error] " & _
              "FROM [" & _
                IIf(SystemDatabase = True, CO_TGPSystemDatabase & "].[", "") & _
                "VelveTia_tgp01100].[tgp_FormTabs] " & "WHERE [" & _
                IIf(SystemDatabase = True, CO_TGPSystemDatabase & "].[", "") & _
                "VelveTia_tgp01100].[tgp_FormTabs]" & _
               ".[SQLWindow] = '" & RTrim(Replace(Replace(sWindow, CSTR_SingleQuote, "''"), CSTR_DoubleQuote, CSTR_DoubleQuote & CSTR_DoubleQuote)) & "' "

            ' Each of the three checks below appends the same PopulateFields filter when its
            ' configuration key returns DE_NO for this window and user and the window is in its
            ' list. Customer Maintenance is in all three lists, so the filter can appear up to
            ' three times; identical ANDed conditions give the same rows as a single one.
            If CO_tgpCheckConfig("{9EBA2988-E0BC-46bc-BB6D-CE30CEEEC30E}", sWindow, Dynamics.Globals.UserId.Value.ToString, "", False, False) = DE_NO And _
                    (sWindow = CO_sWNSalesTransactionEntry Or sWindow = CO_sWNPurchaseOrderEntry Or _
                     sWindow = CO_sWNItemMaintenance Or sWindow = CO_sWNCustomerMaintenance Or _
                     sWindow = CO_sWNCustomerAddressMaintenance Or sWindow = CO_sWNCustomerInquiry Or _
                     sWindow = CO_sWNItemInquiry Or sWindow = CO_sWNLotNumberInquiry Or _
                     sWindow = CO_sWNSerialNumberInquiry Or sWindow = CO_sWNVendorInquiry Or _
                     sWindow = CO_sWNEmployeeInquiry Or sWindow = CO_sWNVendorMaintenance Or _
                     sWindow = CO_sWNVendorAddressMaintenance Or sWindow = CO_sWNVendorInquiry) Then
                sSQLi += "/* VelveTia Additional Fields */ " & _
                         "AND (PopulateFields = '" & TGPNormalCustom & "' OR PopulateFields = '" & TGPAdditionalCustom & "')"
            End If

            ' Second check, keyed by a different configuration entry and limited to the customer
            ' and vendor maintenance and address windows.
            If CO_tgpCheckConfig("{874372DD-92D3-49fa-A816-04B883533545}", sWindow, Dynamics.Globals.UserId.Value.ToString, "", False, False) = DE_NO And _
                    (sWindow = CO_sWNCustomerMaintenance Or sWindow = CO_sWNCustomerAddressMaintenance Or _
                     sWindow = CO_sWNVendorAddressMaintenance Or sWindow = CO_sWNVendorMaintenance) Then
                sSQLi += "/* VelveTia Additional Fields */ " & _
                         "AND (PopulateFields = '" & TGPNormalCustom & "' OR PopulateFields = '" & TGPAdditionalCustom & "')"
            End If

            ' Third check, covering the widest set of windows, including account, employee,
            ' salesperson, territory, site and bill of materials windows.
            If CO_tgpCheckConfig("{133CEEE1-EE28-48C5-AD01-5F31D4C5B0F8}", sWindow, Dynamics.Globals.UserId.Value.ToString, "", False, False) = DE_NO And _
                    (sWindow = CO_sWNAccountMaintenance Or sWindow = CO_sWNCustomerMaintenance Or _
                     sWindow = CO_sWNCustomerInquiry Or sWindow = CO_sWNItemInquiry Or _
                     sWindow = CO_sWNLotNumberInquiry Or sWindow = CO_sWNSerialNumberInquiry Or _
                     sWindow = CO_sWNVendorInquiry Or sWindow = CO_sWNEmployeeMaintenance Or _
                     sWindow = CO_sWNEmployeeInquiry Or sWindow = CO_sWNCustomerAddressMaintenance Or _
                     sWindow = CO_sWNSalespersonMaintenance Or sWindow = CO_sWNSalesTerritoryMaintenance Or _
                     sWindow = CO_sWNVendorMaintenance Or sWindow = CO_sWNVendorInquiry Or _
                     sWindow = CO_sWNVendorAddressMaintenance Or sWindow = CO_sWNItemMaintenance Or _
                     sWindow = CO_sWNBillOfMaterials Or sWindow = CO_sWNSiteMaintenance Or _
                     sWindow = CO_sWNSalesTransactionEntry Or sWindow = CO_sWNSalesTransactionInquiry Or _
                     sWindow = CO_sWNPurchaseOrderEntry) Then
                sSQLi += "/* VelveTia Additional Fields */ " & _
                         "AND (PopulateFields = '" & TGPNormalCustom & "' OR PopulateFields = '" & TGPAdditionalCustom & "')"
            End If

            ' The statement terminator is appended last so it follows whichever filters were
            ' added.
            sSQLi += Chr(CBT_EndStatement)

            CO_ProcessLog = CO_ProcessLog & "Show Tabs - TGP01100: " & Now.ToString

            tCmd.CommandType = CommandType.Text
            tCmd.CommandText = sSQLi
            dataReader = tCmd.ExecuteReader
            CO_ProcessLog = CO_ProcessLog & "Show Tabs - TGP01100 - Completed: " & Now.ToString & vbNewLine
            ' Existing tabs are cleared only after the reader opens, so a query failure leaves the
            ' previous tabs in place.
            TC.TabPages.Clear()

            If CO_LoggingEnabled Then
                ' The logged time spans both building and executing the query, because
                ' CO_LogStartTime was taken before the SQL was built.
                CO_advLogging(CSTR_TGP01100, CSTR_Show, sSQLi, CSTR_Tabs & CO_LogStartTime.ToString.Trim)
            End If
            While dataReader.Read()
                Dim f As CO_advTitaniumGP_frmElastic = CType(TC.Parent, CO_advTitaniumGP_frmElastic)
                ' The name, type and key lists each gain one entry per row in the same order, so
                ' i, j and k are equal for a given row. Nothing here clears them, so running this
                ' method again on the same form appends further entries.
                Dim i As Integer = f.CO_SQLObjectName.Add(dataReader(CSTR_SQL_Table))
                Dim j As Integer = f.CO_SQLObjectType.Add(dataReader(CSTR_SQLType))
                Dim k As Integer = f.CO_SQLObjectKeys.Add(CO_GetKeysFromElasticWindow(sWindow, CStr(dataReader(CSTR_SQL_Table))))
                ' Records on the form whether its tables came from the system database; the value
                ' is the same for every row.
                f.CO_InSystemDB = SystemDatabase

                ' Sets the GP tables linked to the window; empty cases leave CO_GPTable1 and
                ' CO_GPTable2 unchanged. For example, Bill of Materials sets TGP00600 and
                ' TGP00603. The assignment repeats for every row with the same values.
                Select Case sWindow
                    Case CO_sWNAATrxDimCodeMnt
                    Case CO_sWNAccountLookup
                    Case CO_sWNAccountMaintenance
                        f.CO_GPTable1 = CSTR_TGP00500
                    Case CO_sWNAssemblyEntry, CO_sWNAssemblyInquiry
                    Case CO_sWNBillOfMaterials
                        f.CO_GPTable1 = CSTR_TGP00600
                        f.CO_GPTable2 = CSTR_TGP00603
                    Case CO_sWNCollectionsMaint
                    Case CO_sWNCompanySetup
                        f.CO_GPTable1 = CSTR_TGP00900
                    Case CO_sWNCustomerAddressMaintenance
                    Case CO_sWNCustomerInquiry
                        f.CO_GPTable1 = CSTR_TGP00200
                    Case CO_sWNCustomerItemMaintenance
                    Case CO_sWNCustomerMaintenance
                        f.CO_GPTable1 = CSTR_TGP00200
                    Case CO_sWNDeferrals
                    Case CO_sWNEditPayablesCheckBatch
                    Case CO_sWNEmployeeBenefit
                    Case CO_sWNEmployeeDeduction
                    Case CO_sWNEmployeeInquiry
                    Case CO_sWNEmployeeMaintenance
                    Case CO_sWNEquipmentMaintenance
                    Case CO_sWNGLSegment
                        f.CO_GPTable1 = CSTR_TGP00300
                    Case CO_sWNHRApplicant
                    Case CO_sWNHRDiscipline
                    Case CO_sWNInTransit
                    Case CO_sWNInternetAddress
                    Case CO_sWNInvTransactionLot, CO_sWNInvTransferLot
                    Case CO_sWNInvTransactionSerial, CO_sWNInvTransferSerial
                    Case CO_sWNItemCurrency
                    Case CO_sWNItemInquiry
                    Case CO_sWNItemMaintenance
                        f.CO_GPTable1 = CSTR_TGP00101
                    Case CO_sWNItemPriceList
                    Case CO_sWNItemQuantitiesMaintenance
                    Case CO_sWNItemResourcePlanning
                    Case CO_sWNItemTransInquiry
                        f.CO_GPTable1 = CSTR_TGP00600
                        f.CO_GPTable2 = CSTR_TGP00603
                    Case CO_sWNItemTransactionEntry
                        f.CO_GPTable1 = CSTR_TGP00600
                        f.CO_GPTable2 = CSTR_TGP00603
                    Case CO_sWNItemTransferEntry
                        f.CO_GPTable1 = CSTR_TGP00600
                        f.CO_GPTable2 = CSTR_TGP00603
                    Case CO_sWNItemVendorMaintenance
                        f.CO_GPTable1 = CSTR_TGP00800
                    Case CO_sWNIvBinToBinLot, CO_sWNIvBinToBinSerial, CO_sWNIvBinToBinLotInquiry, CO_sWNIvBinToBinSerialInquiry
                    Case CO_sWNIvBinToBinTransfer, CO_sWNIvBinToBinInquiry
                    Case CO_sWNJEInquiry
                        f.CO_GPTable1 = CSTR_TGP00200
                        f.CO_GPTable2 = CSTR_TGP00201
                    Case CO_sWNLotNumberInquiry
                    Case CO_sWNMFGBillOfMaterialsEntry
                        f.CO_GPTable1 = CSTR_TGP00600
                        f.CO_GPTable2 = CSTR_TGP00603
                    Case CO_sWNMFGBillOfMaterialsView
                    Case CO_sWNMOEntry
                    Case CO_sWNMRPItemInquiry
                    Case CO_sWNMRPWorkbench
                    Case CO_sWNPOPDistributionEntry
                    Case CO_sWNPOPInvoices
                        f.CO_GPTable1 = CSTR_TGPPOP31100
                        f.CO_GPTable2 = CSTR_TGPPOP31110
                    Case CO_sWNPORequisition, CO_sWNPORequisitionInquiry
                        f.CO_GPTable1 = CSTR_TGPRQ01000
                        f.CO_GPTable2 = CSTR_TGPRQ01100
                    Case CO_sWNPayablesTransactionDistInq
                    Case CO_sWNPayablesTransactionEntry
                        f.CO_GPTable1 = CSTR_PM30200
                    Case CO_sWNPayablesTransactionEntryDist
                    Case CO_sWNPayablesTransactionInq
                        f.CO_GPTable1 = CSTR_PM30200
                    Case CO_sWNPriceSheetMnt
                    Case CO_sWNPurchaseOrderEntry, CO_sWNPOInquiry
                    Case CO_sWNRMAEntry
                    Case CO_sWNRMCashApply
                    Case CO_sWNRecLotTransactionEntry, CO_sWNPOInquirySerialLot
                    Case CO_sWNRecSerialTransactionEntry
                    Case CO_sWNReceivablesTransactionEntry, CO_sWNReceivablesTransactionInquiry
                    Case CO_sWNReceivingsTransactionEntry
                    Case CO_sWNSYPaymentTerms
                    Case CO_sWNSalesProspectMaintenance
                    Case CO_sWNSalesSerialEntry
                    Case CO_sWNSalesTerritoryMaintenance
                    Case CO_sWNSalesTransactionEntry
                    Case CO_sWNSalesTransactionInquiry
                    Case CO_sWNSalespersonMaintenance
                    Case CO_sWNSerialNumberInquiry
                    Case CO_sWNSiteBinMaint
                    Case CO_sWNSiteMaintenance
                        f.CO_GPTable1 = CSTR_TGP00400
                    Case CO_sWNTransactionEntry
                        f.CO_GPTable1 = CSTR_TGP00200
                        f.CO_GPTable2 = CSTR_TGP00201
                    Case CO_sWNUserSetup
                    Case CO_sWNVendorAddressMaintenance
                        f.CO_GPTable1 = CSTR_TGP00805
                    Case CO_sWNVendorInquiry
                        f.CO_GPTable1 = CSTR_TGP00800
                    Case CO_sWNVendorMaintenance
                        f.CO_GPTable1 = CSTR_TGP00800
                    Case CO_sWNVoidHistoric, CO_sWNVoidOpen
                End Select

                ' User Setup is handled here because its Case above is empty.
                If sWindow = CO_sWNUserSetup Then
                    f.CO_GPTable1 = CSTR_TGP00100
                End If
                Application.DoEvents()

                CO_ProcessLog = CO_ProcessLog & "Show Tabs - Replace String: " & dataReader(CSTR_SQL_Table).ToString & CSTR_SingleQuote & Now.ToString & vbNewLine
                ' The tab name is the friendly name with "[title]" removed. For window Item
                ' Maintenance, a friendly name of [Item Maintenance]Extra gives Extra. The removed
                ' text uses the escaped title, so a title containing a quote is only stripped if
                ' the friendly name holds the quote doubled.
                sTabname = Replace(dataReader(CSTR_SQLFriendlyName).ToString, "[" & RTrim(Replace(Replace(sWindow, CSTR_SingleQuote, "''"), CSTR_DoubleQuote, CSTR_DoubleQuote & CSTR_DoubleQuote)) & "]", "")

                ' Keeps the tab names in step with the other per-row lists, at the same index.
                Dim x As Integer = f.CO_ElasticName.Add(sTabname)

                ' The name serves as both key and caption. Later lines find the page through
                ' TabPages.Item(key), which returns the first page with a matching key. If two
                ' rows produce the same name, the later settings therefore land on the earlier
                ' page.
                TC.TabPages.Add(sTabname, sTabname)
                ' Both branches of the IIf return the SQLType text, so the Tag is SQLType followed
                ' by the friendly name. Type T and friendly name N give TN.
                TC.TabPages.Item(sTabname).Tag = IIf(dataReader(CSTR_SQLType).ToString = TGPMaster, TGPMaster, dataReader(CSTR_SQLType).ToString).ToString & dataReader(CSTR_SQLFriendlyName).ToString
                ' The image key is set only when PostImage is not blank after trimming, and it is
                ' looked up in the tab control's image list.
                If dataReader(CSTR_PostImage).ToString.Trim <> "" Then TC.TabPages.Item(sTabname).ImageKey = dataReader(CSTR_PostImage).ToString.Trim

                ' Master and master-detail rows get their extra fields built on the tab page, unless
                ' their PostImage marks them as the notes or address verification tab below. Rows
                ' of any other type keep only the caption, Tag and image.
                If (dataReader(CSTR_SQLType).ToString = TGPMaster Or dataReader(CSTR_SQLType).ToString = TGPMasterDetail) And dataReader(CSTR_PostImage).ToString <> TGPMaster Then
                    TC.TabPages.Item(sTabname).Tag = IIf(dataReader(CSTR_SQLType).ToString = TGPMaster, TGPMaster, dataReader(CSTR_SQLType).ToString).ToString & dataReader(CSTR_SQLFriendlyName).ToString
                    ' Builds the extra fields for this page on CO_fElastic, keyed by the friendly
                    ' name, type and table of the current row.
                    CO_ShowAdditionalFields(CO_fElastic, StatusInactive, dataReader(CSTR_SQLFriendlyName).ToString, dataReader(CSTR_SQLType).ToString, TC.TabPages.Item(sTabname), dataReader(CSTR_SQL_Table).ToString)
                    CO_ProcessLog = CO_ProcessLog & "Show Tabs - Add Additional Fields: " & dataReader(CSTR_SQLFriendlyName).ToString & CSTR_SingleQuote & Now.ToString & vbNewLine
                ElseIf dataReader(CSTR_PostImage).ToString = TGPMaster And dataReader(CSTR_SQLType).ToString = TGPMaster Then
                    ' Notes tabs replace the type prefix in the Tag with CSTR_tgp. The ImageKey is
                    ' also overwritten, whatever PostImage supplied above.
                    TC.TabPages.Item(sTabname).Tag = CSTR_tgp.ToString & dataReader(CSTR_SQLFriendlyName).ToString
                    TC.TabPages.Item(sTabname).ImageKey = CSTR_WEPostCustom
                    ' Adds the notes content for this window onto the page.
                    CO_ShowNotes(sWindow, TC.TabPages.Item(sTabname))
                    CO_ProcessLog = CO_ProcessLog & "Show Tabs - Add Notes: " & dataReader(CSTR_SQLFriendlyName).ToString & CSTR_SingleQuote & Now.ToString & vbNewLine
                ElseIf dataReader(CSTR_PostImage).ToString = TGPMaster And dataReader(CSTR_SQLType).ToString = TGPMasterDetail Then
                    ' Address verification tabs use the same CSTR_tgp Tag prefix but a different
                    ' fixed image key.
                    TC.TabPages.Item(sTabname).Tag = CSTR_tgp.ToString & dataReader(CSTR_SQLFriendlyName).ToString
                    TC.TabPages.Item(sTabname).ImageKey = CSTR_WEAVPostCustom
                    ' Adds the address verification content for this window onto the page.
                    CO_ShowAddressVerification(sWindow, TC.TabPages.Item(sTabname))
                    CO_ProcessLog = CO_ProcessLog & "Show Tabs - Add Address Verification: " & dataReader(CSTR_SQLFriendlyName).ToString & CSTR_SingleQuote & Now.ToString & vbNewLine
                End If

            End While

            CO_ProcessLog = CO_ProcessLog & "Show Tabs - End of Processing Row:  " & Now.ToString & vbNewLine
            ' Closing the reader after the last row frees CO_sCon1 for later commands. An
            ' exception raised inside the loop skips this line.
            dataReader.Close()

            Application.DoEvents()

            CO_ProcessLog = CO_ProcessLog & "Show Tabs - Complete: " & Now.ToString & vbNewLine

        Catch ex As Exception
            ' Only exceptions whose message contains the lowercase word "command" are shown to the
            ' user. Any other failure is dropped silently, leaving the tabs built before it.
            If ex.Message.Contains("command") Then
                Dim Msg As DialogResult = MessageBox.Show(ex.Message, "Show Tabs", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
        End Try
    End Sub
End Class
End Namespace
