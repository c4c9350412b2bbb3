' Sets up the key-field part of the window designer for whichever window is being designed. The
' one method first clears six class-level key names and resets six checkboxes. It then enables or
' disables those boxes, and three option boxes, from the tree view's selected node and its
' bDisableAll argument. Next it strips ".frm" from the current window's name and matches it
' against window-name constants of CO_advTitaniumGP_TitaniumGP, which assigns up to six key names
' and a default set of checked boxes. Finally each box takes its key name as text and is visible
' only when that name is not empty, and any exception is reported through CO_advMessage.
Imports Dynamics
Imports System.Web.Services
Imports System.ServiceModel
Imports Dynamics.Forms
Imports System.Data.SqlClient
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form
#Region "Enums"
#End Region

#Region "Class Level Variables"

#End Region
#Region "Default Methods"
    ''' <summary>
    ''' Fills the six key-field checkboxes for the window being designed. Visibility follows the key
    ''' names chosen for that window. Enabled state follows the tree selection, and passing bDisableAll = True
    ''' always disables them.
    ''' </summary>
    Private Sub CO_EWKeyFields(Optional ByVal bDisableAll As Boolean = False)
        ' Everything below runs inside one Try, so a failure at any step stops the rest: the boxes
        ' keep whatever state they had reached, and the Catch shows the error.
        Try
            Dim sName As String = ""
            ' Clearing all six names first means a window with fewer keys never inherits names
            ' left over from the previous call; a window matched by no case below ends with all
            ' six empty.
            CO_KeyName1 = "" : CO_KeyName2 = "" : CO_KeyName3 = "" : CO_KeyName4 = "" : CO_KeyName5 = "" : CO_KeyName6 = ""
            ' Replace removes every ".frm" occurrence, not only a trailing one, and the case
            ' constants are stripped the same way, so "X.frm" and "X" compare equal. A Nothing
            ' value here throws into the Catch before any control has been touched.
            sName = CO_GPWindowInProcess.ToString().Replace(".frm", "")
            ' Hiding all six boxes up front decides what stays on screen if a later step throws,
            ' because visibility is otherwise set again only at the end.
            CO_CheckBox1.Visible = False
            CO_CheckBox2.Visible = False
            CO_CheckBox3.Visible = False
            CO_CheckBox4.Visible = False
            CO_CheckBox5.Visible = False
            CO_CheckBox6.Visible = False
            ' Only the matching case below re-checks boxes, so clearing Checked here stops default
            ' ticks from a previous window from carrying over.
            CO_CheckBox1.Checked = False
            CO_CheckBox2.Checked = False
            CO_CheckBox3.Checked = False
            CO_CheckBox4.Checked = False
            CO_CheckBox5.Checked = False
            CO_CheckBox6.Checked = False
            ' The key boxes and the timestamp, row ID and index options can be edited only when a
            ' "Tables" node is selected and bDisableAll is False. In every other case they stay visible but
            ' read-only.
            If CO_tvElasticWindows.SelectedNode.Tag = "Tables" And bDisableAll = False Then
                ' The three option boxes share this branch with the key boxes, so they are enabled
                ' and disabled together; their Checked state is never changed in this method.
                CO_CheckBox1.Enabled = True
                CO_CheckBox2.Enabled = True
                CO_CheckBox3.Enabled = True
                CO_CheckBox4.Enabled = True
                CO_CheckBox5.Enabled = True
                CO_CheckBox6.Enabled = True
                CO_chkTimeStamp.Enabled = True
                CO_ChkRowID.Enabled = True
                CO_chkIndexes.Enabled = True
            Else
                ' Disabled boxes keep the Checked values set by the Select Case, so a non-Tables
                ' selection still shows the default keys, only read-only.
                CO_CheckBox1.Enabled = False
                CO_CheckBox2.Enabled = False
                CO_CheckBox3.Enabled = False
                CO_CheckBox4.Enabled = False
                CO_CheckBox5.Enabled = False
                CO_CheckBox6.Enabled = False
                CO_chkTimeStamp.Enabled = False
                CO_ChkRowID.Enabled = False
                CO_chkIndexes.Enabled = False
            End If
            ' Select Case runs only the first case whose constant equals sName, and there is no
            ' Case Else, so an unknown window leaves every key name empty and all six boxes
            ' hidden. In each case the checked boxes form a run starting at box 1, at least one
            ' long, and no case checks a box whose key name it leaves empty.
            Select Case sName
                ' Example: for company setup only key name 1 is set, so after the final six If
                ' lines box 1 shows ".CMPNYNAM", visible and checked, and boxes 2 to 6 are hidden
                ' with empty text.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup.Replace(".frm", "")
                    CO_KeyName1 = ".CMPNYNAM"
                    CO_CheckBox1.Checked = True
                ' This case and the JE inquiry case below assign the same three names with only
                ' box 1 checked, so boxes 2 and 3 appear unchecked.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry.Replace(".frm", "")
                    CO_KeyName1 = ".TRXNMBR"
                    CO_KeyName2 = ".DEX_ROW_TS"
                    CO_KeyName3 = ".GLTRXTYP"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry.Replace(".frm", "")
                    CO_KeyName1 = ".TRXNMBR"
                    CO_KeyName2 = ".DEX_ROW_TS"
                    CO_KeyName3 = ".GLTRXTYP"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt.Replace(".frm", "")
                    CO_KeyName1 = ".ANATDIML"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".CUSTNMBR"
                    CO_CheckBox1.Checked = True
                ' Two names, both checked: boxes 1 and 2 show .CUSTNMBR and .ADRSCODE, both
                ' ticked, and boxes 3 to 6 are hidden.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".CUSTNMBR"
                    CO_KeyName2 = ".ADRSCODE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".PROSPTID"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".CUSTNMBR"
                    CO_KeyName2 = ".CSTITMNMBR"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".SLPRSNID"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".SALESTERID"
                    CO_CheckBox1.Checked = True
                ' Only this case, the sales inquiry case and the sales serial case fill all six
                ' names; here only the first two are pre-checked, so boxes 3 to 6 appear
                ' unchecked.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry.Replace(".frm", "")
                    CO_KeyName1 = ".SOPNUMBE"
                    CO_KeyName2 = ".SOPTYPE"
                    CO_KeyName3 = ".CUSTNMBR"
                    CO_KeyName4 = ".ITEMNMBR"
                    CO_KeyName5 = ".REQSHPDT"
                    CO_KeyName6 = ".DOCDATE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                ' A comma list lets two windows share one key layout; the payables, void and
                ' purchase order cases below use the same pattern.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry.Replace(".frm", ""), CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry.Replace(".frm", "")
                    CO_KeyName1 = ".DOCNUMBR"
                    CO_KeyName2 = ".RMDTYPAL"
                    CO_KeyName3 = ".CUSTNMBR"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                ' These are the same three names as the receivables case but in a different order,
                ' so each lands on a different box and the pre-checked pair is .CUSTNMBR and
                ' .DOCNUMBR.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply.Replace(".frm", "")
                    CO_KeyName1 = ".CUSTNMBR"
                    CO_KeyName2 = ".DOCNUMBR"
                    CO_KeyName3 = ".RMDTYPAL"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry.Replace(".frm", ""), CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq.Replace(".frm", "")
                    CO_KeyName1 = ".DOCNUMBR"
                    CO_KeyName2 = ".DOCTYPE"
                    CO_KeyName3 = ".VENDORID"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric.Replace(".frm", ""), CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen.Replace(".frm", "")
                    CO_KeyName1 = ".RMDTYPAL"
                    CO_KeyName2 = ".DOCTYPE"
                    CO_KeyName3 = ".VENDORID"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                ' Unlike the neighbouring payables cases, only box 1 is pre-checked here, leaving
                ' .VENDORID and .DOCTYPE visible but unchecked.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch.Replace(".frm", "")
                    CO_KeyName1 = ".VCHNUMWK"
                    CO_KeyName2 = ".VENDORID"
                    CO_KeyName3 = ".DOCTYPE"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".VENDORID"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".VENDORID"
                    CO_KeyName2 = ".ADRSCODE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                ' Five names are set but only box 1 is checked, so box 6 stays hidden and boxes 2
                ' to 5 appear unchecked.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry.Replace(".frm", ""), CO_advTitaniumGP_TitaniumGP.CO_sWNPOInquiry.Replace(".frm", "")
                    CO_KeyName1 = ".PONUMBER"
                    CO_KeyName2 = ".VENDORID"
                    CO_KeyName3 = ".ITEMNMBR"
                    CO_KeyName4 = ".POLNESTA"
                    CO_KeyName5 = ".PLANNINGLEADTIMEHOLDER"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry.Replace(".frm", "")
                    CO_KeyName1 = ".RCPNLNNM"
                    CO_KeyName2 = ".VENDORID"
                    CO_KeyName3 = ".ITEMNMBR"
                    CO_KeyName4 = ".PONUMBER"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".ITEMNMBR"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency.Replace(".frm", "")
                    CO_KeyName1 = ".ITEMNMBR"
                    CO_KeyName2 = ".CURNCYID"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".ITEMNMBR"
                    CO_KeyName2 = ".VENDORID"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt.Replace(".frm", "")
                    CO_KeyName1 = ".PRCLEVEL"
                    CO_KeyName2 = ".ITEMNMBR"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList.Replace(".frm", "")
                    CO_KeyName1 = ".ITEMNMBR"
                    CO_KeyName2 = ".PRCLEVEL"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".LOCNCODE"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning.Replace(".frm", "")
                    CO_KeyName1 = ".ITEMNMBR"
                    CO_KeyName2 = ".LOCNCODE"
                    CO_KeyName3 = ".SEGMENT"
                    CO_KeyName4 = ".AVLBLDT"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".ITEMNMBR"
                    CO_KeyName2 = ".LOCNCODE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                ' Four names with two checked: boxes 3 and 4 show .ITEMNMBR and .LOCNCODE
                ' unchecked, and boxes 5 and 6 are hidden.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry.Replace(".frm", "")
                    CO_KeyName1 = ".IVDOCNBR"
                    CO_KeyName2 = ".DOCTYPE"
                    CO_KeyName3 = ".ITEMNMBR"
                    CO_KeyName4 = ".LOCNCODE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry.Replace(".frm", "")
                    CO_KeyName1 = ".IVDOCNBR"
                    CO_KeyName2 = ".DOCTYPE"
                    CO_KeyName3 = ".ITEMNMBR"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".EMPLOYID"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms.Replace(".frm", "")
                    CO_KeyName1 = ".PYMTRMID"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance.Replace(".frm", "")
                    CO_KeyName1 = ".ACTNUMST"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment
                    CO_KeyName1 = ".GLSOSEGN"
                    CO_CheckBox1.Checked = True
                ' This is one of only two cases that pre-check more than two boxes: all five named
                ' boxes start checked, and box 6 is hidden because key name 6 stays empty.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry.Replace(".frm", "")
                    CO_KeyName1 = ".RCPNLNNM"
                    CO_KeyName2 = ".PONUMBER"
                    CO_KeyName3 = ".ITEMNMBR"
                    CO_KeyName4 = ".SERLTNUM"
                    CO_KeyName5 = ".LOCNCODE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                    CO_CheckBox3.Checked = True
                    CO_CheckBox4.Checked = True
                    CO_CheckBox5.Checked = True

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant.Replace(".frm", "")
                    CO_KeyName1 = ".APPLICANTID"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline.Replace(".frm", "")
                    CO_KeyName1 = ".DSCLPCODE"
                    CO_KeyName2 = ".DSCTYPCODE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint.Replace(".frm", "")
                    CO_KeyName1 = ".CUSTNMBR"
                    CO_CheckBox1.Checked = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry.Replace(".frm", "")
                    CO_KeyName1 = ".SOPNUMBE"
                    CO_KeyName2 = ".SOPTYPE"
                    CO_KeyName3 = ".CUSTNMBR"
                    CO_KeyName4 = ".ITEMNMBR"
                    CO_KeyName5 = ".REQSHPDT"
                    CO_KeyName6 = ".DOCDATE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                ' Six names but five checked boxes, so box 6 shows .LOCNCODE unchecked, the only
                ' case where a visible unchecked box follows a checked run of five.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry.Replace(".frm", "")
                    CO_KeyName1 = ".SOPNUMBE"
                    CO_KeyName2 = ".SOPTYPE"
                    CO_KeyName3 = ".ITEMNMBR"
                    CO_KeyName4 = ".REQSHPDT"
                    CO_KeyName5 = ".SERLTNUM"
                    CO_KeyName6 = ".LOCNCODE"
                    CO_CheckBox1.Checked = True
                    CO_CheckBox2.Checked = True
                    CO_CheckBox3.Checked = True
                    CO_CheckBox4.Checked = True
                    CO_CheckBox5.Checked = True
                ' This is the last case; a name matching none of the constants above leaves the
                ' state that was set before the Select Case.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry.Replace(".frm", "")
                    CO_KeyName1 = ".CREDITMEMO"
                    CO_KeyName2 = ".CUSTNMBR"
                    CO_KeyName3 = ".ITEMNMBR"
                    CO_CheckBox1.Checked = True
            End Select

            ' VB evaluates comparison operators left to right, so this reads (CO_KeyName1 <> "") =
            ' True. In a single-line If the colon joins statements into one branch, so both the
            ' Text and the Visible assignments belong to Then or both to Else.
            If CO_KeyName1 <> "" = True Then CO_CheckBox1.Text = CO_KeyName1 : CO_CheckBox1.Visible = True Else CO_CheckBox1.Text = "" : CO_CheckBox1.Visible = False
            If CO_KeyName2 <> "" = True Then CO_CheckBox2.Text = CO_KeyName2 : CO_CheckBox2.Visible = True Else CO_CheckBox2.Text = "" : CO_CheckBox2.Visible = False
            If CO_KeyName3 <> "" = True Then CO_CheckBox3.Text = CO_KeyName3 : CO_CheckBox3.Visible = True Else CO_CheckBox3.Text = "" : CO_CheckBox3.Visible = False
            If CO_KeyName4 <> "" = True Then CO_CheckBox4.Text = CO_KeyName4 : CO_CheckBox4.Visible = True Else CO_CheckBox4.Text = "" : CO_CheckBox4.Visible = False
            If CO_KeyName5 <> "" = True Then CO_CheckBox5.Text = CO_KeyName5 : CO_CheckBox5.Visible = True Else CO_CheckBox5.Text = "" : CO_CheckBox5.Visible = False
            ' Together these six lines decide final visibility and override the hiding at the
            ' start. Checked is not touched here, but every box a case checks also has a name, so
            ' no hidden box is left checked.
            If CO_KeyName6 <> "" = True Then CO_CheckBox6.Text = CO_KeyName6 : CO_CheckBox6.Visible = True Else CO_CheckBox6.Text = "" : CO_CheckBox6.Visible = False
        Catch ex As Exception
            ' The message carries the exception text and no control is restored, so the boxes
            ' reflect the step reached when the error occurred. A tree with no selected node fails
            ' this way, after the boxes were already hidden and unchecked.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in Key Fields " & ex.Message, "Error! - Key Fields", 24, 25, "", Color.Red, True)
        End Try
    End Sub
#End Region

#Region "Toolbar Select Methods"
#End Region
End Class
End Namespace
