' Decides, when the add-in loads, whether its features may run for the current user, and returns
' True when they may. The load log gets timing entries. License and server facts are read from the
' system database over the shared connection, the license is validated, and shared feature flags
' are set before CO_TurnOnTitanium may be called. Every result is stored in fields declared
' outside this method, such as CO_IsSysAdmin, CO_ServerDate, the CO_Enabled flags and
' CO_DisabledTitaniumGP. Option Compare Text makes every string comparison here case-insensitive,
' so a stored "true" matches "True".
Option Compare Text

Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports System.Data.SqlClient
Imports System.Text
Imports VelveTia.TitaniumGP.advTitaniumGP_Shared
Imports Microsoft.Win32
Imports Microsoft.Dexterity.Bridge
Imports System.Drawing
Imports DynamicDotNetTWAIN.Twain
Imports System.Math
Imports TGPResources
Imports VelveTia.Com.Security
Imports VelveTia.GP.Licensing
Imports Licensing
Imports Microsoft.Dexterity.Shell
Imports comTnE = VelveTia.Com.Tracing.Events
Imports office = Microsoft.Office.Interop.Excel
Imports System.Data.SqlTypes
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports TitaniumGP.TitaniumGP

Namespace A

Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn

    ''' <summary>
    ''' Returns True when the host is closing, when CO_IsConnectedToGP is true, or when the license
    ''' checks pass. It returns False when the slave disable setting is on, when the license fails,
    ''' or when the registration form is already open. Exits made with GoTo from inside the Try
    ''' still run the Finally block.
    ''' </summary>
    Public Shared Function CO_VerifyInstallation() As Boolean
        Dim CO_License As CO_TGPADVLicense
        Dim CO_sSQLCmd As SqlCommand
        Dim CO_sSQLReader As SqlDataReader
        Dim CO_strSQLCmd As String
        Dim CO_sSite As String
        Dim CO_HideAdvMsg As Integer
        Dim CO_Result As Boolean
        Dim CO_LicenseMSG As String
        Dim ex As System.Exception
        Dim CO_Color As Color

        CO_sSite = ""
        CO_HideAdvMsg = 0
        CO_sSQLCmd = New SqlCommand()

        ' Each log entry holds the wall time and the seconds elapsed since CO_TGPLoadLogTime. For
        ' example, if that start time was 4.5 seconds earlier, the entry ends in "| 4.5 | ".
        CO_TGPLoadLogSpan = Now - CO_TGPLoadLogTime

        CO_TGPLoadLog = CO_TGPLoadLog & " | " & "CheckInstall: " & Now.ToLongTimeString & " | " & CO_TGPLoadLogSpan.TotalSeconds.ToString & " | "

        ' The license object is created before the first early exits. It is disposed only in the
        ' Finally block, which runs only for exits taken inside the Try.
        CO_License = CO_CreateLicenseObject()
        CO_Result = True
        If CO_GPIsClosing Then
            GoTo Finished
        End If

        CO_sConnOpen(False)

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_TitaniumGP_Enabled", "System", "", "", False, False) = "True" Then
            CO_Result = False
            GoTo Finished
        End If

        Try
            ' The count is set to -1 first. If the conversion throws, the error text built in the
            ' Catch then shows -1 rather than a value from an earlier call.
            CO_GPNumberOfUsers = -1
            CO_GPNumberOfUsers = System.Convert.ToInt32(Globals.MaxNumberUserInSystem.Value)

            CO_sSQLCmd.Connection = CO_sConn
            ' Only the first license row is read. The account number comes from a TGPAccountNumber
            ' column when the reader exposes one, and otherwise from ITEMNMBR.
            CO_sSQLCmd.CommandText = "Select VALIDFROM, VALIDUNTIL, LICENSETYPE, USERLIMIT, clm_settings from" & " " & CO_TGPSystemDatabase & ".[dbo].CO_LICENSE"
            CO_sSQLReader = CO_sSQLCmd.ExecuteReader()
            If CO_sSQLReader.Read() Then
                If (CO_HasColumn(CO_sSQLReader, "TGPAccountNumber")) Then
                    CO_TGPAccountNumber = CO_sSQLReader("TGPAccountNumber").ToString()
                Else
                    CO_TGPAccountNumber = CO_sSQLReader("ITEMNMBR").ToString()
                End If
            End If
            CO_sSQLReader.Close()
            CO_sSQLCmd.Dispose()

            CO_sSQLCmd.CommandType = CommandType.Text

            ' Server date and sysadmin role membership are fetched in one round trip.
            ' IS_SRVROLEMEMBER yields 1 when the current login belongs to the role.
            CO_strSQLCmd = "SELECT GETDATE() AS SERVERDATE, IS_SRVROLEMEMBER('sysadmin') AS SYSADMIN"
            CO_sSQLCmd.CommandText = CO_strSQLCmd
            ' A CommandTimeout of 0 makes the command wait without limit instead of using the
            ' default timeout.
            CO_sSQLCmd.CommandTimeout = 0
            CO_sSQLCmd.Connection = CO_sConn
            CO_sSQLReader = CO_sSQLCmd.ExecuteReader()

            If CO_sSQLReader.Read Then
                CO_ServerDate = CDate(CO_sSQLReader("SERVERDATE"))
                ' CO_IsSysAdmin is only ever set to True here, never reset. A True left by an
                ' earlier call therefore stays in effect.
                If CO_sSQLReader(1) = 1 Then
                    CO_IsSysAdmin = True
                End If
            End If

            CO_sSQLReader.Close()
            CO_sSQLCmd.Dispose()

            CO_sSite = Globals.SiteName.Value.ToString.Trim

            ' When already connected, control jumps to Finished with CO_Result still True. The
            ' license validation and the feature flag setup below are skipped.
            If CO_advTitaniumGP_tgpFunctions.CO_IsConnectedToGP() Then
                GoTo Finished
            End If

            'If the system is not installed then we want to know it
            If CO_SQLObjectsExist("") Then
                ' The branch is taken when the check returns the literal it was given as its
                ' fourth argument. The stored install version is then copied into twelve Titanium
                ' settings, from System through Quarter. A blank stored value saves nothing.
                If (CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("System", "Titanium", "", "CO_InstallVersion", False, False) = "CO_InstallVersion") Then
                    CO_sSQLCmd = New SqlCommand()
                    CO_sSQLCmd.CommandType = CommandType.Text
                    CO_sSQLCmd.Connection = CO_sConn
                    CO_sSQLCmd.CommandType = CommandType.Text
                    CO_sSQLCmd.CommandText = "SELECT [CONFIGVALUE] FROM " & CO_TGPSystemDatabase & ".[dbo].[CO_CONFIGURATION] WHERE CONFIGGROUP='System' AND CONFIGTYPE='Titanium' AND CONFIGNAME='CO_InstallVersion'"
                    CO_sSQLCmd.CommandTimeout = 0
                    CO_sSQLReader = CO_sSQLCmd.ExecuteReader
                    If CO_sSQLReader.Read Then
                        If (CO_sSQLReader("CONFIGVALUE").ToString.Trim() <> "") = True Then
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("System", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Date1", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("STATIC_DATE", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("STATIC_WEEK", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("STATIC_MONTH", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("STATIC_QTR", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("STATIC_YEAR", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Date", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Day", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Week", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Month", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Quarter", "Titanium", "", CO_sSQLReader("CONFIGVALUE").ToString.Trim(), False)
                        End If
                    End If
                    CO_sSQLReader.Close()
                    CO_sSQLCmd.Dispose()
                End If
                ' Only for sysadmins, a single batch of two statements is sent. It updates the
                ' ValidateUsers Enabled setting to False when a matching row exists, or inserts
                ' one with False when none does. Carriage returns separate the statements. The
                ' affected row count is not used.
                If (CO_IsSysAdmin) = True Then
                    CO_sSQLCmd = New SqlCommand()
                    CO_sSQLCmd.CommandType = CommandType.Text
                    CO_strSQLCmd = "IF EXISTS (SELECT [CONF_VALUE] FROM " & " " & CO_TGPSystemDatabase.Trim & "[dbo].[CO_CONFIGURATION] WHERE CONF_GROUP='Process' AND CONF_TYPE='ValidateUsers' AND CONF_KEY='Enabled')" & " " & Chr(13) & _
                       "BEGIN" & " " & Chr(13) & _
                       "UPDATE " & " " & CO_TGPSystemDatabase.Trim & "[dbo].[CO_CONFIGURATION] SET CONFIGVALUE='False' WHERE CONFIGGROUP='Process' AND CONFIGTYPE='ValidateUsers' AND CONFIGNAME='Enabled'" & " " & Chr(13) & _
                       "END"
                    CO_strSQLCmd = CO_strSQLCmd & " " & Chr(13) & _
                       "IF NOT EXISTS (SELECT [CONF_VALUE] FROM " & " " & CO_TGPSystemDatabase.Trim & "[dbo].[CO_CONFIGURATION] WHERE CONF_GROUP='Process' AND CONF_TYPE='ValidateUsers' AND CONF_KEY='Enabled')" & " " & Chr(13) & _
                       "BEGIN" & " " & Chr(13) & _
                       "INSERT INTO " & " " & CO_TGPSystemDatabase.Trim & "[dbo].[CO_CONFIGURATION] (CONFIGGROUP,CONFIGTYPE,CONFIGNAME,CONFIGVALUE) VALUES ('Process','ValidateUsers','Enabled','False')" & " " & Chr(13) & _
                       "END"
                    CO_sSQLCmd.CommandText = CO_strSQLCmd
                    CO_sSQLCmd.CommandTimeout = 0
                    CO_sSQLCmd.Connection = CO_sConn
                    Dim rowsaffecting As Integer = CO_sSQLCmd.ExecuteNonQuery()
                End If

                CO_sSQLCmd = New SqlCommand()
                CO_sSQLCmd.Connection = CO_sConn
                ' This table name is not qualified with CO_TGPSystemDatabase, so it resolves in
                ' the connection's current database. If no row matches, CO_advLogRowID keeps its
                ' earlier value.
                CO_sSQLCmd.CommandText = "SELECT [CO_RowID] FROM dbo.CO_CONFIGURATION WHERE [CONFIGGROUP]='Log' AND [CONFIGNAME]='Date'"
                CO_sSQLReader = CO_sSQLCmd.ExecuteReader
                If CO_sSQLReader.Read() Then
                    CO_advLogRowID = CO_sSQLReader("CO_RowID").ToString()
                End If
                CO_sSQLReader.Close()

                ' The returned message, together with CO_GoodLicense and CO_DemoVersion, picks one
                ' of three paths. One is a failed demo license for a power user. Another is any
                ' other non-blank message, which disables the add-in. The last is continuing
                ' normally. VB And does not short-circuit, so every operand is evaluated.
                CO_LicenseMSG = CO_ValidateLicense()
                If CO_GoodLicense = False And Globals.PowerUser.Value And CO_DemoVersion = True Then
                    CO_DebugWindow(LCL(70644), LCL(70644) & ": " & CO_LicenseMSG, "")
                    CO_advMessage(LCL(70644), LCL(70644) + vbCrLf + vbCrLf + LCL(70645) & CO_LicenseMSG, 4, 0, "", CO_Color, LCL(70646))
                    ' The key on the local license object is cleared after the failure is
                    ' reported.
                    CO_License.CO_Licensekey = ""

                    ' If the registration form is already open, it is not shown again and the
                    ' method returns False.
                    If (CO_fRegistration.Visible) Then
                        CO_Result = False
                        GoTo Finished
                    End If

                    ' A new form is created when none exists or the old one was disposed, because
                    ' a disposed form cannot be shown again.
                    If CO_fRegistration Is Nothing Then
                        CO_fRegistration = New CO_advTitaniumGP_frmRegistration()
                    ElseIf (CO_fRegistration.IsDisposed()) Then
                        CO_fRegistration = New CO_advTitaniumGP_frmRegistration()
                    End If
                    If (Globals.PowerUser.Value Or CO_IsSysAdmin) Then
                        CO_fRegistration.CO_Source = "CO_VerifyInstallation"
                        CO_fRegistration.Show()
                    End If

                    CO_Result = False
                    GoTo Finished
                ElseIf (CO_LicenseMSG.Trim <> "") Then
                    CO_advMessage(CO_LicenseMSG, LCL(70647), 4, 0, "", CO_Color, LCL(70646))

                    CO_Result = False
                    CO_DisabledTitaniumGP = True

                    If Globals.PowerUser.Value Or CO_IsSysAdmin Then
                        CO_fRegistration.CO_Source = "CO_VerifyInstallation"
                        CO_fRegistration.Show()
                    End If

                    GoTo Finished
                End If

                ' The expiry warning appears at most once while CO_ShownLicenseMessages stays
                ' True. Later calls skip it even if the license is still about to expire.
                If (CO_LicenseAboutToExpire And CO_ShownLicenseMessages = False) Then
                    CO_ShownLicenseMessages = True

                    CO_advMessage(LCL(70648) & CO_License.CO_GetLicenseExpiryDate().ToShortDateString & vbCrLf & vbCrLf, LCL(70647), 4, 0, "", CO_Color, LCL(70646))
                End If

                ' Each flag ends with the value from its CO_rFeature field. The exceptions are
                ' Search, Admin, PasswordReset and SaveToExcel, which are forced back to True by
                ' the last four assignments.
                CO_EnabledElastic = True
                CO_EnabledCopyPaste = True
                CO_EnabledSearch = True
                CO_EnabledSaveToExcel = True
                CO_EnabledNextID = True
                CO_EnabledFreeVersion = True
                CO_EnabledRemember = True
                CO_EnabledAdmin = True
                CO_EnabledExecute = True
                CO_EnabledValidate = True
                CO_EnabledPasswordReset = True
                CO_EnabledRemoteControl = True
                CO_EnabledElastic = CO_rFeatureElastic
                CO_EnabledCopyPaste = CO_rFeatureCopyPaste
                CO_EnabledSearch = CO_rFeatureSearch
                CO_EnabledSaveToExcel = CO_rFeatureSaveToExcel
                CO_EnabledNextID = CO_rFeatureNextID
                CO_EnabledFreeVersion = CO_rFeatureFreeVersion
                CO_EnabledRemember = CO_rFeatureTGPRemember
                CO_EnabledValidate = CO_rFeatureTGPValidate
                CO_EnabledAdmin = CO_rFeatureAdmin
                CO_EnabledExecute = CO_rFeatureTGPExecute
                CO_EnabledPasswordReset = CO_rFeatureTGPPasswordReset
                CO_EnabledRemoteControl = CO_rFeatureTGPRemoteControl
                CO_EnabledSearch = True
                CO_EnabledAdmin = True
                CO_EnabledPasswordReset = True
                CO_EnabledSaveToExcel = True

                ' Only the existence of a matching advertisement row matters here. The stored
                ' CONFIGVALUE is never read.
                CO_sConnOpen(False)
                CO_sSQLCmd.CommandType = CommandType.Text
                CO_sSQLCmd.CommandText = "SELECT [CONFIGVALUE] FROM " & " " & CO_TGPSystemDatabase & "[dbo].[CO_CONFIGURATION] WHERE CONFIGGROUP='System' AND CONFIGTYPE='ADVERTISMENT' AND CONFIGNAME='TGP_ADVCONFIGDYN'"
                CO_sSQLCmd.Connection = CO_sConn
                CO_sSQLReader = CO_sSQLCmd.ExecuteReader()

                If CO_sSQLReader.Read() Then
                    CO_TGPADVConfigDYN = True
                Else
                    CO_TGPADVConfigDYN = False
                End If

                CO_sSQLReader.Close()
                CO_sSQLCmd.Dispose()

                ' From here the result is True and the add-in counts as enabled. The Slave_
                ' overrides below can only switch features on, never off.
                CO_Result = True
                CO_DisabledTitaniumGP = False

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Copy_Paste_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledCopyPaste = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_SaveToExcel_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledSaveToExcel = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Elastic_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledElastic = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_NextID_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledNextID = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Search_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledSearch = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Remember_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledRemember = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Reset_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledPasswordReset = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Validate_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledValidate = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Map_Enabled", "", "System", "", False, False) = "True" Then
                    CO_EnabledAdmin = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_RemoteControl_Enabled", "", "System", "", False, False) = "True" Then
                    CO_EnabledRemoteControl = True
                End If

                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_Execute_Enabled", "System", "", "", False, False) = "True" Then
                    CO_EnabledExecute = True
                End If

                ' The slave disable setting is read again at this point, so it can mark the add-in
                ' disabled even though the result stays True.
                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Slave_TitaniumGP_Enabled", "System", "", "", False, False) = "True" Then
                    CO_DisabledTitaniumGP = True
                End If

                ' Copy follows CopyPaste when that feature is on. Otherwise it depends on the
                ' separate Copy_Paste_Enabled setting.
                If CO_EnabledCopyPaste = True Then
                    CO_EnabledCopy = True
                Else
                    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Copy_Paste_Enabled", "System", "", "", False, False) = "True" Then
                        CO_EnabledCopy = True
                    Else
                        CO_EnabledCopy = False
                    End If
                End If

                Dim CO_GPUser As String
                ' The per-user setting is keyed by the trimmed user ID and decoded with
                ' CO_DecData. After a fixed marker text is removed, the presence of both Enabled
                ' tags re-enables the add-in. For example, a decoded "<Enabled>x</Enabled>" clears
                ' a disable set just above.
                CO_GPUser = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("User", "System", Globals.UserId.Value.ToString.Trim, "", False, False)

                Dim CO_DecGPUser As String
                CO_DecGPUser = CO_advTitaniumGP_tgpFunctions.CO_DecData(CO_GPUser)
                CO_DecGPUser = CO_DecGPUser.Replace("Watch for another notification tonight!  ;->", "")
                If (CO_DecGPUser.Contains("<Enabled>") And CO_DecGPUser.Contains("</Enabled>")) Then
                    CO_DisabledTitaniumGP = False
                End If

                ' Power users reach the turn-on step even when the add-in is marked disabled. A
                ' good license or a demo install is still required.
                If CO_DisabledTitaniumGP = False Or Globals.PowerUser.Value Then
                    If CO_GoodLicense Or CO_DemoVersion Then
                        CO_TurnOnTitanium()
                    End If
                End If
            End If

            ' This check sits outside the installed-objects branch, so it runs even when the SQL
            ' objects are missing. A demo install opened by a power user or sysadmin gets a notice
            ' and the registration form.
            If (CO_GoodLicense = True Or CO_Result = True) And (Globals.PowerUser.Value Or CO_IsSysAdmin) And CO_DemoVersion = True Then
                Dim CO_IGNORE As Boolean = CO_DebugWindow(LCL(70678), LCL(70679), "")

                If CO_fRegistration Is Nothing Then
                    CO_fRegistration = New CO_advTitaniumGP_frmRegistration()
                ElseIf (CO_fRegistration.IsDisposed()) Then
                    CO_fRegistration = New CO_advTitaniumGP_frmRegistration()
                End If
                CO_fRegistration.Show()
            End If

            ' A second timing entry closes the successful pass. Comparing it with the first one
            ' shows how long the check took.
            CO_TGPLoadLogSpan = Now - CO_TGPLoadLogTime
            CO_TGPLoadLog = CO_TGPLoadLog & " | " & "CheckInstall: " & Now.ToLongTimeString & " | " & CO_TGPLoadLogSpan.TotalSeconds.ToString & " | "

        Catch ex
            ' The message is built from parts joined by String.Concat, including the site name,
            ' the user count (-1 if it was never read) and the exception text. CO_Result is left
            ' as it was when the exception occurred.
            Dim CO_sError() As String = New String() {"Could not check" & " ", CO_sSite, " " & "installation.  Please contact Subscription Services." & vbCrLf & vbCrLf & LCL(70682) & " " & LCL(70683) & " " & LCL(70684) & " ", CO_GPNumberOfUsers.ToString.Trim, " " & LCL(70685) & " ", ex.Message}
            Dim CO_IGNORE As Boolean = CO_advMessage(String.Concat(CO_sError), LCL(70686), 0, 0, "", CO_Color, LCL(70646))
        Finally
            ' The license object is released on every exit from the Try. The reader is closed only
            ' if it was ever assigned.
            CO_License.CO_DisposeLicenseObject()
            If CO_sSQLReader IsNot Nothing Then CO_sSQLReader.Close()
        End Try

Finished:
        Return CO_Result
    End Function

End Class

End Namespace
