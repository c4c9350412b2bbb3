' Runs a day-close sequence of SQL statements on the add-in's shared connection, and drives the
' timers and windows around it. ExecuteDayClose gathers database names from a query, from its
' argument or from the current database. It queues a numbered list of statements, runs them in
' order, and clears its result when a reader returns no row or a flagged value. CheckDayClose,
' fired by a timer, uses the work-day string and the day window to either start the close now or
' reschedule it through DisplayController. ShowWindowOnClick, OnCommandTick and
' UpdateDayChangeTimer share fields such as Connection, ViewerForm, CountdownForm and
' DayCloseTime.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Namespace App
Partial Friend Class DictionaryAddIn

#Region "  FUNCTION: ExecuteDayClose(targetDatabase)"
    ''' <summary>
    ''' The trimmed argument selects the mode. If its upper-cased form equals string 92630, the
    ''' database list comes from a query. If it is empty, DatabaseName is used. Any other value
    ''' except string 92900 is taken as one database name. Server-level statements are queued only
    ''' in the query, empty and 92900 modes. The result is True unless a reader statement finds no
    ''' row or the flagged value, or an exception occurs.
    ''' </summary>
    Public Shared Function ExecuteDayClose(Optional ByVal targetDatabase As String = "") As Boolean

        Dim DBcom As New SqlCommand
        Dim DBread As SqlDataReader

        ' Slots 0 to 1000 hold three server-level statements plus three per database, so at most
        ' 332 databases fit. A 333rd raises an index exception, which the Catch turns into a False
        ' result.
        Dim sqlStatements(1000) As String
        Dim rows() As String

        Dim Msg As String
        Dim FunctStr As String = ""
        Dim FunctStrX As String = ""
        Dim splash As New WaitSplash

        EnsureConnected(False)

        Dim traceStart As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(92563), StringTable.ReadString(92574))

        ExecuteDayClose = False

        Dim icount As Integer

        Try

            Msg = ""

            Dim GPCoID As String = DatabaseName.ToString.Trim

            ' ---------------------------------------------------------------------------------------------
            ' CONNECTION Updates
            ' ---------------------------------------------------------------------------------------------

            DBcom.Connection = Connection
            DBcom.CommandType = CommandType.Text

            Dim r As Integer
            Dim i As Integer = 0
            ' The single empty entry is what later stops the per-database loop when no database
            ' name is set, as in the 92900 mode.
            ReDim rows(0)
            rows(0) = ""

            Dim traceOverride As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(92595) + targetDatabase, StringTable.ReadString(92574))

            If targetDatabase.ToUpper.Trim = StringTable.ReadString(92630) Then

                DBcom.CommandText = StringTable.ReadString(18818) + ServerName2 + StringTable.ReadString(92637)
                DBcom.CommandTimeout = 60
                ' Only the first column of each row is kept, and the array grows one slot per row.
                ' If the query returns nothing, rows(0) stays empty and no per-database statements
                ' are queued.
                DBread = DBcom.ExecuteReader

                Do While DBread.Read
                    ReDim Preserve rows(i)
                    rows(i) = DBread(0).ToString()
                    i += 1
                Loop

                DBread.Close()
                DBread = Nothing

                Dim traceRows As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(92855) + i.ToString, StringTable.ReadString(92574))

            End If

            ' This overwrites only rows(0). That is enough because the array has one element
            ' whenever the query mode is not used.
            If targetDatabase.Trim() <> "" And targetDatabase.Trim() <> StringTable.ReadString(92900) And targetDatabase.ToUpper.Trim <> StringTable.ReadString(92630) Then
                ' Force Updates to occur for specific Database Name 
                rows(0) = targetDatabase
            End If

            If targetDatabase.Trim = "" Then
                rows(0) = DatabaseName.ToString
            End If

            Dim traceDatabase As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(92917), StringTable.ReadString(92574))

            ' In the named-database mode this block is skipped, so icount is still its default of
            ' 0 and the database statements start at slot 0.
            If targetDatabase.ToUpper.Trim = StringTable.ReadString(92630) Or _
                targetDatabase.ToUpper.Trim = ("") Or _
                targetDatabase.ToUpper.Trim = StringTable.ReadString(92900) Then

                icount = 0
                ' After each assignment icount is advanced, so it always indexes the next free
                ' slot.
                sqlStatements(icount) = StringTable.ReadString(19014) & ServerName2
                icount = icount + 1
                sqlStatements(icount) = StringTable.ReadString(92960) & ServerName2.Trim & StringTable.ReadString(93013) & ServerName2.Trim & StringTable.ReadString(93082) & ServerName2.Trim & StringTable.ReadString(93222)
                icount = icount + 1
                sqlStatements(icount) = StringTable.ReadString(93450) & ServerName2 & StringTable.ReadString(93509) & ServerName2 & StringTable.ReadString(93624)
                icount = icount + 1

            End If

            Dim traceBuilt As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(93774), StringTable.ReadString(92574))

            For Each FunctStrX In rows

                ' Names are taken up to the first blank entry. FunctStrX keeps the current name
                ' for the error message.
                If FunctStrX.Trim = "" Then Exit For

                sqlStatements(icount) = StringTable.ReadString(19014) & FunctStrX
                icount = icount + 1
                sqlStatements(icount) = StringTable.ReadString(93817)
                icount = icount + 1
                sqlStatements(icount) = StringTable.ReadString(94135)
                icount = icount + 1

            Next

            ' Set before running so that individual statements can only clear it, never set it
            ' back.
            ExecuteDayClose = True

            Dim traceRun As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(94445), StringTable.ReadString(92574))

            ' The loop runs to icount inclusive, one past the last filled slot. That slot is
            ' Nothing and is skipped. Example: default mode with one database fills slots 0 to 5,
            ' and r = 6 does nothing.
            For r = 0 To icount
                If sqlStatements(r) IsNot Nothing Then
                    If sqlStatements(r).Trim <> "" Then

                        DBcom.CommandText = sqlStatements(r)
                        FunctStr = sqlStatements(r)
                        DBcom.CommandTimeout = 60

                        Dim traceStatement As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(94476) + FunctStr, StringTable.ReadString(92574))

                        ' Statements whose first three characters match string 94507 run without
                        ' reading results. All others go through a reader whose first column is
                        ' checked.
                        If Left(FunctStr, 3) = StringTable.ReadString(94507) Then

                            Dim affectedRows As Integer = DBcom.ExecuteNonQuery()

                        Else

                            DBread = DBcom.ExecuteReader
                            ' Only the first row is inspected. A missing row, or a first value
                            ' equal to string 94529, marks the close as failed, but the remaining
                            ' statements still run.
                            If DBread.Read Then
                                Dim traceResult As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(94514) + DBread(0).ToString, StringTable.ReadString(92574))
                                If DBread(0).ToString = StringTable.ReadString(94529) Then ExecuteDayClose = False
                            Else
                                Dim traceNoResult As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(94534), StringTable.ReadString(92574))
                                ExecuteDayClose = False
                            End If
                            ' The reader must be closed before the next command runs on the same
                            ' connection, because without MARS SqlCommand refuses to execute while
                            ' a reader is open.
                            DBread.Close()
                            DBread = Nothing

                        End If

                    End If
                End If
            Next

            ' Cleared so an error in the final statement is not reported with the last loop
            ' statement's text.
            FunctStr = ""
            ' This final statement runs whatever the result flag is, with the current DatabaseName
            ' appended.
            DBcom.CommandText = StringTable.ReadString(94555) + DatabaseName.ToString.Trim
            DBcom.ExecuteNonQuery()

            Dim traceDone As Boolean = WriteTrace(StringTable.ReadString(92532), StringTable.ReadString(94566), StringTable.ReadString(92574))

            ' Close the DB Connections once done  
            Connection.Close()
            ReportConnection.Close()
            AuxConnection.Close()

            EnsureConnected(False)

            ' IsCloseSucceeded is only ever set to True here, so a later failed run leaves an
            ' earlier success in place.
            If ExecuteDayClose = True Then IsCloseSucceeded = True

        Catch ex As Exception

            ' The message records how many slots were queued, the statement being run and the
            ' loop's database name, so the failing step can be located. Str adds a leading space
            ' to non-negative numbers.
            Msg = ex.Message & StringTable.ReadString(87871) & Str(icount) & StringTable.ReadString(87886) & FunctStr & StringTable.ReadString(87889) & FunctStrX

            ' Unlike the success path, the error path closes the connections without calling
            ' EnsureConnected afterwards.
            Connection.Close()
            ReportConnection.Close()
            AuxConnection.Close()

            WriteSessionLog(StringTable.ReadString(94599), StringTable.ReadString(94599), StringTable.ReadString(94628), Msg)
            Dim shown As Boolean = ShowMessage(StringTable.ReadString(94639) & Msg, StringTable.ReadString(94712), 0, 0, "", Nothing, StringTable.ReadString(12546))

            ExecuteDayClose = False

        End Try

        Return ExecuteDayClose

    End Function
#End Region

    Public Shared Function CreateDefaultSettings() As AddInSettings
        ' The title and description both come from the string table.
        Return New AddInSettings() With {.Title = StringTable.ReadString(94741), .Description = StringTable.ReadString(94903)}
    End Function

    ''' <summary>
    ''' Three branches. When a flag is set and the close fails, the viewer opens with string 94990.
    ''' When the add-in is not Initialized and a flag is set, which includes a successful close, it
    ''' opens with 94999. Otherwise the config form opens. With a flag set, every click runs the
    ''' whole day close.
    ''' </summary>
    Public Shared Sub ShowWindowOnClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' AndAlso short-circuits, so ExecuteDayClose runs only when one of the flags is set.
            If (IsDebugMode Or IsAdminBypass) AndAlso Not ExecuteDayClose("") Then
                ' A closed form is disposed while the field still references it, and Show on it
                ' would throw ObjectDisposedException. Both checks are therefore needed before
                ' reuse.
                If ViewerForm Is Nothing Then
                    ViewerForm = New LicenseForm()
                End If
                If ViewerForm.IsDisposed Then
                    ViewerForm = New LicenseForm()
                End If
                ViewerForm.DatabaseName = StringTable.ReadString(94990)
                ViewerForm.Show()
                ViewerForm.BringToFront()
                If ViewerForm.WindowState = FormWindowState.Minimized Then
                    ViewerForm.WindowState = FormWindowState.Normal
                End If
                Dim focused As Boolean = ViewerForm.Focus()
            ElseIf Not Initialized And (IsDebugMode Or IsAdminBypass) Then
                If ViewerForm Is Nothing Then
                    ViewerForm = New LicenseForm()
                End If
                If ViewerForm.IsDisposed Then
                    ViewerForm = New LicenseForm()
                End If
                ViewerForm.DatabaseName = StringTable.ReadString(94999)
                ViewerForm.Show()
                ViewerForm.BringToFront()
                If ViewerForm.WindowState = FormWindowState.Minimized Then
                    ViewerForm.WindowState = FormWindowState.Normal
                End If
                Dim focused As Boolean = ViewerForm.Focus()
            Else
                ' Same reuse rule as the viewer: the form is recreated when it is missing or
                ' disposed, then restored from minimized and focused.
                If MainWindow Is Nothing Then
                    MainWindow = New ConfigForm()
                End If
                If MainWindow.IsDisposed Then
                    MainWindow = New ConfigForm()
                End If
                MainWindow.Show()
                MainWindow.BringToFront()
                If MainWindow.WindowState = FormWindowState.Minimized Then
                    MainWindow.WindowState = FormWindowState.Normal
                End If
                Dim focused As Boolean = MainWindow.Focus()
            End If
        Catch ex As Exception
            Dim shown As Boolean = ShowMessage(ex.Message, StringTable.ReadString(9819), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Opens the viewer unconditionally with string 94999, the same as the second branch of
    ''' ShowWindowOnClick.
    ''' </summary>
    Public Shared Sub ShowViewerWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If ViewerForm Is Nothing Then
                ViewerForm = New LicenseForm()
            End If
            If ViewerForm.IsDisposed Then
                ViewerForm = New LicenseForm()
            End If
            ViewerForm.DatabaseName = StringTable.ReadString(94999)
            ViewerForm.Show()
            ViewerForm.BringToFront()
            If ViewerForm.WindowState = FormWindowState.Minimized Then
                ViewerForm.WindowState = FormWindowState.Normal
            End If
            Dim focused As Boolean = ViewerForm.Focus()
        Catch ex As Exception
            ShowMessage(ex.Message, StringTable.ReadString(9819), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Public Shared Sub HandleMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        DisplayController.ShowMenu()
    End Sub

    ''' <summary>
    ''' Works out DayCloseTime and whether to close at once. Later branches overwrite earlier
    ''' values, and any exception is logged instead of being raised.
    ''' </summary>
    Public Shared Sub CheckDayClose(ByVal sender As Object, ByVal e As EventArgs)
        Dim offsetSeconds As Integer
        Dim isWorkDay As Boolean = False
        Dim workDays As String
        Dim closeNow As Boolean = False
        Try
            ' The timer is set to a 10-second period on every tick, whatever interval it had
            ' before.
            tmrDayClose.Interval = 10000
            offsetSeconds = ClockOffsetSeconds
            workDays = LookupHandlers.LookupValue2(StringTable.ReadString(95006), StringTable.ReadString(92019), "", StringTable.ReadString(95031), False, False)
            ' Default schedule: now plus DefaultIntervalMinutes, minus ClockOffsetSeconds.
            ' Example: 5 minutes and an offset of 60 gives 240 seconds from now.
            DayCloseTime = Now.AddSeconds(DefaultIntervalMinutes * 60).AddSeconds(0 - offsetSeconds)

            ' workDays has one character per day, Monday first. VB's And and Or do not
            ' short-circuit, so all seven Substring calls run. A string shorter than seven
            ' characters therefore throws and is logged.
            If Today.DayOfWeek = DayOfWeek.Monday And workDays.Substring(0, 1) = StringTable.ReadString(95048) Or _
                Today.DayOfWeek = DayOfWeek.Tuesday And workDays.Substring(1, 1) = StringTable.ReadString(5582) Or _
                Today.DayOfWeek = DayOfWeek.Wednesday And workDays.Substring(2, 1) = StringTable.ReadString(95051) Or _
                Today.DayOfWeek = DayOfWeek.Thursday And workDays.Substring(3, 1) = StringTable.ReadString(5582) Or _
                Today.DayOfWeek = DayOfWeek.Friday And workDays.Substring(4, 1) = StringTable.ReadString(95054) Or _
                Today.DayOfWeek = DayOfWeek.Saturday And workDays.Substring(5, 1) = StringTable.ReadString(95057) Or _
                Today.DayOfWeek = DayOfWeek.Sunday And workDays.Substring(6, 1) = StringTable.ReadString(95057) Then
                isWorkDay = True
            End If

            If IsDailyReportEnabled And IsAutoLogoffEnabled Then
                closeNow = True
            End If

            If IsDayCloseEnabled And isWorkDay And Now.TimeOfDay > DayStartTime.TimeOfDay And Now.TimeOfDay < DayEndTime.TimeOfDay Then
                DayCloseTime = Now.AddSeconds(DayCloseMinutes * 60).AddSeconds(0 - offsetSeconds)
                ' If the offset exceeds the interval, the computed time is already past. Example:
                ' 10 minutes gives 600 seconds, and an offset of 700 puts DayCloseTime 100 seconds
                ' ago, so the close starts now.
                If offsetSeconds > DayCloseMinutes * 60 Then
                    closeNow = True
                End If
            End If

            ' Outside the day window, or on a non-work day, the default interval applies again,
            ' but only if IsAlwaysCheck is set.
            If IsAlwaysCheck And (Now.TimeOfDay < DayStartTime.TimeOfDay Or Now.TimeOfDay > DayEndTime.TimeOfDay Or Not isWorkDay) Then
                DayCloseTime = Now.AddSeconds(DefaultIntervalMinutes * 60).AddSeconds(0 - offsetSeconds)
                If offsetSeconds > DefaultIntervalMinutes * 60 Then
                    closeNow = True
                End If
            End If

            If closeNow Then
                DisplayController.StartDayClose()
            Else
                DisplayController.ScheduleDayClose(False)
            End If
        Catch ex As Exception
            WriteSessionLog(StringTable.ReadString(92019), StringTable.ReadString(95060), StringTable.ReadString(95093), ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The remote-command timer: a received command that ends the session (the countdown's "Log
    ''' out" and "Shutdown") first shows the countdown, CountdownForm, as A's command process shows
    ''' daltaDex.frmRemoteCommand; the controller then runs the other received commands.
    ''' </summary>
    Public Shared Sub OnCommandTick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For Each command As daltaDex.TGPCommand In A.CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList
                ' Processed is set before the form opens, so the next tick does not show the same
                ' command again. If several such commands arrive in one tick, the shared form and
                ' CurrentCommand end up holding the last one.
                If Not command.Processed AndAlso (command.Command = "Log out" OrElse command.Command = "Shutdown") Then
                    command.Processed = True
                    CurrentCommand = command
                    If CountdownForm Is Nothing OrElse CountdownForm.IsDisposed Then CountdownForm = New CommandCountdownForm
                    CountdownForm.Command = command.Command
                    CountdownForm.Message = command.Message
                    CountdownForm.Requestor = command.FromID
                    CountdownForm.Show()
                End If
            Next
            ' Runs on every tick, after the countdown check, whether or not any countdown was
            ' shown.
            DisplayController.ProcessCommands()
        Catch ex As Exception
            WriteSessionLog(StringTable.ReadString(92019), StringTable.ReadString(95060), StringTable.ReadString(95093), ex.Message)
        End Try
    End Sub

    Public Shared Sub UpdateDayChangeTimer(ByVal sender As Object, ByVal e As EventArgs)
        Dim untilMidnight As TimeSpan
        Dim DBcom As New SqlCommand
        Try
            ' The delay runs to one second after the next midnight. Example: at 23:00:00 that is
            ' 3,601 seconds, so the interval is 3,601,000 ms, which is well within Integer range.
            untilMidnight = Today.AddDays(1).AddSeconds(1) - Now
            If untilMidnight.TotalSeconds > 0 Then
                tmrDayChange.Interval = CInt(untilMidnight.TotalSeconds * 1000)
            End If
            DBcom.CommandType = CommandType.Text
            Dim DBread As SqlDataReader
            Dim sql As String = StringTable.ReadString(95112)
            DBcom.CommandText = sql
            DBcom.CommandTimeout = 60
            DBcom.Connection = Connection
            ' Only the first row is read, and BaseDate is taken from the column named by string
            ' 89974.
            DBread = DBcom.ExecuteReader
            If DBread.Read Then
                BaseDate = CDate(DBread(StringTable.ReadString(89974)))
            End If
            DBread.Close()
            DBcom.Dispose()
            ' The Catch is empty, so if the query fails, BaseDate is left as it was and
            ' ScheduleDayClose is skipped without any log entry.
            DisplayController.ScheduleDayClose(False)
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
