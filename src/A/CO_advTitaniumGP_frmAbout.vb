' Shows a read-only About window whose text is an RTF report built once when the form loads. The
' load handler sends one batch of SQL statements over the shared connection, turns the rows of its
' first result set into lines, and then adds lines for settings read from the
' CO_advTitaniumGP_TitaniumGP module, the Dynamics globals, the timers and the screen DPI. The
' finished string is put into the rich text box in a single assignment. Any exception along the
' way is passed to CO_advLogging instead of being shown. Two buttons close the form or show the
' extended log through CO_advMessage.
Namespace A
Public Class CO_advTitaniumGP_frmAbout

    ''' <summary>
    ''' These three fields are set up in the order they are declared, and each one uses the field
    ''' before it. The module name comes from the current process, and CO_launchedFromStudio is True
    ''' when that name contains "Dynamics.exe".
    ''' </summary>
    Private CO_currentProcess As Diagnostics.Process = Diagnostics.Process.GetCurrentProcess()
    Private CO_moduleName As String = CO_currentProcess.MainModule.ModuleName
    Private CO_launchedFromStudio As Boolean = CO_moduleName.Contains("Dynamics.exe")

    Public Sub New()
        ' Runs before Load fires, so CO_rtAboutMsg already exists by the time the load handler
        ' writes to it.
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim SQLcommand As SqlClient.SqlCommand
            Dim Sqlreader As SqlClient.SqlDataReader
            Dim info As String
            Dim dpi As Integer
            ' The batch holds several statements separated by semicolons. The trimmed
            ' CO_TGPSystemDatabase value is used as the schema name under GPSecurity.dbo, inside
            ' DB_ID(), and as the "SQLUSER: " host value. The first SELECT joins the cache
            ' objects, ADV00100 and sysprocesses on the user login.
            Dim SQLcmd As String = "SELECT SQLcmd.ENAME, COUNT(*) AS ADCOUNT, LOGICALREADS, SQLcmd.LASTWAIT " &
                                    "FROM sys.syscacheobjects t, GPSecurity.dbo." & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & ".ADV00100 SQLcmd, sys.sysprocesses " &
                                    "WHERE t.dbid = DB_ID('" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & "') " &
                                    "AND SQLcmd.UserID = sys.sysprocesses.loginame "

            ' Keeps only process rows whose HOSTNAME is the "SQLUSER: " prefix followed by the
            ' trimmed database value.
            SQLcmd = SQLcmd & "AND HOSTNAME='SQLUSER: " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & "' "

            ' Only running processes are counted, grouped per ENAME and wait, and the largest
            ' LASTWAIT comes first. The later SELECTs use the current company id and functional
            ' currency from the Dynamics globals in their filters.
            SQLcmd = SQLcmd & "AND STATUS='running' " &
                     "GROUP BY SQLcmd.ENAME, LOGICALREADS, SQLcmd.LASTWAIT " &
                     "ORDER BY LASTWAIT DESC;" &
                     "SELECT ID_TGP FROM GPSecurity.dbo." & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & ".ADV20015 WHERE ID_TG_USER='" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase &
                     "' AND ID_TG_DATABASE='" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim &
                     "' AND ID_TG_HOST='SQLUSER: " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim &
                     "' AND ID_TG_COMPANY=" & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString() &
                     " AND ID_TG_APS= '" & Microsoft.Dexterity.Applications.Dynamics.Globals.FunctionalCurrency.Value.Trim() & "';" &
                     "SELECT * FROM GPSecurity.dbo." & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & ".iADV10000 WHERE HOSTNAME='SQLUSER: " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & "' ORDER BY REGISTER;" &
                     "SELECT COUNT(*) AS ALIVE FROM GPSecurity.dbo." & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & "." &
                     If(Not CO_advTitaniumGP_tgpInitialize.CO_HasInterCompany(), "mVADV00100", "ADV00100") &
                     " WHERE UserID='" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim &
                     "';SELECT MIN(REGISTER) AS SESSIONSTART FROM GPSecurity.dbo." & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim &
                     ".iADV10000 WHERE HOSTNAME='SQLUSER: " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim &
                     "';SELECT MIN(REGISTER) AS SESSIONSTART FROM GPSecurity.dbo." & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim &
                     ".iADV10000 WHERE [GROUP]='D';"

            Me.BackColor = System.Drawing.Color.White
            ' The Using block releases the Graphics object as soon as DpiX has been read. A
            ' display at 100% scaling gives 96, and one at 125% gives 120.
            Using graphics As System.Drawing.Graphics = Me.CreateGraphics()
                dpi = CInt(graphics.DpiX)
            End Using

            SQLcommand = New SqlClient.SqlCommand
            info = ""
            ' The shared connection is opened before the command is attached to CO_sConn and run.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            SQLcommand.CommandType = CommandType.Text
            SQLcommand.CommandText = SQLcmd
            ' Lets the whole batch run for up to 60 seconds before ExecuteReader raises a timeout.
            SQLcommand.CommandTimeout = 60
            SQLcommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            Sqlreader = SQLcommand.ExecuteReader()

            ' The string is raw RTF. It must start with the {\rtf1 header and end with the closing
            ' brace added further down, or the Rtf assignment will not render it. Each \par ends
            ' one line.
            info = "{\rtf1\ansi\deff0 Northwind Systems by Titanium GP\par\par "
            info = info & "     Version:: " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & "\par "
            info = info & "     Titanium GP for GP:: " & My.Resources.TGPforGP.ToString() & "\par\par "
            Try
                ' Only the rows of the first result set are read here, because the reader is never
                ' moved to the following results. If ENAME or LASTWAIT is null, CStr throws, the
                ' Finally block still closes the reader, and control passes to the outer Catch.
                While Sqlreader.Read()
                    info = info & "     Security data from SQL :: " & RTrim(CStr(Sqlreader("ENAME"))) & " : " & RTrim(CStr(Sqlreader("LASTWAIT"))) & "\par "
                End While
            Finally
                ' Closing the reader here releases the shared connection for other commands,
                ' whether or not the loop finished.
                Sqlreader.Close()
            End Try

            info = info & "     Culture:: " & Globalization.CultureInfo.CurrentCulture.ToString() & "\par "
            info = info & "     Number of user(s):: " & Microsoft.Dexterity.Applications.Dynamics.Globals.MaxNumberUserInSystem.Value.ToString().Trim() & "\par "
            info = info & "     User Preferred Language :: " & Microsoft.Dexterity.Applications.Dynamics.Globals.LanguageId.Value.ToString().Trim() & "\par "
            ' Each module flag is written as the text TRUE or FALSE.
            info = info & "     User is authorized to run Fixed Assets ? :: " & If(CO_advTitaniumGP_TitaniumGP.CO_tgpFixedAssets, "TRUE", "FALSE") & "\par "
            info = info & "     User is authorized to Analytics Accounting ? :: " & If(CO_advTitaniumGP_TitaniumGP.CO_tgpAnalyticalAccounting, "TRUE", "FALSE") & "\par "
            info = info & "     User is authorized to run Project Accounting ? :: " & If(CO_advTitaniumGP_TitaniumGP.CO_tgpProjectAccounting, "TRUE", "FALSE") & "\par "
            info = info & "     User is authorized to run Field Service ? :: " & If(CO_advTitaniumGP_TitaniumGP.CO_tgpFieldService, "TRUE", "FALSE") & "\par "
            info = info & "     User is authorized to run Advanced Accounts Receivable ? :: " & If(CO_advTitaniumGP_TitaniumGP.CO_tgpCollections, "TRUE", "FALSE") & "\par "
            info = info & "     User is authorized to run Human Resources ? :: " & If(CO_advTitaniumGP_TitaniumGP.CO_tgpHumanResources, "TRUE", "FALSE") & "\par "
            ' This line prints VALID instead of TRUE when the licence flag is set.
            info = info & "     TGP License by Passeport ? " & If(CO_advTitaniumGP_TitaniumGP.CO_GoodLicense, "VALID", "FALSE") & "\par "

            ' Each feature line shows two separate flags. The CO_rFeature flag decides whether
            ' "Authorization." or "'*NO*' Authorization." is printed, and the CO_Enabled flag
            ' decides the TRUE or FALSE after the slash.
            info = info & "     User has Elastic " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic, "TRUE", "FALSE") & "\par "
            info = info & "     User has CopyPaste " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste, "TRUE", "FALSE") & "\par "
            info = info & "     User has Search " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureSearch, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledSearch, "TRUE", "FALSE") & "\par "
            info = info & "     User has SaveToExcel " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureSaveToExcel, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledSaveToExcel, "TRUE", "FALSE") & "\par "
            info = info & "     User has NextID " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureNextID, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledNextID, "TRUE", "FALSE") & "\par "
            info = info & "     User has TGP_Admin " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureAdmin, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledAdmin, "TRUE", "FALSE") & "\par "
            info = info & "     User has 'TGPRemember Window' " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemember, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledRemember, "TRUE", "FALSE") & "\par "
            info = info & "     User has 'remote control' " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl, "TRUE", "FALSE") & "\par "
            info = info & "     User has 'password reset' " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset, "TRUE", "FALSE") & "\par "
            info = info & "     User has 'Execute SQL' " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPExecute, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledExecute, "TRUE", "FALSE") & "\par "
            info = info & "     User has 'validate' " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPValidate, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate, "TRUE", "FALSE") & "\par "
            info = info & "     User has 'FREE Version' " & If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureFreeVersion, "Authorization.", "'*NO*' Authorization.") & "     / is " & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledFreeVersion, "TRUE", "FALSE") & "\par "

            ' Interval is in milliseconds and is divided by 1000 and then by 60. For example,
            ' 60000 gives 1 and 30000 gives 0.5, shown in general number format.
            info = info & "     Command Keep_Alive Timer Ticking as Running ?::" & If(CO_advTitaniumGP_TitaniumGP.CO_tmrTGPCommand.Enabled, "TRUE", "NOT RUNNING") & " / Interval = " & (CO_advTitaniumGP_TitaniumGP.CO_tmrTGPCommand.Interval / 1000 / 60).ToString("") & " min\par "
            ' Uses the same millisecond-to-minute conversion as the line above. A timer that is
            ' not enabled shows NOT RUNNING but its interval is still printed.
            info = info & "     CloseDay Notification Timer Ticking as Running ?::" & If(CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Enabled, "TRUE", "NOT RUNNING") & " / Interval = " & (CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Interval / 1000 / 60).ToString("") & " min\par "
            info = info & "     Automatic UpdateDay Timer Ticking as Running ?::" & If(CO_advTitaniumGP_TitaniumGP.CO_tmrDayChange.Enabled, "TRUE", "NOT RUNNING") & " / Interval = " & (CO_advTitaniumGP_TitaniumGP.CO_tmrDayChange.Interval / 1000 / 60).ToString("") & " min\par "
            info = info & "     Command Keep_Alive Timer Ticking as Running ?::" & If(CO_advTitaniumGP_TitaniumGP.CO_tmrTGPCommand.Enabled, "TRUE", "NOT RUNNING") & " / Interval = " & (CO_advTitaniumGP_TitaniumGP.CO_tmrTGPCommand.Interval / 1000 / 60).ToString("") & " min\par "

            ' Shows the trimmed Dynamics user id and user name, separated by commas.
            info = info & "     Specific SQL Connection object for Titanium GP security:: " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim() & "," & Microsoft.Dexterity.Applications.Dynamics.Globals.UserName.Value.Trim() & ",\par "
            info = info & "     User_is_authorized::" & If(CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin, "TRUE (sysadmin)", "FALSE (no sysadmin)") & "\par "
            info = info & "     User_has_admin_role::" & If(Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value, "POWER USER", "STANDARD USER") & "\par "
            ' Shows the reboot prompt when CO_IsRebootRequired returns True, and the
            ' coherent-rights text when it returns False.
            info = info & "     Access rights:: " & If(CO_advTitaniumGP_tgpFunctions.CO_IsRebootRequired(), "(Extract Admin Acces_Table): Please reboot TGP!", "User_has_a_coherent_Read/Write_Rights") & "\par "
            info = info & "     Screen DPI:: " & dpi.ToString() & "\par "
            info = info & "     Titanium GP On:: " & CO_advTitaniumGP_TitaniumGP.CO_TGPOn.ToString() & "\par "
            ' This closing brace matches the { opened at the start of the RTF header.
            info = info & "}"
            ' Assigning Rtf parses the markup and replaces everything in the box, so the report is
            ' built in full before this point.
            CO_rtAboutMsg.Rtf = info
        Catch ex As Exception
            ' Only the exception message is logged. The box keeps whatever it held before the
            ' failure.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("advTitaniumGP", "frmAbout", "", ex.Message)
        End Try
        ' Resets the Visual Basic Err object after the handler runs.
        Err.Clear()
    End Sub

    Private Sub CO_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_Button1.Click
        Me.Close()
    End Sub

    Private Sub CO_rtAboutMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_rtAboutMsg.TextChanged
    End Sub

    Private Sub CO_btnLoadLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnLoadLog.Click
        Dim messageColor As System.Drawing.Color
        ' messageColor is never assigned, so it is passed with its default Color value. The text
        ' sent is the label followed by the current value of CO_TGPLoadLog, together with the file
        ' name TGPaboutExtLog.txt.
        CO_advTitaniumGP_TitaniumGP.CO_advMessage(" load TGP extensive LOG :: " + CO_advTitaniumGP_TitaniumGP.CO_TGPLoadLog, "TGPaboutExtLog.txt", 0, 0, "", messageColor, "OK")
    End Sub


End Class
End Namespace
