' A Windows Forms settings window that loads remote-control options from the lookup store into
' pickers and checkboxes. It shows and toggles the shared DictionaryAddIn.FlagsSuppressed state
' through two buttons, and it fills the window-status and history grids only when their tabs are
' selected. Timer1 refreshes the idle and on-hold labels, while Timer2 runs periodic SQL commands
' once Button9 starts it. Clicking the status strip reveals diagnostic controls that list visible
' windows of processes named "Dynamics" and reflect over the Dexterity form collections, writing
' reports into TextBox1. EnumerateWindows and EnumWindowCallback communicate only through the
' shared nProcessId and dictionaryWindows fields, so two enumerations must never overlap.
Imports App
Imports TenTec.Windows.iGridLib

Namespace daltaDex
Public Class frmTGPRemoteControlUserConfig
    ''' <summary>
    ''' Shared auto-filter managers, one for each grid, shared by every instance of the form and
    ''' replaced each time their tab is loaded.
    ''' </summary>
    Private Shared windowStatusFilter As Filtering.iGAutoFilterManager
    Private Shared historyFilter As Filtering.iGAutoFilterManager
    ''' <summary>
    ''' Target process id, set by EnumerateWindows just before EnumWindows runs and read by
    ''' EnumWindowCallback to keep only that process's windows.
    ''' </summary>
    Private Shared nProcessId As Integer
    ''' <summary>
    ''' Captured once when the form is constructed; EnumWindowCallback skips this handle outright.
    ''' </summary>
    Private hShellWindow As IntPtr = DictionaryAddIn.GetShellWindow()
    ''' <summary>
    ''' Column choosers bound to IGridWindowStatus and IGridHistory in the Load handler.
    ''' </summary>
    Private WithEvents fColumnChooser1 As New ColumnChooser
    Private WithEvents fColumnChooser2 As New ColumnChooser
    ''' <summary>
    ''' Counts Timer2 ticks and is never reset, so once it exceeds 24 every later tick also runs the
    ''' second command.
    ''' </summary>
    Dim statusTickCount As Integer = 0
    ''' <summary>
    ''' Result buffer for EnumerateWindows. Each call clears and refills this same object and
    ''' returns it, so a caller's dictionary is emptied by the next call.
    ''' </summary>
    Private Shared dictionaryWindows As New Dictionary(Of IntPtr, String)

    ''' <summary>
    ''' Reads every setting with LookupValue2 under the same string-table category. The first
    ''' conversion that fails jumps to the catch, which skips all later steps, including column
    ''' choosers, tab images and SetTGPRemoteButtons.
    ''' </summary>
    Public Sub frmTGPRemoteControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ToolStripStatusLabel1.Text = "Details..." + DictionaryAddIn.ProductName + " - TGPRemote.dll " + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + "/" + DictionaryAddIn.DatabaseName.Trim + StringTable.ReadString(113201) + DictionaryAddIn.ClientName + StringTable.ReadString(4178847)
            ' The lookup yields only a time, so a fixed date is prefixed to let CDate parse it;
            ' the pickers use just the time of day.
            dtTGPRemote_BusHrsEnd.Value = CDate("01/01/1900 " + LookupHandlers.LookupValue2("xTGPRemote_BusHrsEnd", StringTable.ReadString(92019), "00", "", False, False))
            dtTGPRemote_BusHrsStart.Value = CDate("01/01/1900 " + LookupHandlers.LookupValue2("xTGPRemote_BusHrsStart", StringTable.ReadString(92019), "00", "", False, False))
            ' CDec throws on non-numeric stored text, which sends Load to the catch.
            nudTGPRemote_IddleMinutesBusinessHours.Value = CDec(LookupHandlers.LookupValue2("xTGPRemote_IddleMinutesBusiness", StringTable.ReadString(92019), StringTable.ReadString(13378), "", False, False))
            nudTGPRemote_IddleMinutesAftersHours.Value = CDec(LookupHandlers.LookupValue2("xTGPRemote_IddleMinutesAfters", StringTable.ReadString(92019), StringTable.ReadString(13378), "", False, False))
            ' A box is checked only when the stored text is exactly "True"; any other value leaves
            ' it unchecked.
            chkTGPRemote_ActiveInBusinessHours.Checked = (LookupHandlers.LookupValue2("xTGPRemote_BusinessAndNonHours", StringTable.ReadString(92019), "", "", False, False) = "True")
            chkTGPRemote_ActiveAfterHours.Checked = (LookupHandlers.LookupValue2(StringTable.ReadString(106690), StringTable.ReadString(92019), "", "", False, False) = "True")
            chkTGPRemote_CloseRemoteDisconnectedSessions.Checked = (LookupHandlers.LookupValue2("xTGPRemote_CloseRemoteDisconnectedSessions", StringTable.ReadString(92019), "", "", False, False) = "True")
            ' Positional day string with one character per position. Nothing is checked unless it
            ' has at least 9 characters, so a shorter string leaves every day box unchecked.
            ' Positions 0–6 map to Monday–Sunday, position 7 is never read, and positions 6, 8 and
            ' 9 all set chkRCSun.
            Dim DaysRemoteControl As String = LookupHandlers.LookupValue2("xTGPRemote_DaysRemoteControl", StringTable.ReadString(92019), "", StringTable.ReadString(3752719), False, False)
            If Len(DaysRemoteControl) >= 9 Then
                If DaysRemoteControl.Substring(0, 1) = StringTable.ReadString(95048) Then
                    chkRCMon.Checked = True
                End If
                If DaysRemoteControl.Substring(1, 1) = StringTable.ReadString(5582) Then
                    chkRCTue.Checked = True
                End If
                If DaysRemoteControl.Substring(2, 1) = StringTable.ReadString(95051) Then
                    chkRCWed.Checked = True
                End If
                If DaysRemoteControl.Substring(3, 1) = StringTable.ReadString(5582) Then
                    chkRCThu.Checked = True
                End If
                If DaysRemoteControl.Substring(4, 1) = StringTable.ReadString(95054) Then
                    chkRCFri.Checked = True
                End If
                If DaysRemoteControl.Substring(5, 1) = StringTable.ReadString(95057) Then
                    chkRCSat.Checked = True
                End If
                If DaysRemoteControl.Substring(6, 1) = StringTable.ReadString(95057) Then
                    chkRCSun.Checked = True
                End If
                If DaysRemoteControl.Substring(8, 1) = StringTable.ReadString(3656141) Then
                    chkRCSun.Checked = True
                End If
                ' The length guard allows index 9 to be read only when a tenth character exists;
                ' without it Substring would throw for a 9-character string.
                If Len(DaysRemoteControl) >= 10 AndAlso DaysRemoteControl.Substring(9, 1) = StringTable.ReadString(95054) Then
                    chkRCSun.Checked = True
                End If
            End If
            fColumnChooser1.SetTargetGrid(IGridWindowStatus)
            fColumnChooser2.SetTargetGrid(IGridHistory)

            'images
            ImageList1.Images.Add(ImageResources.tab_icon_settings)
            ImageList1.Images.Add(ImageResources.Field_Lookup)
            ImageList1.Images.Add(ImageResources.tab_folder)
            ' Keys are assigned by index in Add order, so these indexes must stay aligned with the
            ' three Add calls; the tab pages then find their images by key.
            ImageList1.Images.SetKeyName(0, "tab_icon_settings")
            ImageList1.Images.SetKeyName(1, "Field_Lookup")
            ImageList1.Images.SetKeyName(2, "History")
            tabConfig.ImageKey = "tab_icon_settings"
            tabWindowStatus.ImageKey = "Field_Lookup"
            tabHistory.ImageKey = "History"
            tssOnHold.Text = ""
            ' Brings the status label and buttons in line with the current FlagsSuppressed value.
            SetTGPRemoteButtons()
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4178869) + ex.Message, StringTable.ReadString(4178912), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Builds the status text and button styling from FlagsSuppressed, where not suppressed is
    ''' presented as TRUE. Exceptions are swallowed, so a failure can leave the label and buttons
    ''' partly updated.
    ''' </summary>
    Sub SetTGPRemoteButtons()
        Try
            Dim msg As String = "'TGPRemote' dictionary variable is currently"
            If Not DictionaryAddIn.FlagsSuppressed Then
                msg += " set to TRUE"
            Else
                msg += " set to FALSE."
            End If
            ' Time-until-close and form details are added only when GetTimeUntilDayClose differs
            ' from a string-table value and flags are not suppressed. The method is called once
            ' for the test and again for the text.
            If DictionaryAddIn.GetTimeUntilDayClose() <> StringTable.ReadString(108685) And Not DictionaryAddIn.FlagsSuppressed Then
                msg += StringTable.ReadString(108780) + DictionaryAddIn.GetTimeUntilDayClose().ToString + StringTable.ReadString(108849)
                ' When myWinformName is empty, ReportOpenForms runs before the name is compared
                ' and appended.
                If DictionaryAddIn.myWinformName = "" Then
                    LookupHandlers.ReportOpenForms()
                End If
                If DictionaryAddIn.myWinformName <> StringTable.ReadString(835562) Then
                    msg += StringTable.ReadString(4178977) + DictionaryAddIn.myWinformName
                End If
            End If
            lblTGPRStatus.Text = msg
            ' The button matching the current state is greyed out, while the other is drawn in its
            ' action colour.
            If Not DictionaryAddIn.FlagsSuppressed Then
                btnTGPRemoteE.BackColor = SystemColors.ControlLight
                btnTGPRemoteE.ForeColor = Color.Green
                btnTGPRemoteE.Text = "Already TRUE"
                btnTGPRemoteD.BackColor = Color.IndianRed
                btnTGPRemoteD.ForeColor = SystemColors.Control
                btnTGPRemoteD.Text = "Set to FALSE"
            Else
                btnTGPRemoteE.BackColor = Color.Green
                btnTGPRemoteE.ForeColor = SystemColors.Control
                btnTGPRemoteE.Text = "TRUE"
                btnTGPRemoteD.BackColor = SystemColors.ControlLight
                btnTGPRemoteD.ForeColor = Color.IndianRed
                btnTGPRemoteD.Text = "Set to False"
            End If
            ' Refreshes the flags menu after every state change, so the menu and this window stay
            ' in step.
            DictionaryAddIn.UpdateFlagsMenu()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enabling clears the flag and also calls DisplayController.SetActive(False); the disable
    ''' handler makes no such call.
    ''' </summary>
    Private Sub btnTGPRemoteE_Click(sender As Object, e As EventArgs) Handles btnTGPRemoteE.Click
        DictionaryAddIn.FlagsSuppressed = False
        DisplayController.SetActive(False)
        SetTGPRemoteButtons()
    End Sub

    Private Sub btnTGPRemoteD_Click(sender As Object, e As EventArgs) Handles btnTGPRemoteD.Click
        DictionaryAddIn.FlagsSuppressed = True
        SetTGPRemoteButtons()
    End Sub


    ''' <summary>
    ''' Requires IdleTimeText to be at least 11 characters, because Substring(0, 11) throws
    ''' otherwise and this handler has no Try.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        tsslIdleTime.Text = "Idle time:" + DictionaryAddIn.IdleTimeText.Substring(0, 11)
        ' IIf returns Object, so CStr turns the chosen text back into a String.
        tssOnHold.Text = CStr(IIf(DictionaryAddIn.BypassTriggers, "TGPRemote is On Hold", ""))
    End Sub

    ''' <summary>
    ''' Loads tab data on demand, with index 1 for window status and index 2 for history. The data
    ''' is reloaded on every selection. sender is read late-bound through SelectedIndex.
    ''' </summary>
    Private Sub tabRemoteConfiguration_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabRemoteConfiguration.SelectedIndexChanged
        Dim iGCol1 As iGCol
        Dim cmd As Data.SqlClient.SqlCommand
        Try
            If sender.SelectedIndex() = 1 Then
                LookupHandlers.ReportOpenForms()
                ' ReportOpenForms runs first, then the grid is filled from
                ' DictionaryAddIn.tvWindowsStatus.
                IGridWindowStatus.FillWithData(DictionaryAddIn.tvWindowsStatus)
                If IGridWindowStatus.Cols.Count > 1 Then
                    IGridWindowStatus.Cols(0).Width = 350
                    IGridWindowStatus.Cols(1).Width = 100
                End If
                IGridWindowStatus.AutoWidthColMode = iGAutoWidthColMode.HeaderAndCells
                ' Each column is autosized to its header and cells, padded by 15 px and capped at
                ' 300. For example, an auto width of 320 becomes 335 and is then limited to 300.
                For Each iGCol1 In IGridWindowStatus.Cols
                    iGCol1.ColHdrStyle.ForeColor = Color.White
                    iGCol1.ColHdrStyle.BackColor = Color.LightSlateGray
                    iGCol1.AutoWidth()
                    iGCol1.Width = iGCol1.Width + 15
                    If iGCol1.Width > 300 Then
                        iGCol1.Width = 300
                    End If
                Next
                ' A fresh filter manager is attached after each fill, so filtering matches the
                ' newly loaded columns.
                windowStatusFilter = Nothing
                windowStatusFilter = New Filtering.iGAutoFilterManager
                windowStatusFilter.Grid = IGridWindowStatus
            End If
            If sender.SelectedIndex() = 2 Then
                cmd = New Data.SqlClient.SqlCommand
                ' EnsureConnected runs before AuxConnection is assigned, so the command gets a
                ' usable connection.
                DictionaryAddIn.EnsureConnected(False)
                cmd.Connection = DictionaryAddIn.AuxConnection
                cmd.CommandType = CommandType.Text
                ' The table name is DictionaryAddIn.ClientName. Rows come back ordered by user,
                ' window handle and status-change time.
                cmd.CommandText = "select * from " + DictionaryAddIn.ClientName + " order by  [User],cWindowHandle,Staus_Changed_Time"
                Dim historyData As New Data.DataSet
                Dim historyAdapter = New Data.SqlClient.SqlDataAdapter(cmd)
                Dim NUMRECORDS As Integer = historyAdapter.Fill(historyData)
                ' The grid is filled only when the adapter returned at least one table.
                If historyData.Tables.Count > 0 Then
                    IGridHistory.FillWithData(historyData.Tables(0))
                End If
                IGridHistory.AutoWidthColMode = iGAutoWidthColMode.HeaderAndCells
                For Each iGCol1 In IGridHistory.Cols
                    iGCol1.ColHdrStyle.ForeColor = Color.White
                    iGCol1.ColHdrStyle.BackColor = Color.LightSlateGray
                    iGCol1.AutoWidth()
                    iGCol1.Width = iGCol1.Width + 15
                    If iGCol1.Width > 300 Then
                        iGCol1.Width = 300
                    End If
                Next
                ' The User column is hidden after sizing, although the query still sorts by it
                ' first.
                IGridHistory.Cols("User").Visible = False
                historyFilter = Nothing
                historyFilter = New Filtering.iGAutoFilterManager
                historyFilter.Grid = IGridHistory
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Unable to load data " + ex.Message, StringTable.ReadString(4179653), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try


    End Sub

    ''' <summary>
    ''' Diagnostic report on each visible, titled window of every process named "Dynamics". Titles
    ''' containing "Internal" are skipped. Each remaining title is resolved to a form name and
    ''' product code, and the matching Forms collection is searched for a property of that name. The
    ''' result is classed as a dynamic entry, a lookup window or another window, and the text goes
    ''' into TextBox1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim TargetComponent As Object
        Dim WinformName As String
        Dim InternalName As String
        Dim WinformTypeMember As String = ""
        Try
            TargetComponent = Microsoft.Dexterity.Applications.Dynamics.Forms.GetType.GetProperty(StringTable.ReadString(103))
            TargetComponent.GetType.GetProperty(StringTable.ReadString(4179730))
            WinformTypeMember = ""
            For Each p In Process.GetProcessesByName("Dynamics")
                Dim processWindows As IDictionary(Of IntPtr, String) = EnumerateWindows(p.Id)
                WinformTypeMember += "Entering PId: " + p.ProcessName + vbCrLf
                For Each kvPair As KeyValuePair(Of IntPtr, String) In processWindows
                    ' The Contains test is case-sensitive.
                    If kvPair.Value.ToString.Contains("Internal") = False Then
                        Dim nameAndCode() As String = LookupHandlers.QueryNameAndCode(kvPair.Value.ToString.Trim)
                        InternalName = ""
                        ' When QueryNameAndCode returns Nothing, both the form name and the
                        ' internal name stay empty.
                        If nameAndCode Is Nothing Then
                            WinformName = ""
                        Else
                            WinformName = nameAndCode(0)
                            InternalName = nameAndCode(1)
                        End If
                        ' A string-table suffix is stripped from the code before it is matched
                        ' against the product cases.
                        Dim InternalName2 As String = InternalName.Replace(StringTable.ReadString(108849), "")
                        ' Chooses which Dexterity application's Forms type to search by the
                        ' product code, with Dynamics as the default. GetProperty matches the form
                        ' name ignoring case and returns Nothing when no public instance property
                        ' has that name.
                        Select Case InternalName2
                            Case StringTable.ReadString(87967)
                                TargetComponent = Microsoft.Dexterity.Applications.FixedAssets.Forms.GetType.GetProperty(WinformName, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
                            Case StringTable.ReadString(88118)
                                TargetComponent = Microsoft.Dexterity.Applications.FieldService.Forms.GetType.GetProperty(WinformName, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
                            Case StringTable.ReadString(88025)
                                TargetComponent = Microsoft.Dexterity.Applications.HumanResources.Forms.GetType.GetProperty(WinformName, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
                            Case StringTable.ReadString(88143)
                                TargetComponent = Microsoft.Dexterity.Applications.Manufacturing.Forms.GetType.GetProperty(WinformName, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
                            Case Else
                                TargetComponent = Microsoft.Dexterity.Applications.Dynamics.Forms.GetType.GetProperty(WinformName, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
                        End Select
                        ' No matching property means the window is reported as a dynamic control
                        ' entry, along with its handle.
                        If TargetComponent Is Nothing Then
                            WinformTypeMember += "Dynamic control entry, '" + kvPair.Value.ToString + "' for J:" + kvPair.Key.ToString + " in " + InternalName + StringTable.ReadString(4179882)
                        Else
                            Dim bDirty As Boolean = False
                            ' bDirty becomes True only when the object's runtime type is exactly
                            ' DictionaryForm and IsChanged is set.
                            If TargetComponent.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                                Dim targetdictionaryform As Microsoft.Dexterity.Bridge.DictionaryForm
                                targetdictionaryform = TargetComponent
                                If targetdictionaryform Is Nothing Then

                                Else
                                    If targetdictionaryform.IsChanged Then
                                        bDirty = True
                                    End If
                                End If
                            End If
                            ' Late-bound access: this reads myAdvBaseForm, then a property named
                            ' by a string-table entry through CallByName. Values ending in
                            ' "Lookup" are reported as lookup windows, together with the dirty
                            ' state.
                            If CallByName(TargetComponent.myAdvBaseForm, StringTable.ReadString(111760), CallType.Get).ToString.Trim.EndsWith("Lookup") Then
                                WinformTypeMember += (("Looped windows is lookup window '" + InternalName) + StringTable.ReadString(863179) + kvPair.Value.ToString + StringTable.ReadString(863179) + kvPair.Key.ToString + "'" _
                                + IIf(bDirty, " and Is Dirty", " and is clean") + vbCrLf)
                            Else
                                WinformTypeMember += (("F" + "Looped windows in Deck Button '" + kvPair.Value.ToString + StringTable.ReadString(863179) + kvPair.Key.ToString + vbCrLf))
                            End If
                        End If

                    End If
                Next

            Next
            Me.TextBox1.Text = WinformTypeMember
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4180069) + ex.Message, "Button1", 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub
    ''' <summary>
    ''' Clears the shared buffer and stores the target process id before calling EnumWindows.
    ''' EnumWindows invokes the callback for each top-level window before it returns, so the
    ''' returned dictionary is complete.
    ''' </summary>
    Private Function EnumerateWindows(ByVal processId As Integer) As IDictionary(Of IntPtr, String)

        dictionaryWindows.Clear()

        nProcessId = processId

        DictionaryAddIn.EnumWindows(New DictionaryAddIn.EnumWindowsProc(AddressOf EnumWindowCallback), 0)

        Return dictionaryWindows

    End Function
    ''' <summary>
    ''' Always returns True so that enumeration runs through every window. A handle is recorded only
    ''' if it is not the shell window, is visible, has a non-empty title and belongs to nProcessId.
    ''' </summary>
    Private Function EnumWindowCallback(ByVal hWnd As System.IntPtr, ByVal lParam As Integer) As Boolean
        If (hWnd) <> hShellWindow Then
            If Not DictionaryAddIn.IsWindowVisible(hWnd) Then
                Return True
            End If
            Dim lWindowProcessId As UInteger
            Dim length As Integer = DictionaryAddIn.GetWindowTextLength(hWnd)
            ' Untitled windows are skipped; this also rules out a zero-capacity buffer below.
            If length = 0 Then
                Return True
            End If
            Dim threadId As UInteger = DictionaryAddIn.GetWindowThreadProcessId(hWnd, lWindowProcessId)
            If (lWindowProcessId <> nProcessId) Then
                Return True
            End If

            ' The buffer is sized to the title length, and length + 1 is passed so GetWindowText
            ' has room for the terminating null.
            Dim sb As New System.Text.StringBuilder(length)
            Dim i As Integer = DictionaryAddIn.GetWindowText(hWnd, sb, length + 1)
            dictionaryWindows.Add(hWnd, sb.ToString())
        End If
        Return True

    End Function

    ''' <summary>
    ''' Clears myWinformName and runs ReportOpenForms on a worker thread. The UI thread then polls
    ''' with DoEvents until the name becomes non-empty or 180 seconds pass, after which the worker
    ''' is aborted.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim dtTimeOut As DateTime = Now
        Try
            DictionaryAddIn.myWinformName = ""
            Dim myThread3 As New Threading.Thread(AddressOf LookupHandlers.ReportOpenForms)
            myThread3.Start()
            ' The loop ends either when the name appears or when DateDiff reaches 180 whole
            ' seconds since the click.
            While True And (DateDiff(DateInterval.Second, dtTimeOut, Now) < 180)
                If DictionaryAddIn.myWinformName.Trim <> "" Then
                    Exit While
                End If
                Application.DoEvents()
            End While
            myThread3.Abort()

            ' The dialog shows the start time, the form name and the finish time, or a no-activity
            ' notice if the name stayed empty.
            If DictionaryAddIn.myWinformName.Trim <> "" Then
                Dim result As DialogResult = MessageBox.Show(dtTimeOut + vbCrLf + DictionaryAddIn.myWinformName + vbCrLf + Now.ToString)
            Else
                Dim result As DialogResult = MessageBox.Show("OneSecond after we perform a task no activity performed")
            End If
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Stopping thread error, " + ex.Message, "Stop Thread")
        End Try


    End Sub

    ''' <summary>
    ''' Starts Timer2 at 10 s; a further click just restarts it with the same interval.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Timer2.Interval = 10000
        Timer2.Start()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Dim cmd As New Data.SqlClient.SqlCommand
        Try
            statusTickCount += 1
            Label1.Text = Now.ToString
            cmd.Connection = DictionaryAddIn.FourthConnection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "select@@IDENTITY"
            cmd.ExecuteNonQuery()
            If statusTickCount > 24 Then
                cmd.CommandText = StringTable.ReadString(4181115)
                Dim RowsAffected As Integer = cmd.ExecuteNonQuery()
                LookupHandlers.RefreshWindowStatus()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses Button1's visibility as the toggle state: it shows or hides every diagnostic control
    ''' together and switches the form between 1380 and 492 pixels wide.
    ''' </summary>
    Private Sub StatusStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked
        If Button1.Visible = False Then
            Button1.Visible = True
            Button2.Visible = True
            Button3.Visible = True
            Button4.Visible = True
            Button5.Visible = True
            Button6.Visible = True
            Button7.Visible = True
            Button8.Visible = True
            Button9.Visible = True
            txtRCommand.Visible = True
            TextBox1.Visible = True
            lvwProperties.Visible = True
            PropertyGrid1.Visible = True
            Me.Width = 1380
        Else
            Button1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            Button4.Visible = False
            Button5.Visible = False
            Button6.Visible = False
            Button7.Visible = False
            Button8.Visible = False
            Button9.Visible = False
            txtRCommand.Visible = False
            TextBox1.Visible = False
            lvwProperties.Visible = False
            PropertyGrid1.Visible = False
            Me.Width = 492
        End If
    End Sub

    ''' <summary>
    ''' Reflection state filled by Button2_Click; DGPForm and DGPTables are not assigned anywhere in
    ''' this class.
    ''' </summary>
    Public property_infos() As System.Reflection.PropertyInfo
    Public info As System.Reflection.PropertyInfo
    Dim prop As Object
    Public DGPForm As Microsoft.Dexterity.Bridge.DictionaryForm
    Public DGPTables As Microsoft.Dexterity.Bridge.NamedCollection(Of Microsoft.Dexterity.Bridge.Table)

    ''' <summary>
    ''' Lists every property of the DynamicsForms type, including non-public, static and inherited
    ''' members, one row each. Each row holds a sequence number, name, type, type attributes with
    ''' CanRead/CanWrite, and a description. The columns are then sized to fit and the form is
    ''' widened to their total.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        lvwProperties.Columns.Clear()
        lvwProperties.Columns.Add(StringTable.ReadString(4180098), 10, HorizontalAlignment.Left)
        lvwProperties.Columns.Add(StringTable.ReadString(3825589), 10, HorizontalAlignment.Left)
        lvwProperties.Columns.Add(StringTable.ReadString(4180103), 10, HorizontalAlignment.Left)
        lvwProperties.Columns.Add(StringTable.ReadString(4180112), 10, HorizontalAlignment.Left)
        lvwProperties.Columns.Add(StringTable.ReadString(111736), 10, HorizontalAlignment.Left)
        lvwProperties.View = View.Details
        Dim index As Integer = 0
        property_infos = GetType(Microsoft.Dexterity.Applications.Dynamics.DynamicsForms).GetProperties _
        (Reflection.BindingFlags.Instance Or _
            Reflection.BindingFlags.Public Or _
            Reflection.BindingFlags.NonPublic Or _
            Reflection.BindingFlags.Static Or _
            Reflection.BindingFlags.FlattenHierarchy)
        For Each info As System.Reflection.PropertyInfo In property_infos
            Dim fieldname As String = info.Name
            Dim properties = info.PropertyType.Attributes.ToString
            Dim objTGPHelper As New TGPResources.TGPHelper
            If info.CanRead Then
                properties += " CanRead"
            End If
            If info.CanWrite Then
                properties += " CanWrite"
            End If
            Dim Description As String = ""
            ' Only Dictionary_Maintenance gets the detailed walk: from its type's methods to the
            ' fifth method (index 4), then to its return type and that type's declared methods.
            ' Each method's return type name and table display name go into TextBox1. Picking
            ' index 4 depends on the order GetMethods returns.
            If fieldname = "Dictionary_Maintenance" Then
                Description = "Console History of method"
                prop = info
                prop = info
                prop = CType(prop.PropertyType, System.Reflection.TypeInfo)
                prop = CType(prop.GetMethods, System.Reflection.MethodInfo())
                prop = CType(prop(4), System.Reflection.MethodInfo)
                prop = CType(prop.ReturnParameter, System.Reflection.ParameterInfo)
                prop = CType(prop.ParameterType, System.Reflection.TypeInfo)
                prop = CType(prop, System.Reflection.TypeInfo).DeclaredMethods
                Description = "Console History of " + fieldname + vbCrLf
                For Each propertyitem As Object In prop
                    Description += CallByName(propertyitem.ReturnParameter.ParameterType, StringTable.ReadString(111760), CallType.Get).ToString + StringTable.ReadString(863179) + objTGPHelper.GetTableDisplayName(CallByName(propertyitem.ReturnParameter.ParameterType, StringTable.ReadString(111760), CallType.Get).ToString, 0) + vbCrLf
                Next
                TextBox1.Text = Description
                PropertyGrid1.SelectedObject = DictionaryAddIn.DGPForm
            End If

            ' The description comes from the first custom attribute's first constructor argument.
            ' This requires every readable non-array property to carry such an attribute, since
            ' there is no Try here.
            Dim defValue As Object
            If Not info.PropertyType.IsArray Then
                If info.CanRead Then
                    defValue = info.CustomAttributes(0).ConstructorArguments(0).Value
                Else
                    defValue = StringTable.ReadString(4180330)
                End If
                If defValue Is Nothing Then
                    Description = "nothing"
                Else
                    Description = defValue.ToString
                End If
            Else
                fieldname = fieldname + StringTable.ReadString(4180350)
                Description = "past arrays"
            End If
            index += 1
            AddItemLVW(lvwProperties, index, fieldname, info.PropertyType.ToString, properties, Description)

        Next
        ' A width of -2 tells the ListView to autosize each column to the wider of its header and
        ' its contents.
        For i As Integer = 0 To lvwProperties.Columns.Count - 1
            lvwProperties.Columns(i).Width = -2
        Next
        ' The form width becomes the sum of the column widths plus 30 pixels; the height is kept.
        Dim TotalWidth As Integer = 30
        For i As Integer = 0 To lvwProperties.Columns.Count - 1
            TotalWidth += lvwProperties.Columns(i).Width
        Next

        Me.Size = New Size(TotalWidth, Me.Size.Height)


    End Sub
    ''' <summary>
    ''' The first column holds ItemNum, and each extra argument becomes a subitem in order, matching
    ''' the columns added in Button2_Click.
    ''' </summary>
    Private Sub AddItemLVW(ByVal LVW As ListView, ByVal ItemNum As String, ByVal ParamArray args() As String)
        Dim li As ListViewItem = LVW.Items.Add(ItemNum)
        For i As Integer = args.GetLowerBound(0) To args.GetUpperBound(0)
            li.SubItems.Add(args(i))
        Next
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

    End Sub

    ''' <summary>
    ''' Shows the field names that TGPHelper returns for a string-table table name, followed by a
    ''' string-table suffix.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim Helper = New TGPResources.TGPHelper
        TextBox1.Text = Helper.GetTableFieldNames(StringTable.ReadString(4180370), 0) + StringTable.ReadString(4180419)


    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

    End Sub

    ''' <summary>
    ''' Walks the public properties of the Forms object and reports each open form with its changed
    ''' state. A name is skipped if it already appears anywhere in msg, which grows only with
    ''' exception notes. For example, after a failure on "Foo", a later property named "Fo" would
    ''' also be skipped.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        TextBox1.Text += Now.ToString & vbCrLf
        Dim msg As String = "Postive and positive equals negative " + vbCrLf
        Dim allForms As Microsoft.Dexterity.Applications.Dynamics.DynamicsForms = Microsoft.Dexterity.Applications.Dynamics.Forms
        For Each pi As Reflection.PropertyInfo In allForms.GetType().GetProperties
            Dim propertyName As String = pi.Name
            Dim ctlId As String = pi.Name
            If msg.Contains(ctlId) = False Then
                Dim formProperty As Reflection.PropertyInfo = allForms.GetType.GetProperty(propertyName)
                If formProperty IsNot Nothing Then
                    Dim DexWindow As Microsoft.Dexterity.Bridge.FormProxy
                    Try
                        ' Reading some form properties throws TargetInvocationException. That name
                        ' is recorded in msg and the loop moves on to the next property.
                        DexWindow = formProperty.GetValue(allForms)
                    Catch ex As System.Reflection.TargetInvocationException
                        msg += "F" + "An exception occured (as expected on inproper window containers as part of recording initialization, winform =" + ctlId
                        Continue For
                    End Try

                    ' Only open forms are written, each with its IsChanged state.
                    Dim bOpen As Boolean = DexWindow.IsOpen()
                    If bOpen Then
                        Dim bChanged As Boolean = DexWindow.IsChanged
                        Dim aMsg As String = String.Format("'{0}' Open {1},isChanged {2} " + vbCrLf, ctlId, bOpen, bChanged)
                        TextBox1.Text += aMsg + vbCrLf
                    End If
                End If
            End If
        Next
        ' A separator and then the collected exception notes are appended after the open-form
        ' lines, followed by the finish time.
        TextBox1.Text += vbCrLf + "-----" + vbCrLf
        TextBox1.Text += msg + vbCrLf
        TextBox1.Text += Now.ToString & vbCrLf
    End Sub
End Class

End Namespace
