' Opens, closes, resizes and docks a side panel (a daltaDex.frmElastic) next to a host window that
' is found from a screen title. OpenRecordForm picks the panel for a title, shows it through
' ShowElasticWindow, and then calls OpenSpecs when the host's id field holds a value.
' ShowElasticWindow acts as a toggle: a visible panel is closed, and otherwise the host is widened
' by the panel width less 10, the panel is placed and filled, and then shown. CloseElasticWindow
' and RefreshElasticWindow narrow the host by the same amount. Every method refills the shared
' FileStore rectangle through GetWindowRect before reading it, and ShowElasticWindow holds
' DictionaryAddIn.ElasticOpen as a busy flag while it builds the panel.
Namespace App
    Partial Friend Class FormEventHandlers

        Public Shared Sub OpenRecordForm(ByVal pScreenTitle As String)
            Select Case pScreenTitle
                Case DictionaryAddIn.Choice46
                    ShowElasticWindow(DictionaryAddIn.ElasticScreenTitle, DictionaryAddIn.ApplicantElasticForm)
                    ' The record is loaded only when the id, trimmed, is not blank. An empty field
                    ' leaves the panel showing with no record in it.
                    If DictionaryAddIn.HrApplicantTrackingWindow.ApplicantNumber.Value.ToString().Trim() <> "" Then
                        OpenSpecs(DictionaryAddIn.ApplicantElasticForm, False, DictionaryAddIn.HrApplicantTrackingWindow.ApplicantNumber.Value.ToString(), "", "", "", "", "", "")
                    End If
                Case DictionaryAddIn.Choice47
                    ShowElasticWindow(DictionaryAddIn.ElasticScreenTitle, DictionaryAddIn.EmployeeElasticForm)
                    If DictionaryAddIn.HrDisciplineWindow.EmpId.Value.ToString().Trim() <> "" Then
                        OpenSpecs(DictionaryAddIn.EmployeeElasticForm, False, DictionaryAddIn.HrDisciplineWindow.EmpId.Value.ToString(), "", "", "", "", "", "")
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' pElasticForm is ByRef, so when the form is created or replaced below, the caller's
        ''' variable receives the new instance.
        ''' </summary>
        Public Shared Sub ShowElasticWindow(ByVal pScreenTitle As String, ByRef pElasticForm As daltaDex.frmElastic)
            Dim hwnd As IntPtr
            Dim frmWait As New SplashForm
            Dim blnDockMode As Boolean = True
            Dim intWidth As Integer = 0
            Dim blnOwnsFlag As Boolean = False
            Try
                DictionaryAddIn.WriteTrace(StringTable.ReadString(782731), pScreenTitle, StringTable.ReadString(109851))
                ' Or evaluates both flags, and either one being False shows the message and ends
                ' the call.
                If Not DictionaryAddIn.CanAddMenuHandlers Or Not DictionaryAddIn.FlagBit0 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(782756), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If
                If DictionaryAddIn.HasErrors Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                If DictionaryAddIn.IsProcessing Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' A panel that is already visible is closed instead, so calling this twice in a
                ' row opens the panel and then closes it.
                If pElasticForm IsNot Nothing Then
                    If pElasticForm.Visible Then
                        CloseElasticWindow(pScreenTitle, pElasticForm)
                        Exit Sub
                    End If
                    intWidth = pElasticForm.ElasticWidth
                End If

                ' If either check reports the panel as already up, the call ends before the busy
                ' flag is taken.
                If IsFormVisible(pElasticForm) Or IsScreenFlagSet(pScreenTitle) Then Exit Sub

                ' Exit Sub inside this Try still runs the outer Finally, which clears ElasticOpen
                ' only for the call that set it.
                If DictionaryAddIn.ElasticOpen Then
                    Exit Sub
                End If

                DictionaryAddIn.ElasticOpen = True
                ' From here on, the inner Finally and the outer Finally both reset ElasticOpen, so
                ' an exception anywhere below still releases the flag.
                blnOwnsFlag = True

                ' The panel width is read per screen title. The same value drives the host
                ' widening, the splash position and the panel width.
                intWidth = ReadNumericValue(pScreenTitle)
                DictionaryAddIn.WriteTrace(StringTable.ReadString(782731), StringTable.ReadString(782967) & intWidth.ToString(), StringTable.ReadString(109851))

                hwnd = DictionaryAddIn.GetParentForm(pScreenTitle)
                ' FileStore now holds the host's window rectangle. All the size and position math
                ' below reads it, so this call must come before that math.
                DictionaryAddIn.GetWindowRect(hwnd, FileStore)
                DictionaryAddIn.WriteTrace(StringTable.ReadString(782731), StringTable.ReadString(782994), StringTable.ReadString(109851))
                DictionaryAddIn.BringWindowToTop(hwnd)

                Dim intHeight As Integer
                Dim strKey As String = StringTable.ReadString(783043)
                ' Dock mode stays on unless the lookup for this screen title and client returns
                ' that one configured value.
                If LookupHandlers.LookupValue2(strKey, pScreenTitle, DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                    blnDockMode = True
                Else
                    blnDockMode = False
                End If
                DictionaryAddIn.WriteTrace(StringTable.ReadString(782731), StringTable.ReadString(783066) & blnDockMode.ToString(), StringTable.ReadString(109851))

                Dim intFormWidth As Integer = FileStore.Right - FileStore.Left
                intHeight = FileStore.Bottom - FileStore.Top

                ' When UseDexWarnings is set, the host is not widened and no splash appears, but
                ' the panel is still placed and shown below.
                If Not DictionaryAddIn.UseDexWarnings Then
                    If blnDockMode Then
                        ' The host grows by the panel width less 10. For example, a host 800 wide
                        ' with intWidth 300 becomes 1090 wide.
                        DictionaryAddIn.MoveWindow(hwnd, FileStore.Left, FileStore.Top, FileStore.GetWidth() + intWidth - 10, FileStore.GetHeight(), True)
                    End If
                    ' The splash is centred over the strip added to the host. With Left 100, width
                    ' 800, intWidth 300 and a splash 200 wide, the result is 100+800+150-100-15 =
                    ' 935.
                    frmWait.Left = CInt(FileStore.Left + FileStore.GetWidth() + intWidth / 2 - frmWait.Width / 2 - 15)
                    ' For example, a host at Top 50 with height 600 and a splash 100 high gives
                    ' 600 > 300, so the splash sits 170 below the host's top. A shorter host puts
                    ' it at 150.
                    If intHeight > FileStore.Top + 150 + frmWait.Height Then
                        frmWait.Top = FileStore.Top + 170
                    Else
                        frmWait.Top = FileStore.Top + 150
                    End If
                    frmWait.Show()
                    ' DoEvents lets the splash paint before the panel is built and its tabs are
                    ' loaded.
                    System.Windows.Forms.Application.DoEvents()
                End If

                Try
                    If pElasticForm Is Nothing Then
                        pElasticForm = New daltaDex.frmElastic
                    End If
                    ' A disposed form cannot be shown again, so a closed panel is replaced with a
                    ' fresh instance.
                    If pElasticForm.IsDisposed Then
                        pElasticForm = New daltaDex.frmElastic
                    End If
                    pElasticForm.pScreenTitle = pScreenTitle
                    pElasticForm.pInquiryTitle = GetPartnerCode(pScreenTitle)
                    pElasticForm.Text = StringTable.ReadString(110276) & pScreenTitle
                    pElasticForm.ParentHwnd = hwnd

                    Dim strAdjust As String
                    If DictionaryAddIn.UseLocalSettings Then
                        strKey = StringTable.ReadString(783093)
                        strAdjust = LookupHandlers.LookupValue2(strKey, pScreenTitle, DictionaryAddIn.ClientName, "", False, False)
                    Else
                        strKey = StringTable.ReadString(783164)
                        strAdjust = LookupHandlers.LookupValue2(strKey, pScreenTitle, DictionaryAddIn.ClientName, "", False, False)
                    End If
                    ' A value containing the marker is split on commas into left, top, width and
                    ' height offsets. For example, "5,-2,10,0" gives 5, -2, 10 and 0, and Val
                    ' returns 0 for any part that is not numeric. With fewer than four parts, the
                    ' form keeps the offsets it already had.
                    If strAdjust.Contains(StringTable.ReadString(96368)) Then
                        Dim strParts() As String = strAdjust.Split(","c)
                        If strParts.Length >= 4 Then
                            pElasticForm.AdjLeft = CInt(Val(strParts(0)))
                            pElasticForm.AdjTop = CInt(Val(strParts(1)))
                            pElasticForm.AdjWidth = CInt(Val(strParts(2)))
                            pElasticForm.AdjHeight = CInt(Val(strParts(3)))
                        End If
                    End If

                    ' Docked positions are relative to the host, because SetParent below makes the
                    ' panel its child. With a host width of 800 and AdjLeft 0, the panel's Left is
                    ' 778. Floating positions are screen coordinates just right of the host: Left
                    ' 100 and width 800 give 900.
                    If blnDockMode Then
                        pElasticForm.Left = FileStore.GetWidth() - 22 + pElasticForm.AdjLeft
                        pElasticForm.Top = 25 + pElasticForm.AdjTop
                        pElasticForm.Height = FileStore.GetHeight() - 67 + pElasticForm.AdjHeight
                    Else
                        pElasticForm.Left = FileStore.Left + FileStore.GetWidth()
                        pElasticForm.Top = FileStore.Top + 10
                        pElasticForm.Height = FileStore.GetHeight() - 45
                    End If
                    ' For example, intWidth 300 and AdjWidth 0 give a panel 297 wide. ElasticWidth
                    ' keeps the raw 300, which the close and refresh code subtract later.
                    pElasticForm.Width = intWidth - 3 + pElasticForm.AdjWidth
                    pElasticForm.ElasticWidth = intWidth
                    pElasticForm.InDockmode = blnDockMode
                    pElasticForm.WindowOffset = 0
                    ' These snapshot the geometry just applied, after the offsets have been added.
                    pElasticForm.CurPosLeft = pElasticForm.Left
                    pElasticForm.CurPosTop = pElasticForm.Top
                    pElasticForm.CurPosWidth = pElasticForm.Width
                    pElasticForm.CurPosHeight = pElasticForm.Height

                    pElasticForm.SetImages()
                    LoadTabs(pElasticForm)

                    If Not DictionaryAddIn.UseDexWarnings Then frmWait.Close()

                    If pElasticForm Is Nothing Then Exit Sub

                    pElasticForm.WindowState = FormWindowState.Normal
                    pElasticForm.lblChanged.Visible = False
                    pElasticForm.pChanged.Visible = False
                    ' IsReloading is held False only across the reparenting and Show, and is set
                    ' back to True right after.
                    DictionaryAddIn.IsReloading = False
                    If blnDockMode Then
                        DictionaryAddIn.SetParent(pElasticForm.Handle, hwnd)
                    End If
                    pElasticForm.Show()
                    DictionaryAddIn.IsReloading = True

                    DictionaryAddIn.RememberElasticForm(pScreenTitle)

                    ' Clearing the reference means the Catch below closes the splash only when the
                    ' failure came before this point.
                    frmWait = Nothing
                    If DictionaryAddIn.GetActiveWindow() <> hwnd Then DictionaryAddIn.SetFocus(hwnd)
                Catch exShow As Exception
                    If frmWait IsNot Nothing Then frmWait.Close()
                    ' Errors whose message contains the configured text are not shown to the user.
                    If Not exShow.Message.Contains(StringTable.ReadString(783231)) Then
                        MessageBox.Show(exShow.Message, StringTable.ReadString(783336), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    End If
                Finally
                    ' This releases the busy flag as soon as the show attempt ends, whether it
                    ' worked or failed.
                    DictionaryAddIn.ElasticOpen = False
                End Try
            Catch ex As Exception
                ' Failures outside the show block, such as in the guard checks, the lookups or the
                ' host resize, go to the session log and not to a message box.
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(783369), pScreenTitle, "", ex.Message)
            Finally
                If blnOwnsFlag Then DictionaryAddIn.ElasticOpen = False
            End Try
        End Sub

        Public Shared Sub CloseElasticWindow(ByVal pScreenTitle As String, ByRef pElasticForm As daltaDex.frmElastic)

            Try
                If pElasticForm Is Nothing Then
                    Exit Sub
                End If

                If IsFormVisible(pElasticForm) = False Then
                    Exit Sub
                End If
                Dim hwnd As IntPtr = DictionaryAddIn.GetParentForm(pScreenTitle)
                Dim blnGotRect As Boolean = DictionaryAddIn.GetWindowRect(hwnd, FileStore)
                DictionaryAddIn.BringWindowToTop(hwnd)

                ' The rectangle must have been read, because the shrink math below depends on
                ' FileStore.
                If blnGotRect AndAlso pElasticForm IsNot Nothing AndAlso pElasticForm.Visible Then
                    ' A borderless panel is treated as docked. The host shrinks by ElasticWidth
                    ' less 10, the exact inverse of the widening, so 1090 - 300 + 10 gives back
                    ' 800.
                    If pElasticForm.FormBorderStyle = FormBorderStyle.None Then
                        Dim intFormWidth As Integer = FileStore.Right - FileStore.Left
                        Dim intHeight As Integer = FileStore.Bottom - FileStore.Top
                        DictionaryAddIn.MoveWindow(hwnd, FileStore.Left, FileStore.Top, FileStore.GetWidth() - pElasticForm.ElasticWidth + 10, FileStore.GetHeight(), True)
                    End If
                    pElasticForm.Close()
                    ' This clears the per-screen flag that the IsScreenFlagSet check in
                    ' ShowElasticWindow tests.
                    ResetScreenOpenFlag(pScreenTitle)
                End If
            Catch e As Exception

            End Try

        End Sub

        ''' <summary>
        ''' This narrows the host by the panel's width, the same way a close does, but leaves the
        ''' panel itself open.
        ''' </summary>
        Public Shared Sub RefreshElasticWindow(ByVal pScreenTitle As String, ByRef pElasticForm As daltaDex.frmElastic)

            Try
                If pElasticForm Is Nothing Then
                    Exit Sub
                End If

                If IsFormVisible(pElasticForm) = False Then
                    Exit Sub
                End If

                Dim hwnd As IntPtr = DictionaryAddIn.GetParentForm(pScreenTitle)
                Dim blnGotRect As Boolean = DictionaryAddIn.GetWindowRect(hwnd, FileStore)
                DictionaryAddIn.BringWindowToTop(hwnd)

                If blnGotRect AndAlso pElasticForm IsNot Nothing Then
                    If pElasticForm.Visible Then
                        Dim intFormWidth As Integer = FileStore.Right - FileStore.Left
                        Dim intHeight As Integer = FileStore.Bottom - FileStore.Top
                        DictionaryAddIn.MoveWindow(hwnd, FileStore.Left, FileStore.Top, FileStore.GetWidth() - pElasticForm.ElasticWidth + 10, FileStore.GetHeight(), True)
                    End If
                End If
            Catch e As Exception

            End Try

        End Sub

        ''' <summary>
        ''' pElasticForm must already exist and carry its ElasticWidth, since it is read before any
        ''' null check. Unlike the SetParent path, this owns the panel from a NativeWindow wrapper
        ''' of the host, so the panel stays a top-level form in screen coordinates.
        ''' </summary>
        Public Shared Sub ShowDockedWindow(ByVal pScreenTitle As String, ByRef pElasticForm As daltaDex.frmElastic)
            Dim frmWait As New SplashForm
            Try
                Dim hwnd As IntPtr = DictionaryAddIn.GetParentForm(pScreenTitle)
                Dim blnGotRect As Boolean = DictionaryAddIn.GetWindowRect(hwnd, FileStore)
                Dim intTemp As Integer = DictionaryAddIn.BringWindowToTop(hwnd)

                If blnGotRect Then
                    Dim intFormWidth As Integer = FileStore.Right - FileStore.Left
                    Dim intHeight As Integer = FileStore.Bottom - FileStore.Top
                    ' The host widens by ElasticWidth less 10, matching the amount
                    ' CloseElasticWindow removes.
                    DictionaryAddIn.MoveWindow(hwnd, FileStore.Left, FileStore.Top, FileStore.GetWidth() + pElasticForm.ElasticWidth - 10, FileStore.GetHeight(), True)
                    Try
                        ' These are screen coordinates: 13 pixels in from the host's right edge
                        ' and 56 below its top. For example, a host at Left 100 and 800 wide puts
                        ' the panel at 887.
                        pElasticForm.Left = FileStore.Left + FileStore.GetWidth() - 13
                        pElasticForm.Top = FileStore.Top + 56
                        pElasticForm.Height = FileStore.GetHeight() - 67
                        pElasticForm.InDockmode = True
                        pElasticForm.WindowOffset = 0
                        DictionaryAddIn.IsReloading = False
                        Dim parentWindow As New NativeWindow
                        parentWindow.AssignHandle(hwnd)
                        ' The wrapper stays the panel's owner while the panel lives: a rebuilt handle,
                        ' as the ShowInTaskbar change after docking makes, reads the owner from it
                        ' again. It is released when the panel closes.
                        AddHandler pElasticForm.FormClosed, Sub(s, ev) parentWindow.ReleaseHandle()
                        pElasticForm.Visible = False
                        pElasticForm.Show(parentWindow)
                        DictionaryAddIn.IsReloading = True
                    Catch exShow As Exception
                        MessageBox.Show(exShow.Message, StringTable.ReadString(783336), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    End Try
                End If
            Catch e As Exception

            End Try
        End Sub

    End Class
End Namespace
