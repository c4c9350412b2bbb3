Imports GPConnNet
Imports System.Data.SqlClient
Imports Microsoft.Dexterity
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace App

    Partial Friend Class DictionaryAddIn
        Implements IDexterityAddIn

        Public Shared Sub ShowOptionsForm(sender As Object, e As EventArgs)

            Dim form As New AboutForm()
            form.Show()

        End Sub

        Public Shared Sub OpenHelpLink(sender As Object, e As EventArgs)

            System.Diagnostics.Process.Start(StringTable.ReadString(109914))

        End Sub

        ''' <summary>
        ''' An existing window is reused unless it has been disposed. It is restored from minimized
        ''' so that BringToFront and Focus reach it.
        ''' </summary>
        Public Shared Sub ShowMainForm(sender As Object, e As EventArgs)

            Try

                If MainWindow Is Nothing Then
                    MainWindow = New ConfigForm()
                ElseIf MainWindow.IsDisposed Then
                    MainWindow = New ConfigForm()
                End If
                MainWindow.Show()
                MainWindow.BringToFront()
                If (MainWindow.WindowState = FormWindowState.Minimized) Then
                    MainWindow.WindowState = FormWindowState.Normal
                End If
                MainWindow.Focus()

            Catch ex As Exception

                ShowMessage(StringTable.ReadString(110102) & ex.Message, StringTable.ReadString(107672), 0, 0, "", Nothing, StringTable.ReadString(12546))

            End Try

        End Sub

        ''' <summary>
        ''' Same steps as ShowMainForm, then the contact panel is shown. Any error here is silently
        ''' ignored.
        ''' </summary>
        Public Shared Sub ShowMainFormAndRefresh(sender As Object, e As EventArgs)

            Try

                If MainWindow Is Nothing Then
                    MainWindow = New ConfigForm()
                ElseIf MainWindow.IsDisposed Then
                    MainWindow = New ConfigForm()
                End If
                MainWindow.Show()
                MainWindow.BringToFront()
                If (MainWindow.WindowState = FormWindowState.Minimized) Then
                    MainWindow.WindowState = FormWindowState.Normal
                End If
                MainWindow.Focus()
                MainWindow.ShowContactPanel()

            Catch ex As Exception

            End Try

        End Sub

        Public Shared Sub ShowMessage(sender As Object, e As EventArgs)

            LookupHandlers.StartProcess(StringTable.ReadString(110161), "")

        End Sub

        Public Shared Sub ReadSetting(sender As Object, e As EventArgs)

            Try

                Dim value As String = CStr(A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(StringTable.ReadString(110170), "", ""))

            Catch ex As Exception

            End Try

        End Sub

        Public Shared Sub ShowAboutForm(sender As Object, e As EventArgs)

            Dim form As New DetailsForm()
            form.Show()

        End Sub

        Public Shared Sub ShowHelpForm(sender As Object, e As EventArgs)

            Dim form As New DbSearchForm()
            form.Show()

        End Sub

        Public Shared Sub ReleaseResources()

            Try

                ' IsStopping is raised first so anything that checks it during shutdown sees the
                ' stop in progress.
                IsStopping = True
                tmrDelayExtend.Enabled = False
                tmrDelayDisplayRecord.Enabled = False
                tmrTGPCommand.Enabled = False
                tmrDayClose.Enabled = False
                tmrDayChange.Enabled = False
                tmrPasteProgress.Enabled = False
                tmrTGPCheckUpdates.Enabled = False

                If LookupMenuEnabled Then
                    If Notifier IsNot Nothing Then
                        Notifier = Nothing
                    End If
                End If

                ' Each cleanup step has its own Try, so a failure while disposing the tray icon
                ' does not skip stopping the update thread.
                Try

                    If TrayIcon IsNot Nothing Then
                        TrayIcon.Visible = False
                        TrayIcon.ContextMenuStrip = Nothing
                        TrayIcon.Dispose()
                    End If

                Catch ex As Exception

                End Try

                Try

                    If UpdateThread IsNot Nothing Then
                        If UpdateThread.IsAlive Then UpdateThread.Abort()
                    End If

                Catch ex As Exception

                End Try

            Catch ex As Exception

            Finally

                ' This clears the VB Err object so no error state is left over for the caller.
                Err.Clear()

            End Try

        End Sub

        Public Shared Sub RestoreTrayIcon()

            Try

                If TrayIcon IsNot Nothing Then
                    TrayIcon.Visible = True
                    TrayIcon.ContextMenuStrip = Nothing
                    TrayIcon.Dispose()
                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Each flag takes one bit of the mask, from bit 0 (value 1) to bit 15 (value 32768). Bits
        ''' above 15 are ignored. CBool turns any nonzero result into True, so dividing by the bit
        ''' value only scales it to 1. For example, flags = 6 gives FlagBit1 and FlagBit2 True and
        ''' FlagBit0 False.
        ''' </summary>
        Public Shared Sub SetFlags(flags As Long)

            FlagBit0 = CBool(flags And 1)
            FlagBit1 = CBool((flags And 2) / 2)
            FlagBit2 = CBool((flags And 4) / 4)
            FlagBit3 = CBool((flags And 8) / 8)
            FlagBit4 = CBool((flags And 16) / 16)
            FlagBit5 = CBool((flags And 32) / 32)
            FlagBit6 = CBool((flags And 64) / 64)
            FlagBit7 = CBool((flags And 128) / 128)
            FlagBit8 = CBool((flags And 256) / 256)
            FlagBit9 = CBool((flags And 512) / 512)
            FlagBit10 = CBool((flags And 1024) / 1024)
            FlagBit11 = CBool((flags And 2048) / 2048)
            FlagBit12 = CBool((flags And 4096) / 4096)
            FlagBit13 = CBool((flags And 8192) / 8192)
            FlagBit14 = CBool((flags And 16384) / 16384)
            FlagBit15 = CBool((flags And 32768) / 32768)

        End Sub

        Public Sub OnResetRequested(sender As Object, e As EventArgs)

            ResetConnections()

        End Sub

        ''' <summary>
        ''' The order matters here. Windows and SQL connections are released first, then the
        ''' Dexterity connection is restarted, and only after that are the session globals read
        ''' again for the new login.
        ''' </summary>
        Public Sub ResetConnections()

            If _pendingWindow IsNot Nothing Then _pendingWindow = Nothing
            Dim forms As New FormCollection()
            forms = Application.OpenForms
            ' The open window is looked up by its form name, and it is closed before the shared
            ' reference is cleared.
            If forms(StringTable.ReadString(110199)) IsNot Nothing Then MainWindow.Close()
            If MainWindow IsNot Nothing Then MainWindow = Nothing
            Connection.Close()
            If Not ReportConnection.State = ConnectionState.Closed Then ReportConnection.Close()
            If Not AuxConnection.State = ConnectionState.Closed Then AuxConnection.Close()
            ' Shutdown followed by Startup rebuilds the GPConnection session so later queries use
            ' the current login.
            GPConnection.Shutdown()
            GPConnection.Startup()
            ' From here on, runtime errors are raised to the caller instead of being skipped.
            On Error GoTo 0
            ' ReleaseResources sets IsStopping to True, so IsStopping is set back to False a few
            ' lines below, once the state is reset.
            Call ReleaseResources()
            Initialized = False
            IsProcessing = True
            ReloadPending = False
            Connected = False
            IsStopping = False
            ' The values are trimmed of surrounding spaces before they are stored.
            ClientName = Dynamics.Globals.UserId.Value.ToString().Trim()
            UserName = Dynamics.Globals.UserName.Value.ToString().Trim()
            CompanyId = Dynamics.Globals.CompanyId.Value
            DatabaseName = Dynamics.Globals.IntercompanyId.Value.ToString().Trim()
            ServerName = Dynamics.Globals.SqlDataSourceName.Value.ToString().Trim()
            Password = Dynamics.Globals.SqlPassword.Value.ToString().Trim()
            SqlServer = Dynamics.Globals.SqlServer.Value.ToString().Trim()
            SiteName = Dynamics.Globals.SiteName.Value.ToString().Trim()
            CompanyName = Dynamics.Globals.CompanyName.Value.ToString().Trim()
            UserDate = Dynamics.Globals.UserDate.Value
            IsDebugMode = Dynamics.Globals.PowerUser.Value
            RunLoginCheck()
            If Not LookupMenuEnabled Then
                ' Errors while hiding the notifier are skipped so the reset can carry on.
                On Error Resume Next
                If Notifier IsNot Nothing Then Notifier.Visible = False
                On Error GoTo 0
            End If
            Dim settingKey As String = StringTable.ReadString(110228)
            ' SiteMatches is True only when the stored setting equals the expected string-table
            ' value.
            If LookupHandlers.LookupValue2(settingKey, StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(39355) Then
                SiteMatches = True
            Else
                SiteMatches = False
            End If
            DisplayController.ResetState()
            ' This is a one-shot delay. After 10000 ms (10 seconds), OnTurnOnTick shows the tray
            ' icon and disables the timer again.
            tmrTurnOn.Enabled = True
            tmrTurnOn.Interval = 10000
            On Error Resume Next

        End Sub

        Public Shared Sub OnTurnOnTick(sender As Object, e As EventArgs)

            ShowTrayIcon(True)
            tmrTurnOn.Enabled = False

        End Sub

        ''' <summary>
        ''' An error entry is logged first. Then the notifier is shown, owned by OwnerWindow, and
        ''' recreated if it was disposed. Display failures are skipped.
        ''' </summary>
        Public Sub ReportStartupError(sender As Object, e As EventArgs)

            LookupHandlers.WriteLogEntry(StringTable.ReadString(110257), StringTable.ReadString(9819), EventLogEntryType.Error, StringTable.ReadString(109851))
            On Error Resume Next
            If Notifier Is Nothing Then Notifier = New SearchForm
            If Notifier.IsDisposed Then Notifier = New SearchForm
            Notifier.Show(OwnerWindow)
            Notifier.WindowState = FormWindowState.Normal
            On Error GoTo 0

        End Sub

    End Class

End Namespace
