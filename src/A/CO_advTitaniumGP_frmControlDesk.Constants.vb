Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ' The Control Desk's constants, keys, messages and queries that its parts read.

#Region "Layout and messages"
    Private Const CO_0 As Integer = 0
    Private Const CO_1sec As Integer = 1000
    Private Const CO_695px As Integer = 695
    Private Const CO_CONSTANTLEADFONTSTEP1 As Single = 1
    Private Const CO_AppName As String = "Titanium GP"
    Private Const CO_advMCA_frmControlDesk As String = "Titanium GP"
    Private Const CO_Cr As String = vbCrLf
    Private Const CO_Error_There As String = "Error"
    Private Const CO_PurchaseTGP As String = "This feature is part of the full version of Titanium GP."
    Private Const CO_UpgradeAdvStudio As String = "Upgrade Titanium GP"
    Private Const CO_sEFConfiguringOptions As String = "Error configuring the window's options: "
    Private Const CO_sET2Info As String = "Titanium GP"
    Private Const msgTitaniumGP As String = "Titanium GP"
    Private Const CO_MESSAGE_TYPE_ERROR_INFO As Integer = MsgBoxStyle.Critical
    Private Const CO_iT2AlertW As Integer = MsgBoxStyle.Exclamation
    Private Const CO_ig_IsLegal As Integer = MsgBoxStyle.Exclamation
    Private Const CO_advMessage_Critical As Integer = MsgBoxStyle.Critical
    Private Const CO_advMessage_Stop As Integer = MsgBoxStyle.Critical
    Private Const CO_advMessage_Exclamation As Integer = MsgBoxStyle.Exclamation
    Private Shared ReadOnly CO_advMessage_CriticalColor As Integer = Color.Red.ToArgb
    Private Shared ReadOnly CO_advMessage_StopColor As Integer = Color.Red.ToArgb
    Private Shared ReadOnly CO_advMessage_ExclamationColor As Integer = Color.Gold.ToArgb
    Private Const CO_MessageBoxButtons As MessageBoxButtons = MessageBoxButtons.YesNo
    Private Const CO_MessageBoxIcon As MessageBoxIcon = MessageBoxIcon.Question
    Private Const CO_MessageBoxDefaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button2
    Private Const CO_MessageBoxReply As DialogResult = DialogResult.Yes
    Private Const CO_StoredProcedure As CommandType = CommandType.StoredProcedure

    Private Enum CO_MessageIcon
        mIconInformation = MsgBoxStyle.Information
    End Enum

    Private Enum CO_MessageButtons
        mOK = MsgBoxStyle.OkOnly
    End Enum

    Private Enum CO_msgVB
        vbOKOnly = MsgBoxStyle.OkOnly
        vbCritical = MsgBoxStyle.Critical
        vbInformation = MsgBoxStyle.Information
    End Enum

    Private NotInheritable Class mdl001_TitaniumGP
        Public Const MsgTitle As String = "Titanium GP"
        Public Const MsgResources018 As String = "Your SQL database does not have relevant objects needed to run TitaniumGP.  Please setup your database using the database setup program."
        Public Const ErrorNumbercontrolDesk As String = "Control Desk"
        Public Const ErrorSource003 As String = "CO_frmControlDesk_FormClosing"
    End Class
#End Region

