' Wires the add-in into the Manufacturing forms, and handles the tray icon's menu actions and
' shutdown. CO_TurnOnManufacturing stores each Manufacturing form and its main window in shared
' fields. It then hangs save validation, an optional paste handler and, when the extension feature
' is on, ribbon menu items and window handlers from CO_advTitaniumGP_tgpElasticWindows on those
' fields. The CO_NotificationIcon1_ subs answer tray menu clicks, and several reuse one shared
' form per kind, rebuilding it once it has been disposed. CO_TurnOffTitanium and
' CO_RestartTitaniumGP tear down the shared timers, the tray icon and the messenger thread.
#Region "Imports"
Imports System.Net.Mail
Imports System.ServiceModel
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications.ManufacturingDictionary
Imports System.Math
Imports System.Threading
Imports Microsoft.Office
Imports System.Security
Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Bridge

#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn


#Region "Manufacturing"

#End Region

    ''' <summary>
    ''' Fills the shared form and window fields first, because every AddHandler and AddMenuHandler
    ''' below reads them. Each call adds another subscription, so handlers run once per call made.
    ''' </summary>
    Public Shared Sub CO_TurnOnManufacturing()
        Try
            ' Skips all wiring while the module is off, as its sibling modules do.
            If CO_tgpManufacturing = CO_tgpFalse Then GoTo CO_ExitInstruction

