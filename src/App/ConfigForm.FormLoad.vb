' Sets up the configuration form when it loads. Layout is suspended first. The method then styles
' the overlay panels and navigation buttons, docks every content panel to fill the form, and makes
' selected child controls of plain top-level panels transparent. Next it builds the greeting and
' version text and reads stored settings through LookupHandlers.LookupValue2 into check boxes and
' text boxes. Controls are then enabled, disabled or hidden according to DictionaryAddIn feature
' flags and its admin-bypass and debug switches. Layout resumes only after all of that, and only
' then do AsynchronousCalls and a separate InitializeSession thread start.
Imports System.IO
Imports Microsoft.Dexterity.Bridge
Imports System.Threading
Imports System.Net.Mail
Imports System.Timers
Imports TenTec.Windows.iGridLib


Namespace App
Partial Class ConfigForm
    Inherits Form


    ''' <summary>
    ''' The order of steps matters: later blocks overwrite what earlier ones set. For example, the
    ''' non-debug block near the end disables grpFormElastic and grpRemoteControlConfig no matter
    ''' what the remote-control setting turned on above.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New SqlClient.SqlCommand

        Dim started As DateTime = Now
        ' The whole body sits inside Try, so a failure at any step still reaches the Catch. The
        ' Catch resumes layout and shows the error instead of letting it escape the Load event.
        Try
        Dim dur As TimeSpan = Now - started

        ' Batches the many Dock, Anchor and size changes below so layout is computed once, at the
        ' matching ResumeLayout. This call must stay paired with ResumeLayout in both the normal
        ' path and the Catch.
        SuspendLayout()

        Using g = CreateGraphics()
            Dim dpi As Integer = CInt(g.DpiX)
        End Using


        ApplyRoleVisibility(0)

        ' Every overlay panel gets the same three settings. Anchoring to all four sides makes each
        ' one stretch with the form as it grows or shrinks from its starting size.
        advPnlUserPreferences.Opacity = 50
        advPnlUserPreferences.BackColor = Color.Transparent
        advPnlUserPreferences.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlRemember.Opacity = 50
        advPnlRemember.BackColor = Color.Transparent
        advPnlRemember.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlPurchase.Opacity = 50
        advPnlPurchase.BackColor = Color.Transparent
        advPnlPurchase.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlFormConfig.Opacity = 50
        advPnlFormConfig.BackColor = Color.Transparent
        advPnlFormConfig.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlSystemConfig.Opacity = 50
        advPnlSystemConfig.BackColor = Color.Transparent
        advPnlSystemConfig.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlCheckforUpdates.Opacity = 50
        advPnlCheckforUpdates.BackColor = Color.Transparent
        advPnlCheckforUpdates.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlPasswordReset.Opacity = 50
        advPnlPasswordReset.BackColor = Color.Transparent
        advPnlPasswordReset.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlContactUs.Opacity = 50
        advPnlContactUs.BackColor = Color.Transparent
        advPnlContactUs.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlPartner.Opacity = 50
        advPnlPartner.BackColor = Color.Transparent
        advPnlPartner.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlRemoteControl.Opacity = 50
        advPnlRemoteControl.BackColor = Color.Transparent
        advPnlRemoteControl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlCopyPaste.Opacity = 50
        advPnlCopyPaste.BackColor = Color.Transparent
        advPnlCopyPaste.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        advPnlBridge.Opacity = 50
        advPnlBridge.BackColor = Color.Transparent
        advPnlBridge.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

        'Set initial size of application window.
        Me.Width = 1300
        Me.Height = 1000

        'disable button averlay borders
        btn_P_SystemConfig.FlatAppearance.BorderSize = 0
        ' A border size of 0 removes the outline that flat-style buttons draw around themselves.
        btn_P_UserPreferences.FlatAppearance.BorderSize = 0
        btn_P_Dashboard.FlatAppearance.BorderSize = 0
        btn_P_Tools.FlatAppearance.BorderSize = 0
        btn_P_Features.FlatAppearance.BorderSize = 0
        btn_P_CopyPaste.FlatAppearance.BorderSize = 0
        btn_P_Search.FlatAppearance.BorderSize = 0
        btn_P_NextID.FlatAppearance.BorderSize = 0
        btn_P_ElasticWindows.FlatAppearance.BorderSize = 0
        btn_P_GPadministrator.FlatAppearance.BorderSize = 0
        btn_P_TGPValidate.FlatAppearance.BorderSize = 0
        btn_P_TGPRemember.FlatAppearance.BorderSize = 0
        btn_P_TGPRemoteControl.FlatAppearance.BorderSize = 0
        btn_P_TGPPassword.FlatAppearance.BorderSize = 0
        btn_P_TGPBridge.FlatAppearance.BorderSize = 0

        btn_P_CheckForUpdates.FlatAppearance.BorderSize = 0
        btn_P_ContactUs.FlatAppearance.BorderSize = 0
        btn_P_EventLog.FlatAppearance.BorderSize = 0
        btn_P_SQLLibrary.FlatAppearance.BorderSize = 0
        btn_P_TGPExecute.FlatAppearance.BorderSize = 0
        btn_P_TGPResources.FlatAppearance.BorderSize = 0
        btn_P_TGPSafe.FlatAppearance.BorderSize = 0
        btn_P_TGPLabeling.FlatAppearance.BorderSize = 0

        btn_P_TGPImages.FlatAppearance.BorderSize = 0
        btn_P_FileAttachments.FlatAppearance.BorderSize = 0

        btn_P_ElasticDesigner.FlatAppearance.BorderSize = 0
        btn_P_TheButton.FlatAppearance.BorderSize = 0


        ' pnlHome is made visible right after this call, and again once it has been docked below.
        ShowSplashOnly()

        pnlHome.Visible = True
        dur = Now - started

        ' Every content panel is docked to Fill, so they all cover the same client area. Which one
        ' the user sees depends on visibility and stacking order, not on position.
        pnlCheckUpdates.Dock = DockStyle.Fill
        pnlCloud.Dock = DockStyle.Fill
        pnlConfig.Dock = DockStyle.Fill
        pnlContactUs.Dock = DockStyle.Fill
        pnlCopyPaste.Dock = DockStyle.Fill
        pnlDash.Dock = DockStyle.Fill
        pnlFileAttachments.Dock = DockStyle.Fill
        pnlForms.Dock = DockStyle.Fill
        pnlHome.Dock = DockStyle.Fill
        pnlHome.Visible = True

        pnlNextID.Dock = DockStyle.Fill

        pnlPasswordReset.Dock = DockStyle.Fill
        pnlPurchase.Dock = DockStyle.Fill
        pnlRemember.Dock = DockStyle.Fill
        pnlRemoteControl.Dock = DockStyle.Fill
        pnlSearch.Dock = DockStyle.Fill
        BridgePanel.Dock = DockStyle.Fill
        pnlUser.Dock = DockStyle.Fill
        pnlValidate.Dock = DockStyle.Fill
        pnltheButton.Dock = DockStyle.Fill
        dur = Now - started


        'now go back through and set the transparancy if needed for admin or control panels 

        For Each c1 As Control In Me.Controls 'create a control to loop the page's controls

            ' The exact type comparison matches only plain Panel instances, not subclasses. The
            ' inner checks work the same way. Only the form's direct children and their direct
            ' children are visited; deeper controls are left as they are.
            If c1.GetType() Is GetType(Panel) Then 'if the control is a panel then

                Dim theforms As Panel = DirectCast(c1, Panel)
                For Each c2 As Control In theforms.Controls

                    If c2.GetType Is GetType(Label) Then
                        Dim lbl As Label = DirectCast(c2, Label)
                        ' Labels whose name contains "dontallow" keep their own background. The
                        ' match is case-sensitive.
                        If Not lbl.Name.Contains("dontallow") Then
                            ' In WinForms a Transparent back colour paints the parent's
                            ' background, so the panel's background shows through the control.
                            lbl.BackColor = Color.Transparent

                            lbl.Parent = theforms
                        End If

                    End If

                    If c2.GetType Is GetType(CheckBox) Then
                        Dim lbl As CheckBox = DirectCast(c2, CheckBox)
                        lbl.BackColor = Color.Transparent
                        lbl.Parent = theforms
                    End If

                    If c2.GetType Is GetType(FlowLayoutPanel) Then
                        Dim lbl As FlowLayoutPanel = DirectCast(c2, FlowLayoutPanel)
                        lbl.BackColor = Color.Transparent
                        lbl.Parent = theforms
                    End If

                    If c2.GetType Is GetType(GroupBox) Then
                        Dim lbl As GroupBox = DirectCast(c2, GroupBox)
                        lbl.BackColor = Color.Transparent
                        lbl.Parent = theforms
                    End If

                    If c2.GetType Is GetType(SplitContainer) Then
                        Dim lbl As SplitContainer = DirectCast(c2, SplitContainer)
                        lbl.BackColor = Color.Transparent
                        lbl.Parent = theforms
                    End If

                Next
            End If

        Next

        dur = Now - started

        ' The date is built by padding and trimming. The day is prefixed with "0" and then only
        ' the last two characters are kept, so day 5 becomes "05" and day 17 becomes "17".
        ' MonthName with True adds the abbreviated month name for the current culture.
        lblVersion.Text = "Hello " & DictionaryAddIn.SiteName & vbNewLine & DictionaryAddIn.ProductName & "," & vbNewLine & "You are using version:" & vbNewLine & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & vbNewLine & "This version is compatible with GP: " & vbNewLine & DictionaryAddIn.CurrentUser.ToString.Trim & vbNewLine & "Company: " & DictionaryAddIn.DatabaseName.Trim & vbNewLine & "Client: " & DictionaryAddIn.ClientName & vbNewLine & "Last opened: " & vbNewLine & Strings.Right("0" & Now.Day.ToString, 2) & MonthName(Now.Month, True) & Now.Year.ToString & " at " & Now.ToShortTimeString
        ' The status strip gets the same text, except that the greeting and product name are
        ' joined with " - " instead of a line break.
        ToolStripStatusLabel1.Text = "Hello " & DictionaryAddIn.SiteName & " - " & DictionaryAddIn.ProductName & "," & vbNewLine & "You are using version:" & vbNewLine & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & vbNewLine & "This version is compatible with GP: " & vbNewLine & DictionaryAddIn.CurrentUser.ToString.Trim & vbNewLine & "Company: " & DictionaryAddIn.DatabaseName.Trim & vbNewLine & "Client: " & DictionaryAddIn.ClientName & vbNewLine & "Last opened: " & vbNewLine & Strings.Right("0" & Now.Day.ToString, 2) & MonthName(Now.Month, True) & Now.Year.ToString & " at " & Now.ToShortTimeString


        ' The result of ExecuteDayClose("") chooses between two states. When it is true, the label
        ' is blanked and borderless and the button offers a reload; otherwise the label and button
        ' prompt the user to load the objects.
        If DictionaryAddIn.ExecuteDayClose("") Then
            lblSSQLObjects.Text = ""
            lblSSQLObjects.BorderStyle = BorderStyle.None
            btnReloadSQLObjects.Text = "RELOAD SQLServer OBJECTS"
        Else
            lblSSQLObjects.Text = "The list of SQL Server objects is NOT loaded."
            btnReloadSQLObjects.Text = "CLICK this button to start loading the SQLServer objects. It might take a while."
        End If

        dur = Now - started

        ' The tree view is disabled only when DictionaryAddIn.gTitaniumGPActivated is false. The
        ' null check skips this step if _treeView has not been created.
        If Not DictionaryAddIn.gTitaniumGPActivated Then
            If Not _treeView Is Nothing Then
                _treeView.Enabled = False
            End If
        End If

        ' This setting is read with an empty third argument. TGPKey, HideCheckBox and
        ' DisableGreetings below pass DictionaryAddIn.ClientName there instead.
        txtCopyRecipients.Text = LookupHandlers.LookupValue2("CopyRecipientsDefault", "Settings", "", "", False, False)


        ' The checkbox's Checked value is set programmatically just below, after this handler is
        ' attached. Setting Checked raises CheckedChanged, not Click, so OnRemoteControlToggled
        ' does not run during load.
        AddHandler chkEnableRemoteControl.Click, AddressOf OnRemoteControlToggled

        ' Only the exact string "True" checks the box. Any other value, including an empty result,
        ' leaves it unchecked and disables the group.
        If LookupHandlers.LookupValue2("TGPKey", "Settings", DictionaryAddIn.ClientName, "", False, False) = "True" Then
            chkEnableRemoteControl.Checked = True
        Else
            chkEnableRemoteControl.Checked = False
            grpRemoteControlConfig.Enabled = False
        End If

        ' In debug mode the group's enabled state follows the checkbox. Outside debug mode, the
        ' configuration block further down disables the group anyway.
        If DictionaryAddIn.IsDebugMode Then
            grpRemoteControlConfig.Enabled = chkEnableRemoteControl.Checked
            btn_Upd_SharedLocation.Enabled = True
            btn_Upd_ThisClient.Enabled = True
        Else
            grpFormElastic.Enabled = False
        End If

        ' Registration stays available only when admin bypass or debug mode is on.
        If Not (DictionaryAddIn.IsAdminBypass Or DictionaryAddIn.IsDebugMode) Then
            btnRegistration.Enabled = False
            btnRegistration.BackColor = SystemColors.GrayText
        End If

        dur = Now - started

        ' Each cleared flag hides its navigation button. Some flags also disable the matching
        ' overlay panel, so that panel stays inactive even if it is reached another way.
        If Not DictionaryAddIn.FlagBit1 Then
            btn_P_CopyPaste.Visible = False
            advPnlCopyPaste.Enabled = False
        End If
        If Not DictionaryAddIn.FlagBit0 Then
            btn_P_ElasticWindows.Visible = False
        End If

        If Not DictionaryAddIn.FlagBit4 Then
            btn_P_NextID.Visible = False
        End If


        If Not DictionaryAddIn.FlagBit7 Then
            btn_P_TGPRemember.Visible = False
            advPnlRemember.Enabled = False
        End If

        If Not DictionaryAddIn.FlagBit12 Then
            btn_P_TGPBridge.Visible = False
            advPnlBridge.Enabled = False

        End If

        If Not DictionaryAddIn.FlagBit9 Then
            btn_P_TGPValidate.Visible = False


            ' For this flag the grid is disabled rather than an overlay panel.
            dgvValidate.Enabled = False

        End If


        If Not DictionaryAddIn.FlagBit10 Then
            btn_P_TGPPassword.Visible = False
            advPnlPasswordReset.Enabled = False
        End If

        ' The test is "not equal to False", so a missing or empty value counts as hide: the
        ' notifier is hidden and the box is checked. Only the exact string "False" shows the
        ' notifier. The null checks skip the notifier when it does not exist.
        If LookupHandlers.LookupValue2("HideCheckBox", "Settings", DictionaryAddIn.ClientName, "", False, False) <> "False" Then

            If Not DictionaryAddIn.Notifier Is Nothing Then
                DictionaryAddIn.Notifier.Visible = False


            End If

            chkHideCheckBox.Checked = True

        Else
            If Not DictionaryAddIn.Notifier Is Nothing Then
                DictionaryAddIn.Notifier.Visible = True

            End If
            chkHideCheckBox.Checked = False
        End If

        ' Same defaulting as HideCheckBox: anything except "False" checks the box.
        If LookupHandlers.LookupValue2("DisableGreetings", "Settings", DictionaryAddIn.ClientName, "", False, False) <> "False" Then
            chkDisableGreetings.Checked = True
        Else
            chkDisableGreetings.Checked = False
        End If

        ' The opposite default from the two settings above: only "True" checks this box.
        If LookupHandlers.LookupValue2("PerformUpdate", "Settings", "", "", False, False) = "True" Then
            chkPerformUpdate.Checked = True
        Else
            chkPerformUpdate.Checked = False
        End If

        txtNewDLLLocation.Text = LookupHandlers.LookupValue2("DLLSource", "Settings", "", "", False, False)


        txtPartnerName.Text = LookupHandlers.LookupValue2("Partner", "Settings", "", "", False, False)
        txtSupportEmail.Text = LookupHandlers.LookupValue2("SupportEmail", "Settings", "", "", False, False)

        dur = Now - started


        Dim folder2 As String

        ' The folder is derived from the assembly's CodeBase. If that gives an empty result, the
        ' fixed install path is used instead. The Replace calls then remove a "file:\" prefix and
        ' the assembly's file-name segment wherever they occur.
        folder2 = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Trim
        If String.IsNullOrEmpty(folder2) Then
            folder2 = "C:\Program Files (x86)\Solnenia\DynamicsGP\"
        End If
        folder2 = folder2.Replace("file:\", "").Replace("\TitaniumGP.dll", "")


        ' The clean quantity always starts at 1000 on load; it is not read from stored settings.
        txtCleanQty.Text = "1000"

        dur = Now - started


        ' This is the same condition as the registration check above, written as two negations
        ' joined with And. Users without admin bypass or debug mode lose the maintenance and
        ' activation buttons.
        If Not DictionaryAddIn.IsAdminBypass And Not DictionaryAddIn.IsDebugMode Then


            btnCleanSQLJob.Enabled = False
            btnEnableRemember.Enabled = False

            btnActivate.Enabled = False
            btnDeactiv.Enabled = False
            btnGroupActivate.Enabled = False

        End If


        'GP configuration
        If DictionaryAddIn.IsDebugMode = False Then

            ' Without debug mode, the timeout, path and update fields are locked, and the security
            ' warnings are hidden because nothing they warn about can be edited.
            txtSQLTimeout.Enabled = False
            txtSQLPasteTimeout.Enabled = False
            btnExcelLocation.Enabled = False

            txtSaveToExcelLoc.Enabled = False
            txtNewDLLLocation.Enabled = False
            btnNewTGPFolder.Enabled = False
            chkPerformUpdate.Enabled = False
            lvConfig.BackColor = SystemColors.Control
            grpFormElastic.Enabled = False

            lblSecurityWarning1.Visible = False
            lblSecurityWarning2.Visible = False
            grpRemoteControlConfig.Enabled = False
        Else
            lblSecurityWarning1.Visible = True
            lblSecurityWarning2.Visible = True


        End If

        dur = Now - started

        ' Applies all the layout changes made above in one pass, before any background work
        ' starts.
        ResumeLayout()

        dur = Now - started

        Dim test As String = "test"

        ' AsynchronousCalls runs on the UI thread before the new thread starts. A new Thread is a
        ' foreground thread by default, so InitializeSession can keep the process alive until it
        ' finishes. Any control it touches must be reached through Invoke.
        AsynchronousCalls()
        Dim t As New System.Threading.Thread( _
           New System.Threading.ThreadStart(AddressOf InitializeSession))
        t.Start()


        ' This trace is written right after the thread starts, so it can run while
        ' InitializeSession is still working.
        Dim logged As Boolean = DictionaryAddIn.WriteTrace(test & Now.ToString, "Settings", "Info")

        Catch ex As Exception
            ' Resumes layout so the form is not left suspended after a failure. Exceptions raised
            ' inside the InitializeSession thread are not caught here.
            ResumeLayout()
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(ex.Message, "Form Load", 0, 0, "", Nothing, "Error")
        End Try
    End Sub

End Class
End Namespace
