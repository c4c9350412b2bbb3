' Runs the add-in's login-time checks and turns their outcome into feature switches, returning
' True only when every check passes. It first times the call, reads the user count and queries the
' server for an account number, a base date and an admin-bypass flag. When ExecuteDayClose
' succeeds, it may copy one server row into stored settings, then builds a report string that
' decides success. On success it copies the FlagBit values into the feature fields and lets stored
' settings switch features off. Finally it calls ApplyFeatureSettings when allowed. A failing
' check either returns False early or shows LicenseForm to debug or bypass users.
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class DictionaryAddIn
''' <summary>
''' Returns False on every early exit; the only assignment of True is the one reached after the
''' day-close branch has passed the report, debug and license-form checks.
''' </summary>
Public Shared Function RunLoginCheck() As Boolean

        Dim Comm As SqlClient.SqlCommand = New SqlClient.SqlCommand
        ' Elapsed time since StartTime is appended to TimingLog here and again at the end, so the
        ' two entries bracket the check; for example, StartTime 10:00:00 and Now 10:00:02.5 log a
        ' TotalSeconds of 2.5.
        ElapsedTime = Now - StartTime
        TimingLog = TimingLog + StringTable.ReadString(89430) + Now.ToLongTimeString + StringTable.ReadString(12134) + ElapsedTime.TotalSeconds.ToString() + StringTable.ReadString(89048)
        Dim myDataReader As SqlClient.SqlDataReader
        ' Released by the Finally block below, which runs for every exit taken inside the Try,
        ' including the early Exit Function returns.
        Dim myExtendedReader As AddInSettings = CreateDefaultSettings()
        RunLoginCheck = False
        ' While the add-in is stopping nothing is queried and the result stays False.
        If Not IsStopping Then
            EnsureConnected(True)
            ' If this stored setting equals the marker string, the check fails before any query.
            ' The same key is read again near the end with a different last argument, where it
            ' only sets HasErrors.
            If LookupHandlers.LookupValue2(StringTable.ReadString(89477), StringTable.ReadString(9819), "", "", False, True) = StringTable.ReadString(89498) Then
                RunLoginCheck = False
                Exit Function
            End If
            Try
                ' Reset first so that, if the conversion below throws, the error message shows 0
                ' rather than a value left from an earlier run.
                CurrentUser = 0
                CurrentUser = Convert.ToInt32(Dynamics.Globals.MaxNumberUserInSystem(0).Value)

                ' EnsureConnected does not guarantee an open connection, so a closed one ends the
                ' check with False.
                If Connection.State = ConnectionState.Closed Then
                    RunLoginCheck = False
                    Exit Function
                End If

                Comm.Connection = Connection
                ' The server name is spliced between two stored fragments to form the query text.
                Comm.CommandText = StringTable.ReadString(89509) + ServerName2 + StringTable.ReadString(89552)
                myDataReader = Comm.ExecuteReader
                ' Only the first row is read; with no row SelectedAccountNumber keeps its earlier
                ' value. The first named column is preferred when the reader has it, otherwise the
                ' second name is used.
                If myDataReader.Read Then
                    If HasColumn(myDataReader, StringTable.ReadString(89583)) Then
                        SelectedAccountNumber = myDataReader.Item(StringTable.ReadString(89583)).ToString
                    Else
                        SelectedAccountNumber = myDataReader.Item(StringTable.ReadString(89618)).ToString
                    End If
                End If
                myDataReader.Close()
                Comm.Dispose()

                ' Cleared on each run so bypass holds only when this run's query reports it.
                IsAdminBypass = False
                Comm.CommandType = CommandType.Text
                Dim sCommand As String
                ' The client name is concatenated into the query text between two stored
                ' fragments.
                sCommand = StringTable.ReadString(89635) & ClientName + StringTable.ReadString(89885)
                Comm.CommandText = sCommand
                Comm.CommandTimeout = 60
                Comm.Connection = Connection
                myDataReader = Comm.ExecuteReader
                ' One row gives BaseDate by column name and the bypass flag by position (column
                ' index 1 equal to 1). With no row BaseDate is unchanged and bypass stays False.
                If myDataReader.Read Then
                    BaseDate = CDate(myDataReader.Item(StringTable.ReadString(89974)))
                    If myDataReader.Item(1) = 1 Then
                        IsAdminBypass = True
                    End If
                    Dim myRecoverFromCrashAfterHours As Integer = CInt(myDataReader.Item(StringTable.ReadString(89995)))
                End If
                myDataReader.Close()
                Comm.Dispose()


                ' Power users run in debug mode, which later decides whether LicenseForm is shown
                ' and whether settings are applied despite errors.
                IsDebugMode = CBool(Dynamics.Globals.PowerUser)
                ' When LookupHandlers reports no value set, the check ends here with False.
                If Not LookupHandlers.IsValueSet() = True Then
                    Exit Function
                End If
                ' Everything that can make the result True lies inside this branch; when
                ' ExecuteDayClose returns False only the LicenseForm block after it runs, and the
                ' result stays False.
                If ExecuteDayClose(DatabaseName) = True Then
                    ' The fourth argument passed to the lookup is the same string it is compared
                    ' with, so the copy below runs when the lookup returns that string.
                    If LookupHandlers.LookupValue2(StringTable.ReadString(90020), StringTable.ReadString(90061), "", StringTable.ReadString(90086), False, True) = StringTable.ReadString(90086) Then
                        Comm = New SqlClient.SqlCommand
                        Comm.CommandType = CommandType.Text
                        Comm.Connection = Connection
                        Comm.CommandType = CommandType.Text

                        Comm.CommandText = StringTable.ReadString(90091) & ServerName2 + StringTable.ReadString(90419)
                        Comm.CommandTimeout = 60
                        myDataReader = Comm.ExecuteReader
                        If myDataReader.Read Then
                            ' The copy happens only when the first column is non-blank; then
                            ' twelve trimmed column values are written, each under its own key in
                            ' the same group.
                            If myDataReader.Item(StringTable.ReadString(90538)).ToString.Trim <> "" Then
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90020), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90538)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90561), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90606)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90627), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90670)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90689), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90732)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90749), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90792)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90809), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90844)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90853), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90890)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90901), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90940)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(90955), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(90996)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(91011), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(91048)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(91059), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(91096)).ToString.Trim, False)
                                LookupHandlers.ExecuteWrite(StringTable.ReadString(91109), StringTable.ReadString(90061), "", myDataReader.Item(StringTable.ReadString(91150)).ToString.Trim, False)
                            End If
                        End If
                        myDataReader.Close()
                        Comm.Dispose()
                    End If

                    ' The first row's region column sets CompanyRegion; with no row the previous
                    ' value stays.
                    Comm = New SqlClient.SqlCommand
                    Comm.Connection = Connection
                    Comm.CommandText = StringTable.ReadString(91169)
                    myDataReader = Comm.ExecuteReader
                    If myDataReader.Read Then
                        CompanyRegion = myDataReader.Item(StringTable.ReadString(91373)).ToString
                    End If
                    myDataReader.Close()

                    Dim sCompName As String
                    ' A non-blank report string means the license check failed; its text becomes
                    ' the message shown below.
                    sCompName = BuildReport()

                    ' An uninitialized add-in in debug mode, with the license form not suppressed,
                    ' logs a trace, shows a message and opens LicenseForm, then returns False.
                    If Not Initialized And IsDebugMode And Not SuppressLicenseForm Then

                        WriteTrace(StringTable.ReadString(91382), StringTable.ReadString(91419) + sCompName, StringTable.ReadString(91522))
                        ShowMessage(StringTable.ReadString(91382), StringTable.ReadString(91419) + sCompName, 0, 0, "", Color.Empty, StringTable.ReadString(12546))
                        myExtendedReader.StatusText = ""
                        ' When the form is already on screen nothing more is done.
                        If ViewerForm.Visible = True Then
                            RunLoginCheck = False
                            Exit Function
                        End If
                        ' A disposed form cannot be shown again, so a new LicenseForm replaces a
                        ' missing or disposed one.
                        If ViewerForm Is Nothing Then ViewerForm = New LicenseForm
                        If ViewerForm.IsDisposed Then ViewerForm = New LicenseForm
                        If IsDebugMode Or IsAdminBypass Then
                            ViewerForm.DatabaseName = StringTable.ReadString(91537)
                            ViewerForm.Show()
                        End If

                        RunLoginCheck = False
                        Exit Function
                    End If

                    ' Any non-blank report text, even just spaces around a word, fails the check:
                    ' the message is shown, HasErrors is set and False is returned.
                    If sCompName.Trim <> "" Then
                        Dim gz As Boolean = ShowMessage(sCompName, StringTable.ReadString(91548), 0, 0, "", Color.Empty, StringTable.ReadString(12546))

                        RunLoginCheck = False
                        HasErrors = True
                        If IsDebugMode Or IsAdminBypass Then
                            ViewerForm.DatabaseName = StringTable.ReadString(91597)
                            ViewerForm.Show()
                        End If

                        Exit Function
                    End If
                    ' ExpiryWarningShown stays True after the first display, so the expiry date
                    ' message appears once while the field keeps its value.
                    If ShowExpiryWarning Then
                        If ExpiryWarningShown = False Then
                            ExpiryWarningShown = True
                            Dim hl As Boolean = ShowMessage(StringTable.ReadString(91608) + myExtendedReader.ExpiryDate.ToShortDateString + StringTable.ReadString(91679), StringTable.ReadString(91548), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
                        End If
                    End If

                    ' Each feature field takes the bit of the same number, except that
                    ' Feature6Enabled, DynamicTabEnabled and IsEnabled take bits 6, 8 and 9.
                    ' Feature14Enabled is not cleared first but is still assigned from bit 14.
                    CanAddMenuHandlers = False
                    DeferredFlag = False
                    LookupMenuEnabled = False
                    Feature3Enabled = False
                    Feature4Enabled = False
                    Feature5Enabled = False
                    Feature7Enabled = False
                    Feature6Enabled = False
                    DynamicTabEnabled = False
                    IsEnabled = False
                    Feature10Enabled = False
                    FlagsRoleAllowed = False
                    Feature12Enabled = False
                    Feature13Enabled = False
                    CanAddMenuHandlers = FlagBit0
                    DeferredFlag = FlagBit1
                    LookupMenuEnabled = FlagBit2
                    Feature3Enabled = FlagBit3
                    Feature4Enabled = FlagBit4
                    Feature5Enabled = FlagBit5
                    Feature7Enabled = FlagBit7
                    IsEnabled = FlagBit9
                    Feature6Enabled = FlagBit6
                    DynamicTabEnabled = FlagBit8
                    Feature10Enabled = FlagBit10
                    FlagsRoleAllowed = FlagBit11
                    Feature12Enabled = FlagBit12
                    Feature13Enabled = FlagBit13
                    Feature14Enabled = FlagBit14
                    FeaturesLoaded = True

                    ' Without the extended license, features 6 and 10 stay off whatever their bits
                    ' say.
                    If Not ExtendedFeaturesLicensed Then
                        Feature6Enabled = False
                        Feature10Enabled = False
                    End If


                    ' IsCloseSucceeded reflects only whether this query returns a row, not what
                    ' the row holds.
                    EnsureConnected(False)
                    Comm.CommandType = CommandType.Text
                    Comm.CommandText = StringTable.ReadString(91809) & ServerName2 + StringTable.ReadString(91838)
                    Comm.Connection = Connection
                    myDataReader = Comm.ExecuteReader
                    If myDataReader.Read Then
                        IsCloseSucceeded = True
                    Else
                        IsCloseSucceeded = False
                    End If
                    myDataReader.Close()
                    Comm.Dispose()


                    ' From here the check counts as passed. The settings below can only switch
                    ' features off. The exceptions are Feature14Enabled, which one setting
                    ' switches on, FlagsMenuEnabled, which this user's remote-control setting
                    ' sets, and HasErrors, which is marked without changing the return value.
                    RunLoginCheck = True
                    HasErrors = False
                    ' Each setting below is read by key and group; a value equal to the marker
                    ' string switches the feature off, so a missing or different value leaves the
                    ' bit's choice in place.
                    If LookupHandlers.LookupValue2(StringTable.ReadString(12739), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        DeferredFlag = False
                    End If

                    If LookupHandlers.LookupValue2(StringTable.ReadString(38973), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        Feature3Enabled = False
                    End If
                    If LookupHandlers.LookupValue2(StringTable.ReadString(38996), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        CanAddMenuHandlers = False
                    End If
                    If LookupHandlers.LookupValue2(StringTable.ReadString(39011), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        Feature4Enabled = False
                    End If
                    If LookupHandlers.LookupValue2(StringTable.ReadString(91943), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        LookupMenuEnabled = False
                    End If
                    If LookupHandlers.LookupValue2(StringTable.ReadString(91956), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        Feature7Enabled = False
                    End If
                    If LookupHandlers.LookupValue2(StringTable.ReadString(9577), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        Feature10Enabled = False
                    End If
                    If LookupHandlers.LookupValue2(StringTable.ReadString(91979), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        IsEnabled = False
                    End If
                    ' These two lookups pass the group as the third argument instead of the
                    ' second.
                    If LookupHandlers.LookupValue2(StringTable.ReadString(92002), "", StringTable.ReadString(9819), "", False, False) = StringTable.ReadString(89498) Then
                        Feature6Enabled = False
                    End If
                    If LookupHandlers.LookupValue2(StringTable.ReadString(92019), "", StringTable.ReadString(9819), "", False, False) = StringTable.ReadString(89498) Then
                        FlagsRoleAllowed = False
                    End If
                    ' Read for this client under a fixed key and group; only the exact text "True"
                    ' enables the menu.
                    FlagsMenuEnabled = LookupHandlers.LookupValue2("TGPKey", "Settings", ClientName, "", False, False) = "True"
                    If LookupHandlers.LookupValue2(StringTable.ReadString(92052), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        DynamicTabEnabled = False
                    End If

                    ' Reaching here means the first lookup of this key did not end the check, yet
                    ' a marker value still sets HasErrors, which stops ApplyFeatureSettings for
                    ' users who are not in debug mode while the result stays True.
                    If LookupHandlers.LookupValue2(StringTable.ReadString(89477), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        HasErrors = True
                    End If

                    If LookupHandlers.LookupValue2(StringTable.ReadString(92073), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                        Feature14Enabled = True
                    End If


                    ' The deferred option needs the deferred flag to survive the override at the
                    ' top of this list and its own setting to differ from the marker. Example: bit
                    ' 1 set, the first setting unset, the second equal to the marker, gives False.
                    If DeferredFlag = False Then
                        DeferredOptionEnabled = False
                    Else
                        If LookupHandlers.LookupValue2(StringTable.ReadString(12713), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(89498) Then
                            DeferredOptionEnabled = False
                        Else
                            DeferredOptionEnabled = True
                        End If
                    End If

                    Dim sResult As String
                    ' The stored value for this client is decoded, one fragment is removed, and
                    ' HasErrors is set only when both other fragments remain; removal comes first,
                    ' so removed text cannot satisfy either test.
                    sResult = LookupHandlers.DecodeValue(LookupHandlers.LookupValue2(StringTable.ReadString(92096), StringTable.ReadString(9819), ClientName, "", False, False))
                    sResult = sResult.Replace(StringTable.ReadString(92127), "")
                    If sResult.Contains(StringTable.ReadString(92150)) And sResult.Contains(StringTable.ReadString(92183)) Then
                        HasErrors = True
                    End If

                    ' The module switches of the settings list (ConfigForm's lvConfig saves each under
                    ' its item key for this user); a module counts as installed only when stored on.
                    ManufacturingEnabled = LookupHandlers.LookupValue2(StringTable.ReadString(88143), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(39355)
                    ProjectAccountingInstalled = LookupHandlers.LookupValue2(StringTable.ReadString(87990), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(39355)
                    FieldServiceEnabled = LookupHandlers.LookupValue2(StringTable.ReadString(88118), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(39355)
                    PrePaymentEnabled = LookupHandlers.LookupValue2(StringTable.ReadString(88170), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(39355)
                    CustomerNotesEnabled = LookupHandlers.LookupValue2(StringTable.ReadString(3827542), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(39355)
                    FixedAssetsEnabled = LookupHandlers.LookupValue2(StringTable.ReadString(87967), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(39355)
                    AnalyticalAccountingEnabled = LookupHandlers.LookupValue2(StringTable.ReadString(88077), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(39355)

                    ' Settings are applied when there are no errors or the user is in debug mode,
                    ' and only once initialized or with the license form suppressed. Example:
                    ' HasErrors set above and IsDebugMode False skips this even though True is
                    ' returned.
                    If HasErrors = False Or IsDebugMode = True Then
                        If (Initialized = True Or SuppressLicenseForm = True) Then
                            ApplyFeatureSettings()
                        End If
                    End If
                End If
                ' Also reached when ExecuteDayClose failed: uninitialized or failing runs for
                ' debug or bypass users open LicenseForm unless suppressed. Early Exit Function
                ' returns do not reach this block.
                If ((Initialized = False Or RunLoginCheck = False) And (IsDebugMode = True Or IsAdminBypass = True)) And SuppressLicenseForm = False Then
                    WriteTrace(StringTable.ReadString(92196), StringTable.ReadString(92241), StringTable.ReadString(91522))
                    If ViewerForm Is Nothing Then ViewerForm = New LicenseForm
                    If ViewerForm.IsDisposed Then ViewerForm = New LicenseForm
                    ViewerForm.Show()
                End If

                ' Only paths that reach the end of the Try call FlushPending and write the closing
                ' timing entry.
                LookupHandlers.FlushPending()
                ElapsedTime = Now - StartTime
                TimingLog = TimingLog + StringTable.ReadString(92415) + Now.ToLongTimeString + StringTable.ReadString(12134) + ElapsedTime.TotalSeconds.ToString() + StringTable.ReadString(89048)

            Catch ex As Exception
                ' The message names the site, the user count and the exception text. The result
                ' keeps whatever value it had when the exception was thrown.
                Dim l11 As Boolean = ShowMessage(StringTable.ReadString(92462) + SiteName + StringTable.ReadString(92475) + CurrentUser.ToString.Trim + StringTable.ReadString(92492) + ex.Message, StringTable.ReadString(92501), 0, 0, "", Color.Empty, StringTable.ReadString(12546))

            Finally
                ' Runs on every exit from the Try, normal, early or by exception.
                myExtendedReader.Release()
            End Try
        End If

    End Function
End Class
End Namespace