#Region "CO_Manufacturing"
            CO_tn_frmManufacturingOrderEntry = Manufacturing.Forms.WoEntry
            CO_tnMFGOrderEntryWindow = CO_tn_frmManufacturingOrderEntry.WoEntry

            CO_tn_frmMRPItemInquiry = Manufacturing.Forms.MrpItem
            CO_tnMRPItemInquiryWindow = CO_tn_frmMRPItemInquiry.MrpItem

            CO_tn_frmMRPWorkbench = Manufacturing.Forms.MrpWorkBench
            CO_tnMRPWorkbenchWindow = CO_tn_frmMRPWorkbench.MrpWorkBench

            CO_tn_frmMFGBOMView = Manufacturing.Forms.GraphicalBomView
            CO_tnMFGBOMViewWindow = CO_tn_frmMFGBOMView.GraphicalBomView

            CO_tn_frmMFGBomEntry = Manufacturing.Forms.GraphicalBomEdit
            ' The entry form exposes its window as GraphicalBom, not under the form's own name
            ' GraphicalBomEdit.
            CO_tnMFGBOMEntryWindow = CO_tn_frmMFGBomEntry.GraphicalBom

            CO_tn_frmManufacturingComponent = Manufacturing.Forms.MopComponentTrxEntry
            CO_tnManufacturingComponentWindow = CO_tn_frmManufacturingComponent.ComponentTrxEntry

            ' And is not short-circuiting, so both flags are read. The paste item is added only
            ' when both are True.
            If CO_EnabledCopyPaste And CO_rFeatureCopyPaste Then
                CO_tnManufacturingComponent_PasteHandler = AddressOf CO_advTitaniumGP_tgpPaste.CO_ManufacturingComponentTrxEntryPaste
                CO_tn_frmManufacturingComponent.AddMenuHandler(CO_tnManufacturingComponent_PasteHandler, CO_tnRibbonMenuEdit, CO_tnPaste)
            End If

            ' ClickBeforeOriginal runs CO_TGPValidateCall before the form's own save logic on both
            ' the BOM entry and order entry save buttons.
            AddHandler CO_tnMFGBOMEntryWindow.IcSave.ClickBeforeOriginal, AddressOf CO_TGPValidateCall
            AddHandler CO_tnMFGOrderEntryWindow.IcSaveT.ClickBeforeOriginal, AddressOf CO_TGPValidateCall


            ' Only this branch differs when the extension feature is off; validation and paste
            ' wiring above apply either way.
            If CO_EnabledElastic = True Then

                'Manufacturing Order Extensions
                CO_tnMFGMOEntry_ExtHandler = AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_MOEntryOperations
                ' Each form gets its operations handler under the same Extensions ribbon menu and
                ' Operations item, so the five forms share one menu layout.
                CO_tn_frmManufacturingOrderEntry.AddMenuHandler(CO_tnMFGMOEntry_ExtHandler, CO_tnRibbonMenuExtensions, CO_tnMenuOperations)

                CO_tnMRPItemInquiry_ExtHandler = AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_MRPItemInquiryOperations
                CO_tn_frmMRPItemInquiry.AddMenuHandler(CO_tnMRPItemInquiry_ExtHandler, CO_tnRibbonMenuExtensions, CO_tnMenuOperations)

                CO_tnMRPWorkbench_ExtHandler = AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_MRPWorkbenchOperations
                CO_tn_frmMRPWorkbench.AddMenuHandler(CO_tnMRPWorkbench_ExtHandler, CO_tnRibbonMenuExtensions, CO_tnMenuOperations)

                CO_tnMFGBOMView_ExtHandler = AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_MFGBOMViewOperations
                CO_tn_frmMFGBOMView.AddMenuHandler(CO_tnMFGBOMView_ExtHandler, CO_tnRibbonMenuExtensions, CO_tnMenuOperations)

                CO_tnMFGBOMEntry_ExtHandler = AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_MFGBOMEntryOperations
                CO_tn_frmMFGBomEntry.AddMenuHandler(CO_tnMFGBOMEntry_ExtHandler, CO_tnRibbonMenuExtensions, CO_tnMenuOperations)

                'Manufacturing Order Extensions
                AddHandler CO_tnMFGOrderEntryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMOEntry_OpenElastic
                AddHandler CO_tnMFGOrderEntryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseMOEntryExtensionWindow
                ' Change and ValidateAfterOriginal both route to the same handler, so it runs
                ' while the item number is typed and again after the form has validated it.
                AddHandler CO_tnMFGOrderEntryWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMOEntry_Change
                AddHandler CO_tnMFGOrderEntryWindow.ItemNumber.ValidateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMOEntry_Change

                AddHandler CO_tnMRPItemInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMRPItemInquiry_OpenElastic
                AddHandler CO_tnMRPItemInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseMRPItemInquiryExtensionWindow
                AddHandler CO_tnMRPItemInquiryWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMRPItemInquiry_Change
                AddHandler CO_tnMRPItemInquiryWindow.ItemNumber.ValidateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMRPItemInquiry_Change

                AddHandler CO_tnMRPWorkbenchWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMRPWorkbench_OpenElastic
                AddHandler CO_tnMRPWorkbenchWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseMRPWorkbenchExtensionWindow
                AddHandler CO_tnMRPWorkbenchWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMRPWorkbench_Change
                AddHandler CO_tnMRPWorkbenchWindow.ItemNumber.ValidateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMRPWorkbench_Change

                AddHandler CO_tnMFGBOMViewWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMFGBOMView_OpenElastic
                AddHandler CO_tnMFGBOMViewWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseMFGBOMViewExtensionWindow
                AddHandler CO_tnMFGBOMViewWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMFGBOMView_Change
                AddHandler CO_tnMFGBOMViewWindow.ItemNumber.ValidateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMFGBOMView_Change

                AddHandler CO_tnMFGBOMEntryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMFGBOMEntry_OpenElastic
                AddHandler CO_tnMFGBOMEntryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseMFGBOMEntryExtensionWindow
                AddHandler CO_tnMFGBOMEntryWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMFGBOMEntry_Change
                AddHandler CO_tnMFGBOMEntryWindow.ItemNumber.ValidateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnMFGBOMEntry_Change

            End If
#End Region

