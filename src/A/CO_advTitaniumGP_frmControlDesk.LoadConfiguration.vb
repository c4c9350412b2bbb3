Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ' Button type and icon passed to CO_advMessage by the feature checks of CO_lvConfig_ItemCheck.
    Private Const into_smiOK As Integer = MsgBoxStyle.OkOnly
    Private Const ouSTOP As Integer = MsgBoxStyle.Critical

    ' The keys of the system switches that CO_frmControlDesk_FormClosing saves from CO_lvConfig, in list order.
    Private Shared ReadOnly CO_ConfigSwitchKeys() As String = {"5", "6", "TGPOVERIDESPOTRANSFERQTY", "3365375", "3365404", "3365433", _
        "TRACKING_NOTES_ON_ORDERS", "10430", "TGP_MAPISENDMAIL", "DISABLEEMAILPROMPTS", "ENABLEEMAILPOSTINGSOUTBOUND", "146313", _
        "3365454", "82224", "146366", "PARTNER_LOGO", "Partner_Logo_Location", "TGP_REPLACEGPDOUBLECOLOR", "DYNAMICSAP", "DYNAMICSAF", _
        "3365483", "GPADVANCEDHR", "DYNAMICSFAM", "DYNAMICSAFS", "DYNAMICSSERVICES", "DYNAMICSRMC", "149079", "3365574"}

    ' The templates CO_btnCopyTemplate_Click copies, by the resource string that names each one.
    Private Shared ReadOnly CO_CopyTemplateKeys() As String = {"CO102.CO_BankTrans", "CO102.CO_FieldSvcManagementPost", "CO102.CO_IntransitTransfer", _
        "CO102.CO_IVTReceiptsReturns", "GL029002", "GL210001", "CO102.CO_FAMaintenance", "CO102.CO_FAGeneralMaint", "CO102.CO_PayrollTimeSheets", _
        "GL029036", "CO102.CO_CustomerItemSet-up", "CO102.CO_ItemCurrency-Up", "INVITE", "CO102.CO_ItemPriceList-Set-up", "CO102.CO_ItemSiteAdd", _
        "CO102.CO_ItemVendors-Up", "CO102.CO_PriceSheets", "IV009101", "CO102.CO_BinAddUp", "IV100003", "IV302002", "IV100001", "CO102.CO_stockcounting", _
        "AP010101", "CO102.CO_Vendor-setAddress", "CO102.CO_PayablesTransactions", "AP302002", "CO102.CO_EmployeeMaint-Up", "CO102.CO_Benefit-Accrual", _
        "CO102.CO_DeductionUp", "CO102.CO_PayrollTransactions", "CO102.CO_Misc/ExpenseByEmployee", "CO102.CO_ProjectInventoryByItem", _
        "CO102.CO_PAMiscellaneousLog", "CO102.CO_PATimesheets", "PO_POEntry_Title", "IV301001", "IV300001", "AR010102", "CO102.CO_CustomerUp", _
        "CO102.CO_PropectsUp", "RM000103", "CO102.CO_Sales-by-Territory", "AR301002", "AR300001", "AR380002", "SOP10102", "CO102.CO_SopItemUpdate"}

    ''' <summary>
    ''' Fills the Control Desk from the configuration before it is shown: the user panel, the saved
    ''' preferences and system switches, the feature switches of this session, the window tree of the
    ''' form configuration, the copy and paste templates and the Remember clean-up job.
    ''' </summary>
    Private Sub CO_frmControlDesk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim CO_sUser As String = Dynamics.Globals.UserId.Value.ToString.Trim

        ' Setting the boxes raises their change events; like CO_tvFormConfig_AfterSelect, the load
        ' holds their saves back until it is done.
        CO_WaitToSaveOptions = True
        Try
            CO_LoadFromConfiguration(CO_sUser)
        Finally
            CO_WaitToSaveOptions = False
        End Try
    End Sub

    Private Sub CO_LoadFromConfiguration(ByVal CO_sUser As String)
        CO_IsSysAdmin = CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin
        CO_lblVersion.Text = "Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        CO_PanelsOff()
        CO_pnlHome.Visible = True

        CO_txtUserID.Text = CO_sUser
        CO_txtName.Text = Dynamics.Globals.UserName.Value.ToString.Trim
        CO_txtSessionID.Text = Dynamics.Globals.SqlSessionId.Value.ToString
        CO_txtSince.Text = (Dynamics.Globals.LoginDate.Value.ToShortDateString & " " & Dynamics.Globals.LoginTime.Value.ToString).Trim

        ' Per user, as CO_frmControlDesk_FormClosing saves them.
        CO_txtSQLTimeout.Text = CO_ReadConfig("CO_TGPSQLTimeout", CO_sUser, CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout.ToString)
        CO_txtSQLPasteTimeout.Text = CO_ReadConfig("CO_TGPSQLPasteTimeout", CO_sUser, CO_advTitaniumGP_TitaniumGP.CO_TGPSQLPasteTimeout.ToString)
        CO_chkHideCheckBox.Checked = CO_ReadConfig("CURRENCYSTACKINGVISIBLE", CO_sUser, "FALSE") = "TRUE"
        CO_chkDisableGreetings.Checked = CO_ReadConfig("DisableWelcomeGreeting", CO_sUser, "FALSE") = "TRUE"
        CO_chkDisableInterceptSystemMessages.Checked = CO_ReadConfig("INTERCEPT_MESSAGES", CO_sUser, "FALSE") = "TRUE"

        ' For the whole system.
        CO_chkTitaniumGP.Checked = CO_ReadConfig("TITANIUMGP", "", "TRUE") = "TRUE"
        CO_chkEnableSearch.Checked = CO_ReadConfig("ENABLESEARCH", "", "FALSE") = "TRUE"
        CO_txtSaveToExcelLoc.Text = CO_ReadConfig("3305862", "", "")
        CO_chkPerformUpdate.Checked = CO_ReadConfig("156197", "", "FALSE") = "TRUE"
        CO_txtNewDLLLocation.Text = CO_ReadConfig("156230", "", CO_advTitaniumGP_TitaniumGP.CO_tgpUpdateLocation)
        CO_chkPerformUpdate_CheckedChanged(CO_chkPerformUpdate, EventArgs.Empty)
        CO_txtPartnerName.Text = CO_ReadConfig("3365526", "", "")
        CO_txtSupportEmail.Text = CO_ReadConfig("3365549", "", "")
        CO_txtCopyRecipients.Text = CO_ReadConfig("TGP_COPYEMAILS", "", "")

        ' The switch list: the saved system switches, then the features of this session, which
        ' CO_lvConfig_ItemCheck turns on and off.
        CO_lvConfigEventsOn = False
        CO_lvConfig.Items.Clear()
        For Each CO_sKey As String In CO_ConfigSwitchKeys
            CO_lvConfig.Items.Add(CO_sKey, CO_sKey, 0).Checked = CO_ReadConfig(CO_sKey, "", "FALSE") = "TRUE"
        Next
        CO_lvConfig.Items("5").Checked = CO_lvConfig.Items("5").Checked Or CO_advTitaniumGP_TitaniumGP.CO_UseValFunction
        CO_lvConfig.Items("6").Checked = CO_lvConfig.Items("6").Checked Or CO_advTitaniumGP_TitaniumGP.CO_LoggingEnabled
        CO_lvConfig.Items.Add("CO_TITANIUM", "CO_TITANIUM", 0).Checked = CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate
        CO_lvConfig.Items.Add("CO_PasswordReset", "CO_PasswordReset", 0).Checked = CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset
        CO_lvConfig.Items.Add("CO_Advanced_Execute", "CO_Advanced_Execute", 0).Checked = CO_advTitaniumGP_TitaniumGP.CO_EnabledExecute
        CO_lvConfig.Items.Add("CO_RemoteControl", "CO_RemoteControl", 0).Checked = CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl
        CO_lvConfig.Items.Add("CO_DebugUtility", "CO_DebugUtility", 0).Checked = CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled

        ' Remote control, under the keys CO_btnRemoteControlActivate_Click saves.
        CO_chkTGPRemote_CloseInactiveSessions.Checked = CO_ReadConfig("TitaniumGPRemoteCloseInactiveSessions", "", "0", "TitaniumGP\RemoteControl") = "1"
        CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Checked = CO_ReadConfig("TitaniumGPRemoteCloseDisconnectedSessions", "", "0", "TitaniumGP\RemoteControl") = "1"
        CO_nudHour.Value = Math.Min(CO_nudHour.Maximum, Math.Max(0, CDec(Val(CO_ReadConfig("TitaniumGPHour", "", "0", "TitaniumGP\RemoteControl")))))
        CO_nudMinute.Value = Math.Min(CO_nudMinute.Maximum, Math.Max(0, CDec(Val(CO_ReadConfig("TitaniumGPMinutes", "", "0", "TitaniumGP\RemoteControl")))))
        CO_nudInactivity.Value = Math.Min(CO_nudInactivity.Maximum, Math.Max(0, CDec(Val(CO_ReadConfig("TitaniumGPCloseInactiveSessionsTime", "", "0", "TitaniumGP\RemoteControl")))))
        CO_RemoteControlStatus = CO_chkTGPRemote_CloseInactiveSessions.Checked
        CO_RemoteControlDisconnectedStatus = CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Checked

        CO_FillFormConfigTree()
        CO_tvCopyPaste.Nodes.Clear()
        For Each CO_sKey As String In CO_CopyTemplateKeys
            CO_tvCopyPaste.Nodes.Add(CO_sKey, GetDexteritySQLString(CO_sKey))
        Next
        CO_FillRememberJob()
    End Sub

    ''' <summary>
    ''' The caption of a copy and paste template, read from the product's string resources by its
    ''' resource name. Those resources are not part of the project: each caption reads back as its
    ''' resource name, so the tree's nodes and CO_btnCopyTemplate_Click's cases stay distinct.
    ''' </summary>
    Private Shared Function GetDexteritySQLString(ByVal CO_sResourceName As String) As String
        Return CO_sResourceName
    End Function

    ''' <summary>
    ''' Reads one setting as CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig stores it (code, module,
    ''' window = the user for per-user settings); the default stands for a setting never saved or
    ''' unreadable.
    ''' </summary>
    Friend Shared Function CO_ReadConfig(ByVal CO_sKey As String, ByVal CO_sUser As String, ByVal CO_sDefault As String, Optional ByVal CO_sModule As String = "") As String
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            Using CO_cmd As New SqlCommand("SELECT [varTGPsystemConfigField] FROM [dbo].[TGPsystemConfig] WHERE [varTGPsystemConfigCode] = @Code AND [varTGPsystemConfigModule] = @Module AND [varTGPsystemConfigWindow] = @Window", CO_advTitaniumGP_TitaniumGP.CO_sConn)
                CO_cmd.Parameters.AddWithValue("@Code", CO_sKey)
                CO_cmd.Parameters.AddWithValue("@Module", CO_sModule)
                CO_cmd.Parameters.AddWithValue("@Window", CO_sUser)
                Dim CO_oValue As Object = CO_cmd.ExecuteScalar()
                If CO_oValue Is Nothing OrElse IsDBNull(CO_oValue) OrElse CStr(CO_oValue).Trim = "" Then Return CO_sDefault
                Return CStr(CO_oValue).Trim
            End Using
        Catch ex As Exception
            Return CO_sDefault
        End Try
    End Function

    ''' <summary>
    ''' The windows whose options CO_tvFormConfig_AfterSelect loads, under their series (level 1),
    ''' under one root.
    ''' </summary>
    Private Sub CO_FillFormConfigTree()
        Dim CO_tgp As Type = GetType(CO_advTitaniumGP_TitaniumGP)
        Dim CO_series()() As String = { _
            New String() {"Financial", "CO_sWNAccountMaintenance", "CO_sWNTransactionEntry", "CO_sWNQuickJournal", "CO_sWNJEInquiry"}, _
            New String() {"Sales", "CO_sWNCustomerMaintenance", "CO_sWNCustomerAddressMaintenance", "CO_sWNCustomerInquiry", "CO_sWNSalespersonMaintenance", _
                          "CO_sWNSalesTerritoryMaintenance", "CO_sWNSalesTransactionEntry", "CO_sWNSalesTransactionInquiry", "CO_sWNProspect", "CO_sWNRMBatch", "CO_sWNRMAEntry"}, _
            New String() {"Purchasing", "CO_sWNVendorMaintenance", "CO_sWNVendorAddressMaintenance", "CO_sWNVendorInquiry", "CO_sWNPurchaseOrderEntry", _
                          "CO_sWNReceivingsTransactionEntry", "CO_sWNPOPInvoices", "CO_sWNPMBatch"}, _
            New String() {"Inventory", "CO_sWNItemMaintenance", "CO_sWNItemInquiry", "CO_sWNItemPriceList", "CO_sWNPriceSheetMnt", "CO_sWNItemTransactionEntry", _
                          "CO_sWNItemTransferEntry", "CO_sWNStockCountEntry", "CO_sWNStockCountSch", "CO_sWNBillOfMaterials"}, _
            New String() {"Payroll", "CO_sWNEmployeeMaintenance", "CO_sWNEmployeeInquiry"}}
        CO_tvFormConfig.Nodes.Clear()
        Dim CO_root As TreeNode = CO_tvFormConfig.Nodes.Add("Titanium GP")
        For Each CO_list As String() In CO_series
            Dim CO_seriesNode As TreeNode = CO_root.Nodes.Add(CO_list(0))
            For CO_i As Integer = 1 To CO_list.Length - 1
                Dim CO_field As Reflection.FieldInfo = CO_tgp.GetField(CO_list(CO_i))
                Dim CO_sWindow As String = If(CO_field Is Nothing, "", CStr(CO_field.GetValue(Nothing)))
                If CO_sWindow <> "" Then CO_seriesNode.Nodes.Add(CO_sWindow)
            Next
        Next
        CO_root.Expand()
    End Sub

    ''' <summary>
    ''' Shows the Remember clean-up job of this company (CO_TGPTreeViewClean, seeded by
    ''' CO_btnEnableRemember_Click).
    ''' </summary>
    Private Sub CO_FillRememberJob()
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            Using CO_cmd As New SqlCommand("SELECT CO_CleanQty, CO_CleanType FROM [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].dbo.CO_TGPTreeViewClean WHERE CO_DBName = DB_NAME()", CO_advTitaniumGP_TitaniumGP.CO_sConn)
                Using CO_rdr As SqlDataReader = CO_cmd.ExecuteReader()
                    If CO_rdr.Read() Then
                        CO_txtCleanQty.Text = CO_rdr(0).ToString.Trim
                        CO_cmbCleanType.Text = CO_rdr(1).ToString.Trim
                        CO_chkCleanRemember.Checked = Val(CO_txtCleanQty.Text) > 0
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Remember is not installed in this company: the job stays blank.
        End Try
    End Sub

    ''' <summary>
    ''' Saves the Remember clean-up job (quantity and type) for this company.
    ''' </summary>
    Private Sub CO_btnCleanSQLJob_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCleanSQLJob.Click
        If Not IsNumeric(CO_txtCleanQty.Text) OrElse Val(CO_txtCleanQty.Text) < 1 Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Invalid quantity entered: " & CO_txtCleanQty.Text, "Remember Clean Job", 1, 1)
            Exit Sub
        End If
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            Using CO_cmd As New SqlCommand("UPDATE [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].dbo.CO_TGPTreeViewClean SET CO_CleanQty = @CleanQty, CO_CleanType = @CleanType WHERE CO_DBName = DB_NAME()", CO_advTitaniumGP_TitaniumGP.CO_sConn)
                CO_cmd.Parameters.AddWithValue("@CleanQty", CInt(Val(CO_txtCleanQty.Text)))
                CO_cmd.Parameters.AddWithValue("@CleanType", CO_cmbCleanType.Text.Trim)
                If CO_cmd.ExecuteNonQuery() = 0 Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember is not enabled in this company.", "Remember Clean Job", 1, 1)
                End If
            End Using
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Sql Job Creation Error:" & ex.Message, "Remember Clean Job", 1, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the dashboard's sessions, locked documents and locked batches.
    ''' </summary>
    Private Sub CO_btnODRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnODRefresh.Click
        CO_ProcessUnlocks()
    End Sub

    ''' <summary>
    ''' Turns on the password reset of this session, behind the same licensed-feature check as its
    ''' switch in the system list.
    ''' </summary>
    Private Sub CO_btnStartPasswordReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnStartPasswordReset.Click
        If CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Password_Reset", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", New Color)
            Exit Sub
        End If
        CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset = True
        Dim CO_eventsOn As Boolean = CO_lvConfigEventsOn
        CO_lvConfigEventsOn = False
        If CO_lvConfig.Items("CO_PasswordReset") IsNot Nothing Then CO_lvConfig.Items("CO_PasswordReset").Checked = True
        CO_lvConfigEventsOn = CO_eventsOn
        CO_btnPasswordReset.BackColor = SystemColors.Highlight
        CO_btnPasswordReset.ForeColor = SystemColors.ButtonFace
        CO_btnPasswordReset.Enabled = True
    End Sub

    ''' <summary>
    ''' The update location is used only while updates are performed from it.
    ''' </summary>
    Private Sub CO_chkPerformUpdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_chkPerformUpdate.CheckedChanged
        CO_txtNewDLLLocation.Enabled = CO_chkPerformUpdate.Checked
        CO_btnNewTGPFolder.Enabled = CO_chkPerformUpdate.Checked
    End Sub

End Class
End Namespace
