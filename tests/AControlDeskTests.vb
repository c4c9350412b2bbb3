Imports System.Data.SqlClient

''' <summary>
''' A's Control Desk and the windows it opens (registration, security, SQL objects, event log,
''' change history), run through their own buttons on the host's company database, and the vendor
''' services' stand-in on a free loopback port where a job reaches it.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class AControlDeskTests

    Public Sub New(ByVal db As AFormsDatabaseFixture)
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
    End Sub

    ''' <summary>Runs body with the setting VendorServicesUrl pointing at a services stand-in of its own.</summary>
    Private Shared Sub WithServices(ByVal body As Action(Of String))
        Dim mail As String = IO.Path.Combine(IO.Path.GetTempPath(), "deskmail-" & Guid.NewGuid().ToString("N"))
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim services As VendorServices = VendorServices.Start("http://localhost:" & port & "/", mail)
        Dim setting As Object = My.MySettings.Default("VendorServicesUrl")
        My.MySettings.Default("VendorServicesUrl") = services.Prefix
        Try
            body(mail)
        Finally
            My.MySettings.Default("VendorServicesUrl") = setting
            services.Stop()
            If IO.Directory.Exists(mail) Then IO.Directory.Delete(mail, True)
        End Try
    End Sub

    ''' <summary>The first column of the first row a query of the company database gives, on a connection of its own.</summary>
    Friend Shared Function Scalar(ByVal sql As String) As Object
        Using connection As New SqlConnection
            Call New GPConnNet.GPConnection().Connect(connection, "", "", "")
            Using cmd As New SqlCommand(sql, connection)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>The open window of a type, as a button of the desk opened it.</summary>
    Private Shared Function Opened(Of T As Windows.Forms.Form)() As T
        Return Windows.Forms.Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Answers each message box as it shows (Yes where it asks), by a timer on the window thread.</summary>
    Private Shared Function AnswerMessageBoxes() As Windows.Forms.Timer
        Dim answer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                        Dim yes = box.Controls.OfType(Of Windows.Forms.Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                        If yes IsNot Nothing Then yes.PerformClick() Else box.Close()
                                    Next
                                End Sub
        answer.Start()
        Return answer
    End Function

    <Fact>
    Public Sub PreferencesAndSwitchesChangedInTheDeskAreThereWhenItOpensAgain()
        Dim timeout As Integer = A.CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
        Try
            AFormsTests.OnWindowThread(Sub()
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               desk.CO_txtSQLTimeout.Text = "25"
                                               desk.CO_txtSQLPasteTimeout.Text = "six"
                                               desk.CO_chkDisableGreetings.Checked = True
                                               desk.CO_lvConfig.Items("TRACKING_NOTES_ON_ORDERS").Checked = True
                                               desk.CO_txtCopyRecipients.Text = "copies@example.test"
                                               desk.Close()
                                           End Using
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               Assert.Equal("25", desk.CO_txtSQLTimeout.Text)
                                               Assert.Equal("60", desk.CO_txtSQLPasteTimeout.Text)
                                               Assert.True(desk.CO_chkDisableGreetings.Checked)
                                               Assert.True(desk.CO_lvConfig.Items("TRACKING_NOTES_ON_ORDERS").Checked)
                                               Assert.Equal("copies@example.test", desk.CO_txtCopyRecipients.Text)
                                               desk.Hide()
                                           End Using
                                       End Sub)
        Finally
            A.CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout = timeout
        End Try
    End Sub

    <Fact>
    Public Sub EnableSearchAndTheSwitchListKeepTheirOwnValues()
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           desk.CO_lvConfig.Items("146313").Checked = True
                                           desk.CO_chkEnableSearch.Checked = False
                                           desk.Close()
                                       End Using
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           Assert.True(desk.CO_lvConfig.Items("146313").Checked)
                                           Assert.False(desk.CO_chkEnableSearch.Checked)
                                           desk.Hide()
                                       End Using
                                   End Sub)
    End Sub

    <Fact>
    Public Sub PreferencesAreReadAfterTheInstallationCheckOfEachCompanySwitch()
        Dim company = Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId
        Dim switchCompany = Microsoft.Dexterity.Applications.Dynamics.Forms.SwitchCompany
        Try
            AFormsTests.OnWindowThread(Sub()
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               desk.CO_txtCopyRecipients.Text = "switch@example.test"
                                               desk.Close()
                                           End Using
                                           For Each id In {"THREE", "TWO"}
                                               switchCompany.Open()
                                               company.Value = id
                                               switchCompany.Close()
                                           Next
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               Assert.Equal("switch@example.test", desk.CO_txtCopyRecipients.Text)
                                               desk.Hide()
                                           End Using
                                       End Sub)
        Finally
            company.Value = Microsoft.Dexterity.Bridge.HostSettings.Value("IntercompanyId")
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCheckAnswersAfterFeedbackSends()
        WithServices(Sub(mail)
                         AFormsTests.OnWindowThread(Sub()
                                                        Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                                            desk.Show()
                                                            desk.CO_btnContactUs.PerformClick()
                                                            desk.CO_txtFeedbackName.Text = "Pat"
                                                            desk.CO_txtFeedbackEmail.Text = "pat@example.test"
                                                            desk.CO_txtFeedbackComments.Text = "Works well"
                                                            Dim answer = AnswerMessageBoxes()
                                                            desk.CO_btnSendFeedback.PerformClick()
                                                            desk.CO_btnSendFeedback.PerformClick()
                                                            desk.CO_btnTGPUpdate.PerformClick()
                                                            ' A person reads the thanks first: the check comes back to the services after a while.
                                                            Dim untilRead As DateTime = DateTime.Now.AddSeconds(5)
                                                            While DateTime.Now < untilRead
                                                                Windows.Forms.Application.DoEvents()
                                                                Threading.Thread.Sleep(50)
                                                            End While
                                                            Dim started As DateTime = DateTime.Now
                                                            desk.CO_btn_Upd_AtTitaniumGP.PerformClick()
                                                            answer.Stop()
                                                            Assert.Equal("0.0.0.0", desk.CO_lbl_Upd_AtTitaniumGP.Text)
                                                            Assert.True(DateTime.Now - started < TimeSpan.FromSeconds(20))
                                                            desk.Hide()
                                                        End Using
                                                    End Sub)
                         Assert.Equal(2, IO.Directory.GetFiles(mail, "*SaveFeedback.txt").Length)
                     End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationDetailsSavedAreShownWhenTheWindowOpensAgain()
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           Dim registration As A.CO_advTitaniumGP_frmRegistration = Nothing
                                           ' a save on the registration tab of the window the desk opens, then that window opened again
                                           Dim save = Sub(fill As Action)
                                                          desk.CO_btnRegistration.PerformClick()
                                                          registration = Opened(Of A.CO_advTitaniumGP_frmRegistration)()
                                                          registration.CO_chkAgree.Checked = True
                                                          registration.CO_btn_t_Registration.PerformClick()
                                                          fill()
                                                          registration.CO_btn_p_SaveRegistration.PerformClick()
                                                          registration.Close()
                                                          desk.CO_btnRegistration.PerformClick()
                                                          registration = Opened(Of A.CO_advTitaniumGP_frmRegistration)()
                                                      End Sub
                                           save(Sub()
                                                    registration.CO_txtCompany.Text = "Contoso Ltd"
                                                    registration.CO_txtFirstName.Text = "Pat"
                                                    registration.CO_txtLastName.Text = "Lee"
                                                    registration.CO_txtCity.Text = "Springfield"
                                                    registration.CO_txtEmail.Text = "pat@example.test"
                                                    registration.CO_txtAddress2.Text = "Suite 400"
                                                    registration.CO_txtCountry.Text = "Canada"
                                                    registration.CO_txtGPPartner.Text = "Fabrikam Partners"
                                                End Sub)
                                           Assert.Equal("Contoso Ltd", registration.CO_txtCompany.Text)
                                           Assert.Equal("Pat", registration.CO_txtFirstName.Text)
                                           Assert.Equal("Lee", registration.CO_txtLastName.Text)
                                           Assert.Equal("Springfield", registration.CO_txtCity.Text)
                                           Assert.Equal("pat@example.test", registration.CO_txtEmail.Text)
                                           Assert.Equal("Suite 400", registration.CO_txtAddress2.Text)
                                           Assert.Equal("Canada", registration.CO_txtCountry.Text)
                                           Assert.Equal("Fabrikam Partners", registration.CO_txtGPPartner.Text)
                                           registration.Close()
                                           ' an emptied address 2 is saved empty
                                           save(Sub() registration.CO_txtAddress2.Text = "")
                                           Assert.Equal("", registration.CO_txtAddress2.Text)
                                           Assert.Equal("Canada", registration.CO_txtCountry.Text)
                                           registration.Close()
                                           desk.Hide()
                                       End Using
                                   End Sub)
    End Sub

    <Fact>
    Public Sub SecurityMarksAreShownWhenTheWindowOpensAgain()
        Dim db As String = A.CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase
        Scalar("DELETE FROM " & db & ".dbo.CO_advTGPUserSecurity")
        Scalar("DELETE FROM " & db & ".dbo.CO_advTGPRolesProcs")
        Scalar("INSERT INTO " & db & ".dbo.CO_advTGPRolesProcs (ROLEID, USERROLEDESC) VALUES (7, 'PAYROLL')")
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           desk.CO_btnDash.PerformClick()
                                           desk.CO_btnDisableUsers.PerformClick()
                                           Dim security = Opened(Of A.CO_advTitaniumGP_frmTGPSecurity)()
                                           security.CO_btnMark.PerformClick()
                                           security.Close()
                                           desk.CO_btnDisableUsers.PerformClick()
                                           security = Opened(Of A.CO_advTitaniumGP_frmTGPSecurity)()
                                           Dim row = security.CO_dgvExecSecurity.Rows.Cast(Of Windows.Forms.DataGridViewRow)().Single(Function(r) Not r.IsNewRow)
                                           Assert.Equal("PAYROLL", CStr(row.Cells("USERROLEDESC").Value))
                                           Assert.Equal("Y", CStr(row.Cells("CO_EXECUTE_AUTH").Value))
                                           security.Close()
                                           desk.Hide()
                                       End Using
                                   End Sub)
    End Sub

    <Fact>
    Public Sub SecurityUnmarkAfterMarkLeavesOneUnmarkedRow()
        Dim db As String = A.CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase
        Scalar("DELETE FROM " & db & ".dbo.CO_advTGPUserSecurity")
        Scalar("DELETE FROM " & db & ".dbo.CO_advTGPRolesProcs")
        Scalar("INSERT INTO " & db & ".dbo.CO_advTGPRolesProcs (ROLEID, USERROLEDESC) VALUES (7, 'PAYROLL')")
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           desk.CO_btnDash.PerformClick()
                                           desk.CO_btnDisableUsers.PerformClick()
                                           Dim security = Opened(Of A.CO_advTitaniumGP_frmTGPSecurity)()
                                           security.CO_btnMark.PerformClick()
                                           security.CO_btnUnmark.PerformClick()
                                           security.Close()
                                           desk.CO_btnDisableUsers.PerformClick()
                                           security = Opened(Of A.CO_advTitaniumGP_frmTGPSecurity)()
                                           Dim row = security.CO_dgvExecSecurity.Rows.Cast(Of Windows.Forms.DataGridViewRow)().Single(Function(r) Not r.IsNewRow)
                                           Assert.Equal("", CStr(row.Cells("CO_EXECUTE_AUTH").Value))
                                           security.Close()
                                           desk.Hide()
                                       End Using
                                   End Sub)
    End Sub

    <Fact>
    Public Sub LicenceDownloadIsRefusedByTheServices()
        Scalar("INSERT INTO TitaniumGPSecurity..CO00100 (CO_sLicName, CO_SN, CO_Expires, CO_nUsers) VALUES ('Site', 'KEY-ON-FILE', '', 1)")
        WithServices(Sub(mail)
                         AFormsTests.OnWindowThread(Sub()
                                                        Dim registration As New A.CO_advTitaniumGP_frmRegistration
                                                        registration.Show()
                                                        registration.CO_btn_t_License.PerformClick()
                                                        registration.CO_btn_p_DownloadLicenses.PerformClick()
                                                        Assert.False(A.CO_advTitaniumGP_TitaniumGP.CO_GoodLicense)
                                                        Assert.Equal("KEY-ON-FILE", CStr(registration.CO_dgvLicenses.Rows.Cast(Of Windows.Forms.DataGridViewRow)().Single().Cells("CO_sLicName").Value))
                                                        registration.Close()
                                                    End Sub)
                     End Sub)
    End Sub

    <Fact>
    Public Sub SqlObjectsWindowListsTheCompaniesAndCreatesTheObjectsInOne()
        Dim sysAdmin As Boolean = A.CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin
        A.CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin = True
        Try
            AFormsTests.OnWindowThread(Sub()
                                           Dim answer = AnswerMessageBoxes()
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               desk.CO_btnSystemConfig.PerformClick()
                                               desk.CO_btnReloadSQLObjects.PerformClick()
                                               Dim objects = Opened(Of A.CO_advTitaniumGP_frmSQLObjects)()
                                               Assert.Equal("TWO", CStr(objects.CO_dgvCompanies.Rows(0).Cells(1).Value).Trim)
                                               objects.CO_dgvCompanies.Rows(0).Cells(0).Value = True
                                               objects.CO_btnGenerate.PerformClick()
                                               desk.Hide()
                                           End Using
                                           answer.Stop()
                                       End Sub)
            Assert.Equal("TWO", CStr(Scalar("SELECT Config_CompanyID FROM TitaniumGPSecurity.dbo.tblConfigOption")).Trim)
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM sysobjects WHERE name = 'adv_Test Company_Cleanup_TWO' AND xtype = 'P'")))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TitaniumGPSecurity.dbo.sysobjects WHERE name = 'TRTest CompanyTest Company' AND xtype = 'TR'")))
        Finally
            A.CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin = sysAdmin
        End Try
    End Sub

    <Fact>
    Public Sub EventLogExportsItsRowsAndCreatesItsCleanJob()
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           desk.CO_btnTGPRemember.PerformClick()
                                           desk.CO_BtnEventLog.PerformClick()
                                           Dim log = Opened(Of A.CO_advTitaniumGP_frmLog)()
                                           log.CO_btnCleanSQLJob.PerformClick()
                                           Dim rows As New DataTable("advEventLog")
                                           rows.Columns.Add("Field")
                                           rows.Columns.Add("Value")
                                           rows.Columns.Add("Qty", GetType(Integer))
                                           For Each r In {"CUSTNMBR|AARONFIT0001|1", "CUSTNAME|Aaron Fitz|2", "CITY|Chicago|4"}
                                               rows.Rows.Add(r.Split("|"c))
                                           Next
                                           log.CO_dgvInputLog.DataSource = rows
                                           log.CO_btnExcel_I.PerformClick()
                                           ' the Undo log's export button is usable again once the export is done
                                           Assert.True(log.CO_btnExcel_U.Enabled)
                                           log.Close()
                                           desk.Hide()
                                       End Using
                                   End Sub)
        Assert.Equal(24L, CLng(Scalar("SELECT JobCode FROM CO00302 WHERE JobType = 'CS'")))
        Dim text As String = IO.Directory.GetFiles(IO.Path.Combine(IO.Path.GetTempPath(), "Excel"), "*.csv").OrderBy(Function(f) IO.File.GetLastWriteTimeUtc(f)).Select(Function(f) IO.File.ReadAllText(f)).Last(Function(t) t.Contains("Log: CO_Input Log"))
        Assert.Contains("AARONFIT0001", text)
        Assert.Contains("Chicago", text)
        ' the log's details stand above the row of the grid's column names, not over it
        Assert.InRange(text.IndexOf(",Field,Value"), text.IndexOf("Log: CO_Input Log"), Integer.MaxValue)
        ' the Integer column's total, below the three pasted rows (3 to 5), sums all three
        Assert.Contains("=SUM($D$3:$D$5)", text)
    End Sub

    <Fact>
    Public Sub ChangeHistoryShowsTheHistoryOfTheChosenTable()
        Scalar("INSERT INTO SY90000 (ObjectType, ObjectId, PropertyName, PropertyValue, DEX_ROW_TS) VALUES ('RM00101', 'AARONFIT0001', 'CUSTNAME', 'Aaron Fitz Electric', '2024-05-01')")
        AFormsTests.OnWindowThread(Sub()
                                       Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                           desk.Show()
                                           desk.CO_btnTGPRemember.PerformClick()
                                           desk.CO_btn_Remember_Query.PerformClick()
                                           Dim history = Opened(Of A.CO_advTitaniumGP_frmTGPRemember)()
                                           history.CO_cmbTables.Text = "RM00101"
                                           history.CO_btnExecute.PerformClick()
                                           Assert.Equal("Aaron Fitz Electric", CStr(history.CO_dgvRemember.Rows(0).Cells("Previous Value").Value))
                                           history.Close()
                                           desk.Hide()
                                       End Using
                                   End Sub)
    End Sub

    <Fact>
    Public Sub TestEmailReachesTheServicesMailFolder()
        WithServices(Sub(mail)
                         AFormsTests.OnWindowThread(Sub()
                                                        Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                                            desk.Show()
                                                            desk.CO_btnPasswordReset.PerformClick()
                                                            desk.CO_txtTGPPwdResetEmailTest.Text = "reset@example.test"
                                                            Dim answer = AnswerMessageBoxes()
                                                            desk.CO_btnTestEmail1.PerformClick()
                                                            answer.Stop()
                                                            desk.Hide()
                                                        End Using
                                                    End Sub)
                         Assert.Single(IO.Directory.GetFiles(mail, "*TestEmail.txt"))
                     End Sub)
    End Sub

    <Fact>
    Public Sub RemoteControlStaysOnAfterItIsEnabled()
        Dim powerUser = Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser
        Dim power As Boolean = powerUser.Value
        Dim feature As Boolean = A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl
        Dim enabled As Boolean = A.CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl
        Try
            AFormsTests.OnWindowThread(Sub()
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               powerUser.Value = True
                                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl = True
                                               Dim answer = AnswerMessageBoxes()
                                               desk.CO_chkEnableRemoteControl.Checked = True
                                               Dim shownOn As Boolean = desk.CO_chkEnableRemoteControl.Checked
                                               desk.CO_chkEnableRemoteControl.Checked = False
                                               answer.Stop()
                                               Assert.True(shownOn)
                                               desk.Hide()
                                           End Using
                                       End Sub)
        Finally
            powerUser.Value = power
            A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl = feature
            A.CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl = enabled
        End Try
    End Sub

    <Fact>
    Public Sub ValidateSaveGoesPastTheGridsNewRow()
        Dim enabled As Boolean = A.CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate
        A.CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate = True
        Try
            AFormsTests.OnWindowThread(Sub()
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               desk.CO_btnTGPValidate.PerformClick()
                                               ' Only the grid's new row: nothing to save.
                                               desk.CO_btn_Val_Save.PerformClick()
                                               desk.Hide()
                                           End Using
                                       End Sub)
        Finally
            A.CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate = enabled
        End Try
    End Sub

End Class