#Region "Settings"
    ' The per-window options that CO_tvFormConfig_AfterSelect reads under the keys
    ' CO_FormConfig_CheckedChanged and CO_FormConfig_TextChanged save them with.
    Private Shared ReadOnly Property CO_GetPrefTGPHelpAutoLoadKey As String
        Get
            Return My.Resources.AutoLoad
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefTGPHelpAutoLoadKey2 As String
        Get
            Return My.Resources.DockLeft
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefAddressValidationKey As String
        Get
            Return My.Resources.tgpRegElastic
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnableAddressValidationKey As String
        Get
            Return My.Resources.Addressvalidation
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_RememberKey As String
        Get
            Return My.Resources.TGPRemember
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_ElasticNotesKey As String
        Get
            Return My.Resources.ElasticNotes
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_FormProgressBarKey As String
        Get
            Return My.Resources.FormProgressBar
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_ElasticField12Key As String
        Get
            Return My.Resources.TopPlus
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnableCopyKey As String
        Get
            Return My.Resources.Copy
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnablePasteKey As String
        Get
            Return My.Resources.Paste
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnableSaveToExcelKey As String
        Get
            Return My.Resources.EnableSaveToExcel
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnableEnableElasticKey As String
        Get
            Return My.Resources.ElasticActivate
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnableShowWindowPropertiesKey As String
        Get
            Return My.Resources.WindowProperties
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnableElasticDataFormKey As String
        Get
            Return My.Resources.ElasticDataForm
        End Get
    End Property
    Private Shared ReadOnly Property CO_GetPrefCO_EnableEnableNextIdKey As String
        Get
            Return My.Resources.enableNextId
        End Get
    End Property
    ' The value a ticked option is saved with.
    Private Shared ReadOnly Property CO_sYes As String
        Get
            Return My.Resources.TRUEE
        End Get
    End Property
    Private Const CO_sValidateAddress As String = "VALIDATEADDRESS"
    ' The sizes of the extension window, in the order of CO_cmbElasticSize's items.
    Private Const CO_sNA As String = "N/A"
    Private Const CO_sSmall As String = "Small"
    Private Const CO_sMedium As String = "Medium"

    ' The weekday and month-day codes of the day-close schedule (CO_advDayClose).
    Private Const CO_RMon As String = "MON"
    Private Const CO_RTue As String = "TUE"
    Private Const CO_RWed As String = "WED"
    Private Const CO_RThu As String = "THU"
    Private Const CO_RFri As String = "FRI"
    Private Const CO_RSat As String = "SAT"
    Private Const CO_RSun As String = "SUN"
    Private Const CO_RLastDay As String = "LAST"
    Private Const CO_RFirst3Days As String = "FIRST3"

    ' The remote-control switch of the system list and the values it is saved with.
    Private Const CO_CurrentLoad As String = "CO_RemoteControl"
    Private NotInheritable Class CO_cGlobalKey
        Public Const chkEnableRemoteControl_Value2 As String = "1"
        Public Const chkEnableRemoteControl_Enabled As Boolean = True
        Public Const chkEnableRemoteControl_Disabled As Boolean = False
    End Class

    ' The remote command that closes a session from the dashboard (handled by TGPRemote).
    Private Const CO_TGPRemoteCommandDisconnect As String = "CloseGP"

    ' The update service (where the setting VendorServicesUrl points when it is asked) and the
    ' add-in's file it hands out.
    Private Shared ReadOnly Property uLblTGPWebService As String
        Get
            Return daltaDex.VendorServiceAddress.For("https://addon-services.example/services/TGPCheckUpdates.asmx")
        End Get
    End Property
    Private Const uLblTitaniumGP As String = "TitaniumGP.dll"

    ' The company a feedback message is sent for.
    Private Shared ReadOnly Property CO_companyID As String
        Get
            Return Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim
        End Get
    End Property
#End Region

#Region "Validation grid"
    ' The columns of CO_dgvValidate (CO_dSeries ... CO_dPassword).
    Private Const CO_C_Sys_Module As Integer = 0
    Private Const CO_dgv_cmb_Option As Integer = 1
    Private Const CO_C_System_Code As Integer = 2
    Private Const CO_dgv_chk_Repair As Integer = 3
    Private Const CO_dgv_chk_addGRs As Integer = 4
    Private Const CO_dgv_chk_valCust As Integer = 5
    Private Const CO_C_System_Value As Integer = 6
    Private Const CO_C_Val_Option As Integer = 7
    Private Const CO_C_TGP_EC As String = "TGP_EC:"

    Private Const CO_L_Validation As String = "Validation"
    Private Const CO_L_ValUpd As String = "Update "
    Private Const CO_L_ValOper As String = "Option: "
    Private Const CO_L_ValRows As String = " Rows: "
    Private Const CO_L_ValNOper As String = "Unknown option"

    ' The statements CO_btn_Val_Save_Click builds around each row's code (its Tag): a check that the
    ' option exists, a reset, and for each setting an insert-if-missing followed by an update of
    ' the validation settings (TGPsystemConfig, one row per code and setting).
    Private Const CO_SQLstring_TGP_Val_Select As String = "UPDATE [dbo].[TGPsystemConfig] SET [varTGPsystemConfigField] = N'0' WHERE [varTGPsystemConfigCode] = '"
    Private Const CO_SQLstring_TGP_Val_Oper As String = "' AND [varTGPsystemConfigModule] = N'VAL_REPAIR'"
    Private Const CO_SQLstring_TGP_Val_Exists As String = "SELECT COUNT(*) FROM [dbo].[TGPsystemConfig] WHERE [varTGPsystemConfigModule] = N'VAL_OPTION' AND [varTGPsystemConfigField] = N'"
    Private Const CO_SQLstring_TGP_Val_Exists1 As String = "'"
    Private Const CO_SQLstring_TGP_Val_addGRs As String = "IF (SELECT COUNT(*) FROM [dbo].[TGPsystemConfig] WHERE [varTGPsystemConfigCode] = '"
    Private Const CO_SQLstring_TGP_Val_addGRs_Tag As String = "') "
    Private Const CO_SQLstring_TGP_Val_addGRs_Val As String = "UPDATE [dbo].[TGPsystemConfig] SET [varTGPsystemConfigField] = N'"
    Private Const CO_SQLstring_TGP_Val_addGRs_Where As String = "' WHERE [varTGPsystemConfigCode] = '"
    Private Const CO_SQLstring_TGP_Val_Opt1 As String = "' AND [varTGPsystemConfigModule] = N'VAL_OPTION') = 0 "
    Private Const CO_SQLstring_TGP_Val_Opt2 As String = "INSERT INTO [dbo].[TGPsystemConfig] ([varTGPsystemConfigModule], [varTGPsystemConfigCode]) VALUES (N'VAL_OPTION', '"
    Private Const CO_SQLstring_TGP_Val_Opt3 As String = "' AND [varTGPsystemConfigModule] = N'VAL_OPTION'"
    Private Const CO_SQLstring_TGP_Val_Rep1 As String = "' AND [varTGPsystemConfigModule] = N'VAL_REPAIR') = 0 "
    Private Const CO_SQLstring_TGP_Val_Rep2 As String = "INSERT INTO [dbo].[TGPsystemConfig] ([varTGPsystemConfigModule], [varTGPsystemConfigCode]) VALUES (N'VAL_REPAIR', '"
    Private Const CO_SQLstring_TGP_Val_Rep3 As String = "' AND [varTGPsystemConfigModule] = N'VAL_REPAIR'"
    Private Const CO_SQLstring_TGP_Val_GRs1 As String = "' AND [varTGPsystemConfigModule] = N'VAL_ADDGRS') = 0 "
    Private Const CO_SQLstring_TGP_Val_GRs2 As String = "INSERT INTO [dbo].[TGPsystemConfig] ([varTGPsystemConfigModule], [varTGPsystemConfigCode]) VALUES (N'VAL_ADDGRS', '"
    Private Const CO_SQLstring_TGP_Val_GRs3 As String = "' AND [varTGPsystemConfigModule] = N'VAL_ADDGRS'"
    Private Const CO_SQLstring_TGP_Val_Cust1 As String = "' AND [varTGPsystemConfigModule] = N'VAL_CUSTOMER') = 0 "
    Private Const CO_SQLstring_TGP_Val_Cust2 As String = "INSERT INTO [dbo].[TGPsystemConfig] ([varTGPsystemConfigModule], [varTGPsystemConfigCode]) VALUES (N'VAL_CUSTOMER', '"
    Private Const CO_SQLstring_TGP_Val_Cust3 As String = "' AND [varTGPsystemConfigModule] = N'VAL_CUSTOMER'"
    Private Const CO_SQLstring_TGP_Val_Code1 As String = "' AND [varTGPsystemConfigModule] = N'VAL_CODE') = 0 "
    Private Const CO_SQLstring_TGP_Val_Code2 As String = "INSERT INTO [dbo].[TGPsystemConfig] ([varTGPsystemConfigModule], [varTGPsystemConfigCode]) VALUES (N'VAL_CODE', '"
    Private Const CO_SQLstring_TGP_Val_Code3 As String = "' AND [varTGPsystemConfigModule] = N'VAL_CODE'"
