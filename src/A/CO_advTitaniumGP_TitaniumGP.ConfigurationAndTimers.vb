Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.Dexterity.Applications
Imports System

Namespace A
    Partial Public Class CO_advTitaniumGP_TitaniumGP
        Implements Microsoft.Dexterity.Bridge.IDexterityAddIn


        ''' <summary>
        ''' Set elsewhere and read here: when False, the configuration entry point shows the
        ''' registration form instead of the control desk for power users and system administrators.
        ''' </summary>
        Public Shared CO_GoodLicense As Boolean
        ''' <summary>
        ''' When True on a day-close tick, GP is closed, provided the CO_TGPRemote_Active setting
        ''' comes back as an empty string.
        ''' </summary>
        Public Shared CO_AmIDisconnected As Boolean
        Public Shared CO_IsSysAdmin As Boolean

        ''' <summary>
        ''' Idle limit in seconds, cached after the first nonzero result; while it stays 0 it is
        ''' recalculated on every day-close tick.
        ''' </summary>
        Public Shared CO_TGPRemoteControlIDLETimeMax As Integer

        ' Notification Icon

        Public Shared CO_fTitaniumGPConfig As CO_advTitaniumGP_frmControlDesk


        ''' <summary>
        ''' Chooses one of two forms: registration when SQL objects are missing or the license is
        ''' bad, otherwise the control desk. Both gates apply only to power users or system
        ''' administrators, so other users always fall through to the control desk.
        ''' </summary>
        Public Shared Sub CO_TitaniumGPConfiguration(ByVal e As Object, ByVal g As System.EventArgs)
            Dim ErrorText As String
            Dim color As System.Drawing.Color
            Dim result As Boolean
            Dim ExceptionMessage As Exception


            Try
                If Not CO_SQLObjectsExist("") = True And _
                    (Dynamics.Globals.PowerUser.Value Or CO_IsSysAdmin) Then
                    ' A single shared form instance is reused, and it is rebuilt when it is
                    ' Nothing or has been closed and disposed, because calling Show on a disposed
                    ' form throws.
                    If CO_fRegistration Is Nothing Then
                        CO_fRegistration = New CO_advTitaniumGP_frmRegistration
                    End If
                    If (CO_fRegistration.IsDisposed) Then
                        CO_fRegistration = New CO_advTitaniumGP_frmRegistration
                    End If
                    ' Records which entry point opened the registration form.
                    CO_fRegistration.CO_Source = "CO_A_TitaniumGP_TitaniumGP.dex.CO_TitaniumGPConfiguration"
                    CO_fRegistration.Show()
                    CO_fRegistration.BringToFront()
                    CO_fRegistration.Focus()


                    ' Leaving here keeps the license check and the control desk from running in
                    ' the same call.
                    Exit Sub
                End If
                If Not CO_GoodLicense = True And _
                    (Dynamics.Globals.PowerUser.Value Or CO_IsSysAdmin) Then
                    If CO_fRegistration Is Nothing Then
                        CO_fRegistration = New CO_advTitaniumGP_frmRegistration
                    End If
                    If (CO_fRegistration.IsDisposed) Then
                        CO_fRegistration = New CO_advTitaniumGP_frmRegistration
                    End If
                    CO_fRegistration.CO_Source = "CO_A_TitaniumGP_TitaniumGP.dex.CO_TitaniumGPConfiguration"
                    CO_fRegistration.Show()
                    CO_fRegistration.BringToFront()
                    CO_fRegistration.Focus()


                    Exit Sub

                End If


                ' Same reuse-or-recreate pattern as the registration form, so repeated menu calls
                ' bring the one open control desk to the front.
                If CO_fTitaniumGPConfig Is Nothing Then
                    CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
                End If
                If CO_fTitaniumGPConfig.IsDisposed Then
                    CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
                End If
                Call CO_fTitaniumGPConfig.Show()
                Call CO_fTitaniumGPConfig.BringToFront()
                Call CO_fTitaniumGPConfig.Focus()


            Catch CO_Ex As Exception
                ExceptionMessage = CO_Ex
                ErrorText = CO_Ex.Message
                ' The color argument is passed without ever being assigned, so it carries its
                ' default value.
                result = CO_advMessage(ErrorText, "CO_TitaniumGPConfiguration", 1, 0, "", color, ErrorText)
            End Try
        End Sub

        Public Shared Sub CO_tmrTGPCommand_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

            ' Every tick is handed to the remote command processor; no state is kept here.
            Call CO_advTitaniumGP_TGPRemote.CO_TGPCommandProcess()
        End Sub

        ' Timer for Day Close in GP
        Public Shared Sub CO_tmrDayClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim ExceptionMessage As Exception
            Try
                ' The interval is forced back to 60000 ms, so this check runs once a minute
                ' whatever interval it started with.
                CO_tmrDayClose.Interval = 60000
                If CO_AmIDisconnected And _
                "" = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_TGPRemote", "CO_TGPRemote_Active", "", "", False, False) Then
                    Call CO_advTitaniumGP_TGPRemote.CO_TGPRemote_Receive_Close_DynamicsGP()
                End If

                If CO_TGPRemoteControlIDLETimeMax = 0 Then
                    ' The configuration value is scaled by 60; for example, a setting of 30 gives
                    ' a limit of 1800 seconds.
                    CO_TGPRemoteControlIDLETimeMax = Val(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_TGPRemote", "CO_TGPRemote_Active", "", "", False, False) * 60)
                End If
                ' If the limit is still 0, any positive idle time triggers the close.
                If CO_IdleTimeInSeconds > CO_TGPRemoteControlIDLETimeMax Then
                    Call CO_advTitaniumGP_TGPRemote.CO_TGPRemote_Receive_Close_DynamicsGP()

                End If
                Call CO_advTitaniumGP_TGPRemote.CO_SetTGPConnection()
                ' The timer is re-enabled only on the success path; an exception skips this line.
                CO_tmrDayClose.Enabled = True
                Exit Sub
            Catch CO_Ex As Exception
                ExceptionMessage = CO_Ex
            End Try
        End Sub

        '  timer for DayChangeInTGP
        Public Shared Sub CO_tmrDayChange_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim CO_command As New SqlClient.SqlCommand
            Dim CO_reader As SqlClient.SqlDataReader
            Dim CO_sqlString As String
            Dim CO_Diff As TimeSpan
            Dim CO_Today As Date
            Dim CO_TimeDayChange As Date

            ' Today minus 7 days plus 71999 seconds is 19:59:59 a week ago. That target is before
            ' Now, so the difference is negative and the interval is left unchanged.
            CO_Today = Today
            CO_TimeDayChange = CO_Today.AddDays(-7)
            CO_TimeDayChange = CO_TimeDayChange.AddSeconds(71999)
            CO_Diff = CO_TimeDayChange - Now
            If CO_Diff.TotalSeconds > 0 Then
                CO_tmrDayChange.Interval = CO_Diff.TotalSeconds * 1000
            End If

            Try
                CO_command.CommandType = CommandType.Text
                CO_sqlString = "SELECT * FROM SY04000 where ITEMNMBR<>'' and DSCRIPTN='GetServerDate'"
                CO_command.CommandText = CO_sqlString
                ' A timeout of 0 lets the query wait without limit.
                CO_command.CommandTimeout = 0
                ' Relies on the shared connection already being open; otherwise ExecuteReader
                ' throws and the error is logged.
                CO_command.Connection = CO_sConn
                CO_reader = CO_command.ExecuteReader()
                If CO_reader.Read Then
                    ' Only the first matching row is used.
                    CO_ServerDate = CO_reader("ITEMDESC")
                End If
                CO_reader.Close()
                CO_command.Dispose()
                ' Day close is recalculated only after the server date is refreshed; a failed
                ' query skips it.
                Call CO_advTitaniumGP_TGPRemote.CO_SetDayClose(0)
            Catch CO_Ex As Exception
                CO_advLogging("TGP Error", "CO_tmrDayChange_Tick", "", CO_Ex.Message)
            End Try
        End Sub

        ' To update Config of TGP
        Public Shared Sub CO_tmrTGPCheckUpdates_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim CO_Message As String
            Dim ExceptionMessage As Exception

            Try

                ' The update check applies only when the per-user TitaniumGPUpdate setting is "T"
                ' and the user is a power user, the SQL sa user or a system administrator.
                If "T" = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("TitaniumGP", "TitaniumGPUpdate", Dynamics.Globals.UserId.Value.ToString.Trim, "", False, False) And _
                    (Dynamics.Globals.PowerUser.Value Or _
                     Dynamics.Globals.SqlSaUser.Value Or _
                     CO_IsSysAdmin) Then
                    ' Spreads the check across weekdays by site name: a site name starting with
                    ' "A" gives 65 Mod 7 = 2, which is DayOfWeek.Tuesday.
                    If Now.DayOfWeek = (Asc(Dynamics.Globals.SiteName.Value.ToString) Mod 7) Then
                        If (CO_advTitaniumGP_tgpFunctions.CO_GetLatestTitaniumGPVersion()) <> "" Then
                            CO_NotificationIcon.BalloonTipTitle = "CO_advTitaniumGP"
                            CO_NotificationIcon.BalloonTipText = "There's a New Version of TitaniumGP. Contact Northwind Support to update."
                            CO_NotificationIcon.ShowBalloonTip(5000)
                        End If
                    End If
                Else
                    ' Other users read a stored heartbeat date instead.
                    CO_HeartBeat = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_Today", _
                        "", "", Microsoft.VisualBasic.ControlChars.CrLf, False, False)

                    ' When the stored date is later than yesterday, the version lookup runs and
                    ' today's date is saved back as the new heartbeat.
                    If CO_HeartBeat > Today.AddDays(-1) Then
                        CO_advTitaniumGP_tgpFunctions.CO_GetLatestTitaniumGPVersion()
                        CO_Message = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("CO_Today", "", "", Today.ToShortDateString(), False)
                    End If
                End If
                ' The timer is re-enabled after every successful pass, whichever branch ran.
                CO_tmrTGPCheckUpdates.Enabled = True

            Catch CO_Ex As Exception
                ExceptionMessage = CO_Ex
            End Try
        End Sub

    End Class
End Namespace