' The GoTo target sits inside the Try, so an early exit ends the sub without reaching the Catch.
CO_ExitInstruction:
        Catch ex As Exception
            ' The sub name is prefixed so the message shows which wiring step failed.
            MessageBox.Show("CO_TurnOnManufacturing_" & ex.Message, CO_tgpTGP)
        End Try
    End Sub
    Public Shared Sub CO_NotificationIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the context menu at the cursor's screen position rather than at the icon.
        CO_NotificationMenu.Show(Control.MousePosition)
    End Sub
    Public Shared Sub CO_NotificationIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The menu form is created lazily on the first double-click and kept in the shared
            ' field for later clicks.
            If CO_tn_MenuCode Is Nothing Then
                CO_tn_MenuCode = New CO_advTitaniumGP_frmMenuCode
            End If
            ' A minimized form is restored first, since Activate alone leaves it minimized.
            If CO_tn_MenuCode.WindowState = FormWindowState.Minimized Then
                CO_tn_MenuCode.WindowState = FormWindowState.Normal
            End If
            CO_tn_MenuCode.Activate()
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub CO_NotificationIcon1_Windows(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim SealTitaniumImage As ToolStripItem = CO_NotificationMenu.Items("0")
            ' CO_newwindowlist is rebuilt before it is read, so the dialog shows the current
            ' windows.
            CO_RefreshWindowList()
            Dim strwindowList As String = ""
            For Each strnewtitle As String In CO_newwindowlist
                ' Each title ends with vbCrLf, giving one title per line plus a trailing line
                ' break; with no titles the message is empty.
                strwindowList = strwindowList & strnewtitle & vbCrLf
            Next

            Dim CO_r_Message As Boolean = CO_advMessage(strwindowList, CO_tgpTitaniumwindowList, CO_messagestyleno, CO_buttonOK, "", Nothing, CO_tgpTGP)

        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub CO_NotificationIcon1_Search(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A new form is built both when none exists and when the stored one has been closed and
        ' disposed, since a disposed form cannot be shown again.
        If CO_tn_MenuCode Is Nothing Then
            CO_tn_MenuCode = New CO_advTitaniumGP_frmMenuCode
        End If

        If CO_tn_MenuCode.IsDisposed Then
            CO_tn_MenuCode = New CO_advTitaniumGP_frmMenuCode
        End If


        ' Show with CO_nativeWindow makes the form owned by the host window; an already visible
        ' form is left where it is.
        If CO_tn_MenuCode.Visible = CO_tgpFalse Then
            CO_tn_MenuCode.Show(CO_nativeWindow)
            CO_tn_MenuCode.WindowState = FormWindowState.Normal
        End If
        Dim CO_r_GetWindowRect As Boolean
        Try
            ' If the user32 entry points are missing, only those two exceptions are caught;
            ' CO_r_GetWindowRect then stays False and the positioning below is skipped.
            Dim CO_tHostHwnd As IntPtr = CO_GetWindowHandle(CO_tgpTGPCalendar)
            CO_r_GetWindowRect = CO_GetWindowRect(CO_tHostHwnd, CO_r)
            Dim CO_r_BringWindowToTop As Integer = CO_BringWindowToTop(CO_tHostHwnd)
        Catch ex As DllNotFoundException
            ' Where the platform has no user32 the host window's place is not known.
        Catch ex As EntryPointNotFoundException
        End Try
        ' Places the form relative to the host window's rectangle in CO_r. A host 800 high with
        ' top 100 gives Top 240; a host exactly 600 high takes the smaller offset, giving top +
        ' 53. Left is always the host's left + 209.
        If CO_r_GetWindowRect Then
            If CO_r.CO_Height > 600 Then
                CO_tn_MenuCode.Top = CO_r.CO_top + 140
            Else
                CO_tn_MenuCode.Top = CO_r.CO_top + 53
            End If
            CO_tn_MenuCode.Left = CO_r.CO_left + 209
        End If
    End Sub

    Public Shared Sub CO_NotificationIcon1_About(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A new About form is built on every click, so repeated clicks open several copies.
        Dim CO_fTitaniumGPAbout As CO_advTitaniumGP_frmAbout = New CO_advTitaniumGP_frmAbout()
        CO_fTitaniumGPAbout.Show()
    End Sub

    Public Shared Sub CO_NotificationIcon1_TitaniumGP(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens CO_tgpTitaniumURL through the shell's default handler; the returned process is not
        ' used further.
        Dim tnproc As System.Diagnostics.Process = System.Diagnostics.Process.Start(CO_tgpTitaniumURL)
    End Sub

    Public Shared Sub CO_NotificationIcon1_Config(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The control desk form is reused while alive and rebuilt when missing or disposed, so
            ' the Config and Feedback items share one instance.
            If CO_fTitaniumGPConfig Is Nothing Then
                CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
            End If
            If CO_fTitaniumGPConfig.IsDisposed Then
                CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
            End If
            CO_fTitaniumGPConfig.Show()
            CO_fTitaniumGPConfig.BringToFront()
            CO_fTitaniumGPConfig.Focus()
        Catch ex As Exception
            ' Unlike the other tray handlers, failures here are reported to the user rather than
            ' swallowed.
            Dim CO_r_Message As Boolean = CO_advMessage(CO_tgpError & ex.Message, CO_tgpConfiguration, CO_messagestyleno, CO_buttonOK, "", Nothing, CO_tgpTGP)
        End Try
    End Sub
    Public Shared Sub CO_NotificationIcon1_Feedback(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CO_fTitaniumGPConfig Is Nothing Then
                CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
            End If
            If CO_fTitaniumGPConfig.IsDisposed Then
                CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
            End If
            CO_fTitaniumGPConfig.Show()
            CO_fTitaniumGPConfig.BringToFront()
            Dim CO_r_focus As Boolean = CO_fTitaniumGPConfig.Focus()
            ' Runs after Show and BringToFront, so the feedback part opens on a visible control
            ' desk.
            CO_fTitaniumGPConfig.CO_ShowFeedback()
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub CO_NotificationIcon1_Messages(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim xInstruction As String
            ' Asks for the send/receive messages instruction with both extra arguments empty; any
            ' failure is swallowed.
            xInstruction = CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(CO_tgpMessagesSendRecieveMessages, "", "")
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub CO_NotificationIcon1_RemoteControl(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub CO_NotificationIcon1_Execute(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CO_fTitaniumGPSQLExecute As CO_advTitaniumGP_frmSQLExecute
        ' Each click opens a separate SQL execute form.
        CO_fTitaniumGPSQLExecute = New CO_advTitaniumGP_frmSQLExecute()
        CO_fTitaniumGPSQLExecute.Show()
    End Sub


    Public Shared Sub CO_TurnOffTitanium()
        Try
            ' The closing flag is set before anything else is torn down, so code that checks
            ' CO_GPIsClosing sees shutdown from the start.
            CO_GPIsClosing = CO_tgpTrue

            ' All six timers are stopped before the icon and thread are released, so no tick runs
            ' against objects being disposed.
            CO_tmrDelayExtend.Enabled = CO_tgpFalse
            CO_tmrDelayDisplayRecord.Enabled = CO_tgpFalse
            CO_tmrTGPCommand.Enabled = CO_tgpFalse
            CO_tmrDayClose.Enabled = CO_tgpFalse
            CO_tmrDayChange.Enabled = CO_tgpFalse
            CO_tmrPasteProgress.Enabled = CO_tgpFalse

            If CO_EnabledSearch Then
                If CO_tn_MenuCode IsNot Nothing Then
                    ' Only the reference is dropped; the form itself is not closed here.
                    CO_tn_MenuCode = Nothing
                End If

            End If

            If CO_EnabledCopyPaste Then

            End If

            Try
                If CO_NotificationIcon IsNot Nothing Then
                    ' The icon is hidden and its menu detached before Dispose, and this runs in
                    ' its own Try so a failure here does not skip stopping the thread.
                    CO_NotificationIcon.Visible = CO_tgpFalse
                    CO_NotificationIcon.ContextMenuStrip = Nothing
                    CO_NotificationIcon.Dispose()
                End If
            Catch ex As Exception

            End Try

            Try
                If CO_thdTGPMessengerServer IsNot Nothing Then
                    If CO_thdTGPMessengerServer.IsAlive Then
                        ' Abort is tried only on a live thread. Any exception it raises, including
                        ' on runtimes that do not support Abort, is caught here.
                        CO_thdTGPMessengerServer.Abort() 'terminate the server thread.
                    End If
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception

        Finally
            ' Clears the Visual Basic Err object so no error state is left for later Err checks.
            Err.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Only removes the tray icon; timers, flags and the messenger thread are left as they are.
    ''' </summary>
    Public Shared Sub CO_RestartTitaniumGP()
        Try
            If CO_NotificationIcon IsNot Nothing Then
                CO_NotificationIcon.Visible = CO_tgpFalse
                CO_NotificationIcon.ContextMenuStrip = Nothing
                CO_NotificationIcon.Dispose()
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