#End Region

#Region "Dashboard"
    ' The locked documents of the company, from the host's activity tables in its system database
    ' ([CO_ITY], [CO_IncMICR] and [CO_IncApprovers] are filled in by CO_ProcessUnlocks), and the
    ' locked batches.
    Private Const CO_sLocks As String = "SELECT CAST(0 AS bit) AS [Mods], A.USERID AS [USER_ID], A.CMPNYNAM AS [WINDOWS_ID], A.SQLSESID AS [DEX_SQL_SESSION_ID], R.RSRCID AS [RESOURCE], '' AS [COMPUTERNAME], 'dbo' AS [DB_SCHEMA], [CO_ITY] AS [DATABASE], R.CMPANYID AS [DATABASE_LIST], A.LOGINDAT AS [LOGIN_TIME], '' AS [SERVER_TYPE], CAST(0 AS bit) AS [DISABLE], CAST(0 AS bit) AS [PRIVATESERVER], 0 AS [DEX_ROW_TS], 0 AS [CO_IncMICR], 0 AS [CO_IncApprovers] FROM DYNAMICS.dbo.SY00801 R JOIN DYNAMICS.dbo.ACTIVITY A ON A.USERID = R.USERID"
    Private Shared ReadOnly Property CO_sSQL_DLB As String
        Get
            Return "SELECT B.USERID AS [USER_ID], B.BACHNUMB AS [BatchID], B.BCHSOURC AS [SOURCE], B.CMPNYNAM AS [COMPUTERNAME] FROM DYNAMICS.dbo.SY00800 B"
        End Get
    End Property
#End Region

    ''' <summary>
    ''' A cloud service's setting, as frmAddressCheckConfig saves them (service, key).
    ''' </summary>
    Private Function getRM(ByVal CO_sService As String, ByVal CO_sKey As String) As String
        Return CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_sKey, CO_sService, "", "", True)
    End Function

    ''' <summary>
    ''' Shows a failure of a Control Desk command to the user.
    ''' </summary>
    Private Sub adv_FriendlyError(ByVal ex As Exception)
        CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Titanium GP", 0, 0, "", Color.Red)
    End Sub

    ''' <summary>
    ''' The progress window shown while the host logs on (CO_ShowProgress runs it on its own thread).
    ''' </summary>
    Private Shared Sub CO_frmSplashScreen()
        Using CO_fProgress As New CO_advTitaniumGP_frmProgressBar
            CO_fProgress.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The password of the remote-control login: a new random one each time remote control is
    ''' turned on.
    ''' </summary>
    Private Function CO_CreateTitaniumGPLogin() As String
        Return CO_PassGen()
    End Function

End Class
End Namespace
