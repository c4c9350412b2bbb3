' Widens a host window to make room for a side panel form, and later narrows it again.
' CO_ExtendWindow checks the enablement flags, reads the host rectangle into the shared CO_r, and
' optionally widens the host and makes the panel its child (dock mode). It then positions and
' shows the panel and records the extended status; if the panel is already visible it hands off to
' CO_RestoreWindow instead. CO_RestoreWindow undoes the widening and closes the panel, while
' CO_DisconnectWindow only undoes the widening. All three take the panel ByRef, and the shared
' CO_EWExtending flag keeps two extensions from overlapping.
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Toggles the panel for the host window titled pScreenTitle: a visible panel is removed
    ''' through CO_RestoreWindow, otherwise a new or reused panel is sized from CO_advGetElasticSize
    ''' and shown beside or inside the host. Errors are logged, or shown for one known message, and
    ''' never rethrown.
    ''' </summary>
    Public Shared Sub CO_ExtendWindow(ByVal pScreenTitle As String, ByRef frmElastic As CO_advTitaniumGP_frmElastic)
        Dim CO_NewWidth As Integer
        Dim vReturn As Boolean
        Dim CO_oMessage As CO_advTitaniumGP_frmElasticMsg
        Dim mhwnd As IntPtr
        Dim CO_X As Integer
        Dim CO_rRet As Boolean
        Dim CO_height As Integer
        Dim CO_width As Integer
        Dim ra() As String
        Dim rb As String
        Dim CO_OwnsFlag As Boolean = False
        CO_oMessage = New CO_advTitaniumGP_frmElasticMsg()
        vReturn = False
        CO_NewWidth = 0
        Try
            CO_advTitaniumGP_TitaniumGP.CO_DebugWindow(CO_DBG_Start, pScreenTitle, CO_DBG_ElasticWin)
            ' Each disabled or restricted state ends with a message and no window changes.
            If (CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = CO_Enabled.DISABLED Or CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = CO_Enabled.DISABLED) Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Elastic_no_Admin_Esteem, CO_DIC_Warning, CO_ADV_Response_OK, CO_Msg_Warning, CO_Admin_ClientID_Question, Color.Red, CO_DBG_ElasticWin)
            ElseIf (CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP) Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Elastic_no_Admin, CO_DIC_Information, CO_ADV_Response_OK, CO_Msg_Information, "", Nothing, CO_DBG_ElasticWin)
            ElseIf (CO_advTitaniumGP_TitaniumGP.CO_FreeVersion) Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Elastic_not_Avaible, CO_DIC_Information, CO_ADV_Response_OK, CO_Msg_Information, "", Nothing, CO_DBG_ElasticWin)
            Else
                If Not frmElastic Is Nothing Then
                    If frmElastic.Visible Then
                        CO_RestoreWindow(pScreenTitle, frmElastic)
                        Exit Sub
                    End If
                    CO_NewWidth = frmElastic.CO_ElasticWidth
                End If
                If CO_IsWindowExtended(frmElastic) Or CO_IsWindowsExtended(pScreenTitle) Then
                    Exit Sub
                End If
                ' Guards against a second extension starting while one is running. Both Finally
                ' blocks reset the flag to False once this call has set it.
                If CO_advTitaniumGP_TitaniumGP.CO_EWExtending Then
                    Exit Sub
                End If
                CO_advTitaniumGP_TitaniumGP.CO_EWExtending = True
                ' Marks that this call set CO_EWExtending, so the outer Finally clears it only in
                ' that case.
                CO_OwnsFlag = True
                CO_NewWidth = CO_advGetElasticSize(pScreenTitle)
                CO_advTitaniumGP_TitaniumGP.CO_DebugWindow(CO_DBG_Start, "elastic width: " & CO_NewWidth.ToString, CO_DBG_ElasticWin)
                mhwnd = CO_advTitaniumGP_TitaniumGP.CO_GetWindowHandle(pScreenTitle)
                Try
                    ' CO_r is shared, not local, and later sizing reads it; if the read fails or
                    ' user32 is missing, CO_rRet stays False and the panel placement block is
                    ' skipped.
                    CO_rRet = CO_advTitaniumGP_TitaniumGP.CO_GetWindowRect(mhwnd, CO_r)
                    CO_advTitaniumGP_TitaniumGP.CO_DebugWindow(CO_DBG_Start, CO_DBG_CallBringWindowTop, CO_DBG_ElasticWin)
                    CO_X = CO_advTitaniumGP_TitaniumGP.CO_BringWindowToTop(mhwnd)
                Catch ex As DllNotFoundException
                    ' Where the platform has no user32 the host window's place is not known.
                Catch ex As EntryPointNotFoundException
                End Try
                ' Dock mode is on only when the per-user setting for this screen is exactly the
                ' string "true"; any other value means floating.
                If (CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("PSTitaniumActiveWindow", pScreenTitle, Dynamics.Globals.UserId.Value, "", False, False) = "true") = True Then
                    vReturn = True
                Else
                    vReturn = False
                End If
                CO_advTitaniumGP_TitaniumGP.CO_DebugWindow(CO_DBG_Start, "dock mode: " & vReturn.ToString, CO_DBG_ElasticWin)
                CO_width = CO_r.CO_right - CO_r.CO_left
                CO_height = CO_r.CO_bottom - CO_r.CO_top
                ' Example: a host 800 wide with a 300 extension becomes 1100 - CO_DockSpaceSB
                ' wide, keeping left, top and height. CO_r is not re-read, so later uses of
                ' CO_r.CO_Width still see 800.
                If vReturn Then
                    CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(mhwnd, CO_r.CO_left, CO_r.CO_top, (CO_r.CO_Width() + CO_NewWidth - CO_DockSpaceSB), CO_r.CO_Height(), 1)
                End If
                ' In the web client a message form is shown just right of the host while the panel
                ' is built, and DoEvents lets it paint first. It is closed after the tabs are
                ' shown on success, or in the inner Finally otherwise.
                If CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True Then
                    ' locate the dynmic's ad on the tgp window
                    CO_oMessage.Left = CO_r.CO_left + CO_r.CO_Width() + (CO_NewWidth / CO_oMessageWidthDiv) - (CO_oMessage.Width / CO_oMessageHorRight) - CO_oMessageAdjX
                    If CO_height > CO_r.CO_top + CO_oMessageAdjY + CO_oMessage.Height Then
                        CO_oMessage.Top = CO_r.CO_top + CO_oMessageAdjY
                    Else
                        CO_oMessage.Top = CO_r.CO_top + CO_oMessageAdjY
                    End If
                    CO_oMessage.Show()
                    Application.DoEvents()
                End If
                Try
                    ' A missing or disposed panel is replaced with a new one, and because the
                    ' parameter is ByRef the caller's variable receives it.
                    If frmElastic Is Nothing Then
                        frmElastic = New CO_advTitaniumGP_frmElastic()
                    End If
                    If frmElastic.IsDisposed = True Then
                        frmElastic = New CO_advTitaniumGP_frmElastic()
                    End If
                    frmElastic.CO_pScreenTitle = pScreenTitle
                    frmElastic.Text = CO_WinMove & pScreenTitle
                    frmElastic.CO_ParentHwnd = mhwnd
                    If CO_advTitaniumGP_TitaniumGP.CO_HasRibbon Then
                        ' With a ribbon the layout value comes from the ECConnectScreenCode
                        ' setting, otherwise from ScreenID.
                        rb = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("ECConnectScreenCode", pScreenTitle, Dynamics.Globals.UserId.Value.ToString, "", False, False)
                    Else
                        rb = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("ScreenID", pScreenTitle, Dynamics.Globals.UserId.Value.ToString, "", False, True)
                    End If
                    ' Only a value containing "px" carries offsets, and it needs at least five
                    ' comma-separated fields; fields 1 to 4 give left, top, width and height, and
                    ' field 0 is ignored. Val reads the leading number, so "S,10,-5,40,20px" gives
                    ' 10, -5, 40 and 20. Shorter values keep the panel's existing offsets.
                    If rb.Contains("px") Then
                        ' height in pixel setting
                        ra = rb.Split(","c)
                        If Not (ra.Length < 5) Then
                            frmElastic.CO_AdjLeft = Val(ra(1))
                            frmElastic.CO_AdjTop = Val(ra(2))
                            frmElastic.CO_AdjWidth = Val(ra(3))
                            frmElastic.CO_AdjHeight = Val(ra(4))
                        End If
                    End If
                    ' Docked, the panel becomes a child of the host, so the coordinates are
                    ' relative to the host window. Floating, they are screen coordinates just
                    ' right of the host. The left, top and height adjustments apply only when
                    ' docked, while the width adjustment always applies.
                    ' A host window whose rectangle could not be read leaves the panel at its own size and place.
                    If CO_rRet Then
                        If vReturn Then
                            ' CO_r still holds the pre-widening width, so in the example the
                            ' panel's left edge sits at 800 - CO_DockSpaceSB inside the host,
                            ' where the added strip begins.
                            frmElastic.Left = CO_r.CO_Width - CO_DockSpaceSB + frmElastic.CO_AdjLeft
                            frmElastic.Top = CO_DockNudge + frmElastic.CO_AdjTop
                            frmElastic.Height = CO_r.CO_Height - CO_DockSpaceSB + frmElastic.CO_AdjHeight
                        Else
                            frmElastic.Left = CO_r.CO_left + CO_r.CO_Width()
                            frmElastic.Top = CO_r.CO_top + CO_DockNudge
                            frmElastic.Height = CO_r.CO_Height - CO_DockSpaceSB
                        End If
                        ' In both modes the width follows the extension size: CO_NewWidth -
                        ' CO_WindowWidthAdd plus the width offset.
                        frmElastic.Width = CO_NewWidth - CO_WindowWidthAdd + frmElastic.CO_AdjWidth
                    End If
                    ' CO_RestoreWindow and CO_DisconnectWindow subtract CO_ElasticWidth from the
                    ' host, so it must equal the width used here for the host to return to its old
                    ' size.
                    frmElastic.CO_ElasticWidth = CO_NewWidth
                    frmElastic.CO_InDockmode = vReturn
                    frmElastic.CO_WindowOffset = CO_WindowsOffset
                    ' The bounds recorded here are the ones in effect after all sizing, including
                    ' when an unreadable rectangle left the panel at its own bounds.
                    frmElastic.CO_CurPosLeft = frmElastic.Left
                    frmElastic.CO_CurPosTop = frmElastic.Top
                    frmElastic.CO_CurPosWidth = frmElastic.Width
                    frmElastic.CO_CurPosHeight = frmElastic.Height
                    CO_ShowTabs(frmElastic)
                    If CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True Then
                        CO_oMessage.Close()
                    End If
                    frmElastic.WindowState = FormWindowState.Normal
                    frmElastic.CO_lblChanged.Visible = False
                    ' CO_AllowChangeWindowStatus is raised only around the reparenting and Show,
                    ' then lowered again.
                    CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = True
                    If vReturn Then
                        ' In dock mode reparenting happens before Show, so the panel first appears
                        ' already inside the host.
                        CO_advTitaniumGP_TitaniumGP.CO_SetParent(frmElastic.Handle, mhwnd)
                    End If
                    frmElastic.Show()
                    CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False
                    ' The extended status for the title is recorded only after the panel is shown,
                    ' so an earlier failure leaves it unchanged.
                    CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowsExtendedStatus(pScreenTitle)
                    ' Clearing the reference tells the Finally that the message form is already
                    ' closed.
                    CO_oMessage = Nothing
                    ' Focus goes back to the host if showing the panel took it away.
                    If CO_advTitaniumGP_TitaniumGP.CO_GetActiveWindow() <> mhwnd Then
                        CO_advTitaniumGP_TitaniumGP.CO_SetFocus(mhwnd)
                    End If

                Catch ex As Exception
                    ' Only exceptions whose message contains CO_Actions_not_possible1 reach the
                    ' user; all others end silently with the Finally.
                    If ex.Message.Contains(CO_Actions_not_possible1) Then
                        Dim vBox As DialogResult = MessageBox.Show(ex.Message, CO_DBG_Warning, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Finally
                    ' Closes the web-client message form if the build failed before closing it,
                    ' then clears CO_EWExtending.
                    If CO_oMessage IsNot Nothing AndAlso Not CO_oMessage.IsDisposed Then
                        CO_oMessage.Close()
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_EWExtending = False
                End Try
            End If
            ' Leaving through Exit Sub inside the Try still runs the outer Finally.
            Exit Sub
        Catch ex1 As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_DBG_Error_Occured, pScreenTitle, "", ex1.Message)
        Finally
            ' A call turned away because another extension was running never set the flag, so it
            ' leaves the running extension's guard in place.
            If CO_OwnsFlag Then
                CO_advTitaniumGP_TitaniumGP.CO_EWExtending = False
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Removes an extended panel from the host titled pScreenTitle. Nothing happens when the panel
    ''' is Nothing or not extended, when it is hidden, or when the host rectangle cannot be read,
    ''' and all errors are swallowed.
    ''' </summary>
    Public Shared Sub CO_RestoreWindow(ByVal pScreenTitle As String, ByRef frmElastic As CO_advTitaniumGP_frmElastic)
        Dim mhwnd As IntPtr
        Dim CO_X As Integer
        Dim CO_rRet As Boolean
        Dim CO_height As Integer
        Dim CO_width As Integer
        Try
            If frmElastic Is Nothing Then
                Exit Sub
            End If
            If Not CO_IsWindowExtended(frmElastic) Then
                ' hier muss es beenden!!!!!
                Exit Sub
            End If
            mhwnd = CO_advTitaniumGP_TitaniumGP.CO_GetWindowHandle(pScreenTitle)
            CO_rRet = CO_advTitaniumGP_TitaniumGP.CO_GetWindowRect(mhwnd, CO_r)
            CO_X = CO_advTitaniumGP_TitaniumGP.CO_BringWindowToTop(mhwnd)
            If CO_rRet Then
                If Not frmElastic Is Nothing Then
                    If frmElastic.Visible Then
                        ' The host is narrowed only when the panel is borderless. Example: the
                        ' host widened from 800 by 300 is 1100 - CO_DockSpaceSB wide, and 1100 -
                        ' CO_DockSpaceSB - 300 + CO_DockSpaceSB gives 800 back. A bordered panel
                        ' is closed without resizing the host.
                        If frmElastic.FormBorderStyle = FormBorderStyle.None Then
                            CO_width = CO_r.CO_right - CO_r.CO_left
                            CO_height = CO_r.CO_bottom - CO_r.CO_top
                            Dim CO_rRet2 As Boolean = CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(mhwnd, CO_r.CO_left, CO_r.CO_top, CO_r.CO_Width - frmElastic.CO_ElasticWidth + CO_DockSpaceSB, CO_r.CO_Height, 1)
                        End If
                        frmElastic.Close()
                        ' The status is cancelled after Close, so the title counts as extended
                        ' until the panel is gone.
                        CO_CancelWindowsExtendedStatus(pScreenTitle)
                    End If
                End If
            End If
        Catch eg As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Narrows the host by the panel's CO_ElasticWidth the same way as CO_RestoreWindow, but
    ''' whatever the panel's border style. It leaves the panel open and its extended status set,
    ''' with the same early exits and swallowed errors.
    ''' </summary>
    Public Shared Sub CO_DisconnectWindow(ByVal pScreenTitle As String, ByRef frmElastic As CO_advTitaniumGP_frmElastic)
        Dim mhwnd As IntPtr
        Dim CO_X As Integer
        Dim CO_rRet As Boolean
        Dim CO_height As Integer
        Dim CO_width As Integer
        Try
            If frmElastic Is Nothing Then
                Exit Sub
            End If
            If Not CO_IsWindowExtended(frmElastic) Then
                ' hier muss es beenden!!!!!
                Exit Sub
            End If
            mhwnd = CO_advTitaniumGP_TitaniumGP.CO_GetWindowHandle(pScreenTitle)
            CO_rRet = CO_advTitaniumGP_TitaniumGP.CO_GetWindowRect(mhwnd, CO_r)
            CO_X = CO_advTitaniumGP_TitaniumGP.CO_BringWindowToTop(mhwnd)
            If CO_rRet Then
                If Not frmElastic Is Nothing Then
                    If frmElastic.Visible Then
                        CO_width = CO_r.CO_right - CO_r.CO_left
                        CO_height = CO_r.CO_bottom - CO_r.CO_top
                        Dim CO_rRet2 As Boolean = CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(mhwnd, CO_r.CO_left, CO_r.CO_top, CO_r.CO_Width - frmElastic.CO_ElasticWidth + CO_DockSpaceSB, CO_r.CO_Height, 1)
                    End If
                End If
            End If
        Catch eg As Exception

        End Try
    End Sub
End Class
End Namespace
