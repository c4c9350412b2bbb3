' Builds and refreshes the add-in's system-tray icon and its context menu, and attaches the
' add-in's handlers to host-application forms for three optional modules. ShowTrayIcon fills the
' shared TrayMenu once and calls UpdateFlagsMenu, which does nothing until that menu has items, so
' ShowTrayIcon must run first. The flag menu item's MouseEnter drives UpdateTrayToolTip, which
' formats a countdown from GetTimeUntilDayClose. The Hook methods store the form and window
' references they resolve in shared fields, and register menu and event handlers only when the
' matching feature flags are set.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Bridge
Imports System.Drawing.Bitmap
Imports System.ServiceModel
Imports System.Threading
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class DictionaryAddIn
    Implements IDexterityAddIn

    ''' <summary>
    ''' A new NotifyIcon is built on every call, but the shared TrayMenu keeps its items across
    ''' calls. When showBalloon is set, the balloon title, text and icon are set here; nothing in
    ''' this method displays the balloon.
    ''' </summary>
    Public Shared Sub ShowTrayIcon(Optional ByVal showBalloon As Boolean = True)

        ' The old icon's handlers are removed before it is disposed, matching the AddHandler calls
        ' at the end, so repeated calls leave only the new icon wired to the static handlers.
        If TrayIcon IsNot Nothing Then
            RemoveHandler TrayIcon.DoubleClick, AddressOf ShowLogForm
            RemoveHandler TrayIcon.Click, AddressOf ShowMenuAtMouse
            TrayIcon.Dispose()
        End If
        TrayIcon = Nothing
        TrayIcon = New NotifyIcon

        'Add control Menu Items
        TrayMenu.ShowItemToolTips = True
        Try
            ' Items are added only while the menu is empty, so a second call reuses the existing
            ' items instead of duplicating them.
            If TrayMenu.Items.Count = 0 Then
                Dim menuItem As ToolStripItem
                menuItem = TrayMenu.Items.Add(StringTable.ReadString(108101))
                TrayMenu.Items.Add(StringTable.ReadString(107672), ImageResources.TBitmap, AddressOf ShowMainForm)


                ' Index 1 is the item added just above with the main-form handler, so it is the
                ' one shown in bold; adding an item before it would move the bold style to a
                ' different entry.
                TrayMenu.Items.Item(1).Font = New Font(StringTable.ReadString(17123), 11, FontStyle.Bold)
                TrayMenu.Items.Add(StringTable.ReadString(108101))

                ' These entries depend on feature flags, so the positions of later items vary. The
                ' code below finds items by their text, not by index.
                If LookupMenuEnabled Then menuItem = TrayMenu.Items.Add(StringTable.ReadString(91943), ImageResources.Field_Lookup, AddressOf ShowDockedForm)
                If DynamicTabEnabled Then menuItem = TrayMenu.Items.Add(StringTable.ReadString(108104), ImageResources.tab_page_dynamic, AddressOf ShowAboutForm)

                menuItem = TrayMenu.Items.Add(StringTable.ReadString(108127), ImageResources.tab_icon_extension, AddressOf ShowHelpForm)
                menuItem = TrayMenu.Items.Add(StringTable.ReadString(108154), ImageResources.tab_icon_favourites, AddressOf ShowMainFormAndRefresh)
                menuItem = TrayMenu.Items.Add(StringTable.ReadString(108187), ImageResources.tab_icon_favourites, AddressOf ShowMessage)

                ' Called after the items above exist, because UpdateFlagsMenu returns at once on
                ' an empty menu; this places any new flag item in this spot in the list.
                UpdateFlagsMenu()

                menuItem = TrayMenu.Items.Add(StringTable.ReadString(108101))
                menuItem = TrayMenu.Items.Add(StringTable.ReadString(108196), ImageResources.tab_icon_info, AddressOf ShowOptionsForm)
            End If
            TrayIcon.Icon = ImageResources.TIconOne
            ' Attaches the shared menu to the new icon, so all icons created by this method show
            ' the same menu.
            If TrayIcon.ContextMenuStrip Is Nothing Then
                TrayIcon.ContextMenuStrip = TrayMenu
            End If
            TrayIcon.Visible = True
            If showBalloon Then
                TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                Dim firstName As String
                ' The client name is upper-cased and trimmed before the compare, so it matches
                ' only table entries stored in upper case. Otherwise the greeting uses the first
                ' space-separated word of the host user name in proper case, e.g. "ab cd" gives
                ' "Ab".
                If (ClientName.ToUpper.Trim() = StringTable.ReadString(108231) Or ClientName.ToUpper.Trim() = StringTable.ReadString(108236)) Then
                    firstName = StringTable.ReadString(108247)
                Else
                    firstName = StrConv(Dynamics.Globals.UserName.Value.ToString.Split(" "c)(0), vbProperCase)
                End If

                TrayIcon.BalloonTipTitle = StringTable.ReadString(108274)
                TrayIcon.BalloonTipText = StringTable.ReadString(108297)
                If LookupHandlers.LookupValue2(StringTable.ReadString(108356), StringTable.ReadString(9819), ClientName, "", False, False) = StringTable.ReadString(89498) Then
                    ' Hour bands: before 10, from 14 through 17, and 18 or later. Hours 10 to 13
                    ' keep the default text set above. For example, 17:45 falls in 14 To 17, and
                    ' 18:00 falls in the last band.
                    Select Case Date.Now.Hour
                        Case Is < 10
                            TrayIcon.BalloonTipText = StringTable.ReadString(108389) & firstName
                        Case 14 To 17
                            TrayIcon.BalloonTipText = StringTable.ReadString(108416) & firstName
                        Case Is > 17
                            TrayIcon.BalloonTipText = StringTable.ReadString(108447) & firstName
                    End Select
                End If
            End If
            ' Click handlers are added only after all setup succeeds. An exception earlier in the
            ' Try leaves the new icon visible or hidden without them.
            AddHandler TrayIcon.DoubleClick, AddressOf ShowLogForm
            AddHandler TrayIcon.Click, AddressOf ShowMenuAtMouse
        Catch ex As Exception
            WriteSessionLog(StringTable.ReadString(108474), StringTable.ReadString(108511), StringTable.ReadString(108082) & AppContext.VbFileServices.Name, ex.Message)
            Dim res = MessageBox.Show(ex.Message, StringTable.ReadString(108524))
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a single flag item in step with the flag state. It needs FlagBit11, FlagsRoleAllowed
    ''' and FlagsMenuEnabled to all be set. It updates a matching item in place, or adds one when
    ''' none is found.
    ''' </summary>
    Public Shared Sub UpdateFlagsMenu()

        Try
            If TrayMenu.Items.Count = 0 Then
                Exit Sub
            End If

            Dim menuItem As Windows.Forms.ToolStripMenuItem
            Dim exists As Boolean = False
            If FlagBit11 And FlagsRoleAllowed Then
                If FlagsMenuEnabled Then
                    For Each item As Object In TrayMenu.Items
                        ' This is an exact type match, so separators, plain items and any
                        ' subclasses of ToolStripMenuItem are skipped.
                        If item.GetType Is GetType(ToolStripMenuItem) Then
                            menuItem = item
                            ' Either of the two texts counts as the flag item, so it is found
                            ' whichever state it was last set to.
                            If menuItem.Text = StringTable.ReadString(108565) Or menuItem.Text = StringTable.ReadString(108610) Then
                                exists = True
                                ' The item shows green only when ShowGreenFlag is set and
                                ' FlagsSuppressed is not; any other combination shows white.
                                If ShowGreenFlag And FlagsSuppressed = False Then
                                    menuItem.Text = StringTable.ReadString(108565)
                                    menuItem.Image = ImageResources.tab_flag_green
                                Else
                                    menuItem.Text = StringTable.ReadString(108610)
                                    menuItem.Image = ImageResources.tab_flag_white
                                End If
                            End If
                        End If
                    Next
                    ' A newly added item starts with the green text and image. Later calls set its
                    ' state from the current flags.
                    If exists = False Then
                        ' its tool tip tells the flag's state and the time left to the day close when the mouse comes over it
                        AddHandler TrayMenu.Items.Add(StringTable.ReadString(108565), ImageResources.tab_flag_green, AddressOf OpenRemoteControlConfig).MouseEnter, AddressOf UpdateTrayToolTip
                    End If
                End If
            End If
        Catch ex As Exception
            WriteSessionLog(StringTable.ReadString(92019), StringTable.ReadString(108657), StringTable.ReadString(108674), ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The close time is DayCloseTime plus the timer's interval. If that time has passed, or
    ''' anything throws, the method returns the default string, which UpdateTrayToolTip compares
    ''' against.
    ''' </summary>
    Public Shared Function GetTimeUntilDayClose() As String
        Dim secondsToClose As Integer = 0
        Dim returnStr As String = StringTable.ReadString(108685)

        Try
            Dim closeTime As DateTime = DayCloseTime.AddMilliseconds(tmrDayClose.Interval)
            ' The "/" division produces a Double, which is rounded into the Integer. For example,
            ' 90,600 ms gives 90.6 and then 91 seconds. More than Int32.MaxValue milliseconds
            ' (about 24.8 days) overflows in CInt; the exception is caught and the default string
            ' is returned.
            secondsToClose = (CInt(closeTime.Subtract(DateTime.Now).TotalMilliseconds) / 1000)

            If secondsToClose < 0 Then

            Else

                Dim ts As TimeSpan = TimeSpan.FromSeconds(secondsToClose)
                ' The duration's ticks are counted from 1 January of year 1, so durations of a day
                ' or more move into the date part. For example, 26 hours becomes the second day at
                ' 02:00.
                Dim dtDateTime As DateTime = New DateTime(ts.Ticks)
                returnStr = dtDateTime.ToString(StringTable.ReadString(108702))
            End If
        Catch ex As Exception

        End Try

        Return returnStr

    End Function

    ''' <summary>
    ''' The MouseEnter handler for the flag item. It rebuilds the tooltip on each hover so the
    ''' countdown is current, and picks the subtitle from ShowGreenFlag alone.
    ''' </summary>
    Private Shared Sub UpdateTrayToolTip(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As ToolStripItem = sender

        Dim tipText As String
        Try
            Dim dcTitle As String = StringTable.ReadString(108719)
            Dim dcSubTitle As String
            If ShowGreenFlag = False Then
                dcSubTitle = StringTable.ReadString(108748)
            Else
                dcSubTitle = StringTable.ReadString(108765)
            End If
            tipText = dcTitle & dcSubTitle

            ' The countdown is added only when a real value comes back. It is computed again for
            ' the text, so the two calls can differ slightly.
            If GetTimeUntilDayClose() <> StringTable.ReadString(108685) Then
                tipText = tipText & StringTable.ReadString(108780) & GetTimeUntilDayClose().ToString & StringTable.ReadString(108849)
            End If

            item.ToolTipText = tipText
        Catch ex As Exception
            tipText = ""
        End Try
    End Sub

    ''' <summary>
    ''' Allows only one instance of the config form: it creates and shows one if none is open,
    ''' otherwise it activates and raises the first open instance.
    ''' </summary>
    Private Shared Sub OpenRemoteControlConfig(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim remoteControlForm As daltaDex.frmTGPRemoteControlUserConfig
            If Not System.Windows.Forms.Application.OpenForms.OfType(Of daltaDex.frmTGPRemoteControlUserConfig).Any Then
                remoteControlForm = New daltaDex.frmTGPRemoteControlUserConfig
                remoteControlForm.Show()
            Else
                Windows.Forms.Application.OpenForms.OfType(Of daltaDex.frmTGPRemoteControlUserConfig).First.Activate()
                Windows.Forms.Application.OpenForms.OfType(Of daltaDex.frmTGPRemoteControlUserConfig).First.BringToFront()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' The form and window are cached when the feature is enabled, but handlers are added only when
    ''' menu handlers are also allowed. AddHandler does not check for earlier subscriptions, so each
    ''' call adds another set.
    ''' </summary>
    Public Shared Sub HookCustomerNotes()
        Try
            If CustomerNotesEnabled Then
                CustomerNotesForm = VelveTiaCollections.Forms.CnCustomerNotes
                CustomerNotesWindow = CustomerNotesForm.CustomerNotesMain
            End If

            If CustomerNotesEnabled And CanAddMenuHandlers Then
                CustomerNotesMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnCustomerLookup)
                CustomerNotesForm.AddMenuHandler(CustomerNotesMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                ' Changing the customer number and validating it both run the same refresh
                ' handler.
                AddHandler CustomerNotesWindow.CustomerNumber.Change, AddressOf FormEventHandlers.RefreshCustomerWindow
                AddHandler CustomerNotesWindow.CustomerNumber.ValidateAfterOriginal, AddressOf FormEventHandlers.RefreshCustomerWindow
                AddHandler CustomerNotesWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleReceiptEntered
                AddHandler CustomerNotesWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnCnCustomerNotesClose
            End If

        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108852) & ex.Message, StringTable.ReadString(108010))
        End Try

    End Sub

    ''' <summary>
    ''' All three blocks require FixedAssetsEnabled, so the second and third blocks can use the form
    ''' fields set in the first.
    ''' </summary>
    Public Shared Sub HookFixedAssets()
        Try
            If FixedAssetsEnabled Then
                GeneralMaintenanceForm = FixedAssets.Forms.FaGeneralMaintenance
                GeneralMaintenanceWindow = GeneralMaintenanceForm.FaGeneralMaintenance
                BookMaintenanceForm = FixedAssets.Forms.FaBookMaintenance
                BookMaintenanceWindow = BookMaintenanceForm.FaBookMaintenance
                GeneralLookupForm = FixedAssets.Forms.FaGeneralLookup
                ' This runs before the lookup's own select logic, so the add-in sees the chosen
                ' asset first.
                AddHandler GeneralLookupForm.FaGeneralLookup.SelectButton.ClickBeforeOriginal, AddressOf LookupHandlers.ReturnAssetId
            End If

            If FixedAssetsEnabled And CanAddMenuHandlers Then
                FaGeneralMaintenanceMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadAssetDistributions)
                GeneralMaintenanceForm.AddMenuHandler(FaGeneralMaintenanceMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                GeneralMaintenanceForm = FixedAssets.Forms.FaGeneralMaintenance
                GeneralMaintenanceWindow = GeneralMaintenanceForm.FaGeneralMaintenance
                AddHandler GeneralMaintenanceWindow.AssetClassId.Change, AddressOf FormEventHandlers.ExportAsset
                AddHandler GeneralMaintenanceWindow.AssetId.Change, AddressOf FormEventHandlers.ExportAsset
                AddHandler GeneralMaintenanceWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseFifthWindow
                AddHandler GeneralMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandlePoEntered
            End If

            ' Adds the same two paste menu entries to both the general and book maintenance forms,
            ' each with its own stored handler.
            If FixedAssetsEnabled And DeferredFlag Then
                FaGeneralMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteAssetGeneral)
                GeneralMaintenanceForm.AddMenuHandler(FaGeneralMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))

                FaBookMenuHandler = New EventHandler(AddressOf ClickHandlers.PasteAssetBook)
                BookMaintenanceForm.AddMenuHandler(FaBookMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))

            End If
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108935) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' Everything here needs both the module flag and permission to add menu handlers; otherwise
    ''' the shared fields stay unset.
    ''' </summary>
    Public Shared Sub HookAnalyticalAccounting()
        Try
            If AnalyticalAccountingEnabled And CanAddMenuHandlers Then
                DimensionCodeForm = AnalyticalAccounting.Forms.AaTrxDimensionCodeMnt
                DimensionCodeWindow = DimensionCodeForm.Main
                AaTrxMenuHandler = New EventHandler(AddressOf FormEventHandlers.LoadAnalysisDimensions)
                DimensionCodeForm.AddMenuHandler(AaTrxMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                AddHandler DimensionCodeWindow.AaTrxDim.Change, AddressOf FormEventHandlers.ExportDimension
                AddHandler DimensionCodeWindow.AaTrxDimCode.Change, AddressOf FormEventHandlers.ExportDimension

                ' Change on SaveRecord runs the entry handler, and ValidateBeforeOriginal runs the
                ' confirm handler ahead of the host's own validation.
                AddHandler DimensionCodeWindow.SaveRecord.Change, AddressOf FormEventHandlers.OnDimensionCodeEntered
                AddHandler DimensionCodeWindow.SaveRecord.ValidateBeforeOriginal, AddressOf FormEventHandlers.OnDimensionCodeConfirmed
                AddHandler DimensionCodeWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseFourthWindow
                AddHandler DimensionCodeWindow.OpenAfterOriginal, AddressOf FormEventHandlers.HandleInvoiceEntered
            End If

        Catch ex As Exception
            Dim res = MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub
End Class
End Namespace
