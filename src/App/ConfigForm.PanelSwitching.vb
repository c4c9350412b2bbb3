' Switches which content panel the configuration form shows when a sidebar button is clicked, and
' opens separate tool windows. Each Show method follows the same order: call ShowSplashOnly, load
' the panel's data if its flag says it has not been loaded, make the target panel visible, then
' set the form caption. Some handlers first check a DictionaryAddIn condition; if it fails they
' show a message and return without touching the panels. The Open methods create a window only
' while DictionaryAddIn.IsProcessing is False. CheckNewTgpVersion compares a DLL's file version
' with this assembly's version and shows the result as an icon. Exceptions in the panel handlers
' are caught and dropped, so a failure leaves the form as far as it got.
Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the DLL in the folder typed into txtNewDLLLocation has a higher file
    ''' version than the executing assembly. An equal or lower version, a missing file or any
    ''' exception gives False. boolShowError only controls whether exceptions also raise a message
    ''' box.
    ''' </summary>
    Private Function CheckNewTgpVersion(Optional ByVal boolShowError As Boolean = False) As Boolean
        Try
            Dim thisverison As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
            Dim NewTGPDLL As String = txtNewDLLLocation.Text.Trim
            ' Adds a trailing backslash when it is missing, so the file name is joined as a path
            ' segment. For example, C:\x becomes C:\x\ before the file name is appended.
            If Not NewTGPDLL.EndsWith("\") Then NewTGPDLL = NewTGPDLL & "\"
            NewTGPDLL = NewTGPDLL & "TitaniumGP.dll"
            NewFolderMessageLabel.Text = ""
            ' Sets the default result, so the missing-file branch returns False without assigning
            ' it again.
            CheckNewTgpVersion = False
            If FileIO.FileSystem.FileExists(NewTGPDLL) Then
                ' A FileVersion of Nothing, or a string that Version cannot parse, throws here and
                ' is handled by the general Catch below.
                Dim NewTGPVer As New Version(System.Diagnostics.FileVersionInfo.GetVersionInfo(NewTGPDLL).FileVersion.ToString)
                Select Case NewTGPVer.CompareTo(thisverison)
                    Case 0
                        CheckNewTgpVersion = False
                        NewFolderPicture.Image = ImageResources.tab_icon_security
                    Case 1
                        CheckNewTgpVersion = True
                        NewFolderPicture.Image = ImageResources.tab_icon_accept
                    Case -1
                        CheckNewTgpVersion = False
                        NewFolderPicture.Image = ImageResources.tab_action_stop
                End Select
            Else
                NewFolderMessageLabel.Text = ""
            End If
        Catch ex As NotSupportedException
            CheckNewTgpVersion = False
            NewFolderPicture.Image = ImageResources.tab_action_stop
            NewFolderMessageLabel.Text = "Invalid Directory."
            If boolShowError Then DictionaryAddIn.ShowMessage(ex.Message & " click ok on this message and try again. ", "Advanced Alert: Unknown Error.", 0, 0, "", Nothing, StringTable.ReadString(12546))
        Catch ex As Exception
            CheckNewTgpVersion = False
            If boolShowError Then DictionaryAddIn.ShowMessage(ex.Message, "Advanced Alert: Unknown Error", 0, 0, "", Nothing, StringTable.ReadString(12546))
        Finally
            ' Resets the VB Err object, so later On Error style checks do not see an error left by
            ' this call.
            Err.Clear()
        End Try
    End Function
    Private Sub ShowHomePanel2(sender As Object, e As EventArgs)
        Try
            ' SuspendLayout and ResumeLayout bracket the switch, so the panel change and the
            ' caption are laid out in one pass.
            Me.SuspendLayout()
            ShowSplashOnly()
            pnlHome.Visible = True
            Me.Text = "Home"
            Me.ResumeLayout()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowUserPanel(sender As Object, e As EventArgs) Handles btn_P_UserPreferences.Click
        Try
            Me.SuspendLayout()
            ShowSplashOnly()
            ' The profile is reloaded only when the form is not read-only; in read-only mode the
            ' panel keeps whatever it already held.
            If Not _isReadOnly Then LoadUserProfile()
            pnlUser.Visible = True
            Me.Text = "Codeunit(s)"
            Me.ResumeLayout()
        Catch ex As Exception
            ' Balances SuspendLayout if a step above throws, so layout is not left suspended.
            Me.ResumeLayout()
        End Try
    End Sub
    Private Sub ShowConfigPanel2(sender As Object, e As EventArgs)
        Try
            ShowSplashOnly()
            _configLoaded = True
            ' InitializeConfigList runs only while _configInitialized is False, so repeated visits
            ' do not rebuild the list.
            If Not _configInitialized Then InitializeConfigList()
            pnlConfig.Visible = True
            ' Removing the handler before adding it keeps a single ItemCheck subscription however
            ' often the panel is shown; RemoveHandler does nothing when the handler is not
            ' attached.
            RemoveHandler lvConfig.ItemCheck, AddressOf lvConfig_ItemCheck
            AddHandler lvConfig.ItemCheck, AddressOf lvConfig_ItemCheck
            Me.Text = "TitaniumGP Settings"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowFormsPanel(sender As Object, e As EventArgs) Handles btn_P_ElasticWindows.Click
        Try
            ShowSplashOnly()
            ' The tree is built only while _formsLoaded is False.
            If Not _formsLoaded Then InitializeTree()
            pnlForms.Visible = True
            Me.Text = "Forms"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowTheButtonPanel(sender As Object, e As EventArgs) Handles btn_P_TheButton.Click
        Try
            ShowSplashOnly()
            If Not _buttonLoaded Then LoadTheButtonPanel()
            pnltheButton.Visible = True
            ' Refresh forces an immediate repaint of the freshly loaded panel.
            pnltheButton.Refresh()
            Me.Text = "TheButton"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowDashPanel2(sender As Object, e As EventArgs) Handles btn_P_Dashboard.Click
        Try
            ShowSplashOnly()
            pnlDash.Visible = True
            Me.Text = "Dashboard"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowSearchPanel2(sender As Object, e As EventArgs) Handles btn_P_Search.Click
        Try
            ShowSplashOnly()
            pnlSearch.Visible = True
            Me.Text = "Search"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowNextIdPanel2(sender As Object, e As EventArgs)
        ' This check runs before any panel change, so a failed check leaves the current panel
        ' showing.
        If Not DictionaryAddIn.FlagBit4 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3845036), "Not Activated", 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        Try
            ShowSplashOnly()
            pnlNextID.Visible = True
            Me.Text = "Validate"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowCloudPanel(sender As Object, e As EventArgs) Handles btn_P_Features.Click
        Try
            ShowSplashOnly()
            pnlCloud.Visible = True
            Me.Text = "Cloud"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ShowTheButtonPanel, but without the forced Refresh.
    ''' </summary>
    Private Sub ShowTheButtonPanelFast(sender As Object, e As EventArgs)
        Try
            ShowSplashOnly()
            If Not _buttonLoaded Then LoadTheButtonPanel()
            pnltheButton.Visible = True
            Me.Text = "TheButton"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowValidatePanel(sender As Object, e As EventArgs) Handles btn_P_TGPValidate.Click
        ' When the check fails, a message is shown and the current panel stays as it was.
        If Not DictionaryAddIn.IsEnabled Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3845465), StringTable.ReadString(3845683), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        Try
            ShowSplashOnly()
            ' LoadValidationPanel runs only while _isConfirmed is False.
            If Not _isConfirmed Then LoadValidationPanel()
            pnlValidate.Visible = True
            Me.Text = "HR"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowCheckUpdatesPanel2(sender As Object, e As EventArgs) Handles btn_P_CheckForUpdates.Click
        Try
            ShowSplashOnly()
            pnlCheckUpdates.Visible = True
            Me.Text = "TitaniumGP Updates"
            ' The update check runs after the panel is visible and is skipped while _isLoading is
            ' True.
            If Not _isLoading Then CheckForUpdates()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowFileAttachmentsPanel(sender As Object, e As EventArgs)
        Try
            ShowSplashOnly()
            pnlFileAttachments.Visible = True
            Me.Text = "File Attachments"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub OpenAdminForm(sender As Object, e As EventArgs) Handles btn_P_TGPExecute.Click
        ' Both conditions must hold: DynamicTabEnabled shows a message when it fails, while
        ' IsProcessing being True silently does nothing.
        If Not DictionaryAddIn.DynamicTabEnabled Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3845887), StringTable.ReadString(3845683), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        Try
            If Not DictionaryAddIn.IsProcessing Then
                ' Each qualifying click creates a new, separate DetailsForm; earlier windows are
                ' not reused.
                Dim newWindow As New DetailsForm
                newWindow.Show()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub OpenContactForm(sender As Object, e As EventArgs) Handles btn_P_SQLLibrary.Click
        Try
            ' While processing, the click is ignored and no message is shown; otherwise a new
            ' SqlObjectForm opens on every click.
            If Not DictionaryAddIn.IsProcessing Then
                Dim newWindow As New SqlObjectForm
                newWindow.Show()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OpenSecondaryForm(sender As Object, e As EventArgs) Handles btn_P_ElasticDesigner.Click
        Try
            If Not DictionaryAddIn.IsProcessing Then
                Dim newWindow As New ControlDesignerForm
                newWindow.Show()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub OpenToolForm(sender As Object, e As EventArgs) Handles btn_P_Tools.Click
        Try
            If Not DictionaryAddIn.IsProcessing Then
                Dim newWindow As New ScreenShotForm
                newWindow.Show()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowTgpBridgePanel2(sender As Object, e As EventArgs) Handles btn_P_TGPBridge.Click
        Try
            ShowSplashOnly()
            BridgePanel.Visible = True
            Me.Text = "TGP Bridge"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowRememberPanel(sender As Object, e As EventArgs) Handles btn_P_TGPRemember.Click
        Try
            ' The three checks run in order and the first one that fails shows its message, so the
            ' IsProcessing message takes priority over the other two.
            If DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3846154), StringTable.ReadString(807550), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If Not DictionaryAddIn.FlagBit7 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3846251), StringTable.ReadString(3846469), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If Not DictionaryAddIn.IsAdminBypass Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3846522), StringTable.ReadString(3846469), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            ShowSplashOnly()
            pnlRemember.Visible = True
            Me.Text = StringTable.ReadString(3846682)
            ' LoadRememberTree runs after the panel is shown and is skipped while
            ' _isPendingRefresh is True.
            If Not _isPendingRefresh Then LoadRememberTree()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowHelpForm(sender As Object, e As EventArgs) Handles btn_P_Purchase.Click
        Try
            ' The Nothing check comes before the IsDisposed check, so IsDisposed is never read on
            ' Nothing. A shared form that was closed and disposed is replaced rather than reused.
            If DictionaryAddIn.ViewerForm Is Nothing Then
                DictionaryAddIn.ViewerForm = New LicenseForm
            End If
            If DictionaryAddIn.ViewerForm.IsDisposed Then
                DictionaryAddIn.ViewerForm = New LicenseForm
            End If
            ' The tab is set before Show, so the form opens on that tab whether it is new or
            ' reused.
            DictionaryAddIn.ViewerForm.ActiveTab = StringTable.ReadString(3846737)
            DictionaryAddIn.ViewerForm.Show()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowContactUsPanel(sender As Object, e As EventArgs) Handles btn_P_ContactUs.Click
        Try
            ShowSplashOnly()
            pnlContactUs.Visible = True
            Me.Text = StringTable.ReadString(3846744)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ShowRemoteControlPanel(sender As Object, e As EventArgs) Handles btn_P_TGPRemoteControl.Click
        ' When the role check fails, a message is shown and the current panel stays as it was.
        If Not DictionaryAddIn.FlagsRoleAllowed Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3846795), StringTable.ReadString(3847073), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        Try
            ShowSplashOnly()
            ' LoadSettings runs only while _isEnabled is False.
            If Not _isEnabled Then LoadSettings()
            pnlRemoteControl.Visible = True
            Me.Text = "Remote Control"
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ShowButtonPanel()
        Try
            ' Unlike ShowTheButtonPanel, this does not call LoadTheButtonPanel, so the panel shows
            ' whatever an earlier load left in it.
            ShowSplashOnly()
            pnltheButton.Visible = True
            Me.Text = "TheButton"
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ShowContactPanel()
        Try
            ShowSplashOnly()
            pnlContactUs.Visible = True
            Me.Text = "Contact Us"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows the Forms panel and selects the third-level node whose Tag matches screenTitle,
    ''' ignoring surrounding spaces. Only that depth is searched.
    ''' </summary>
    Public Sub SelectFormNode(Optional ByVal screenTitle As String = "")
        ' The caption set here differs from the "Forms" caption used by ShowFormsPanel.
        Try
            ShowSplashOnly()
            pnlForms.Visible = True
            Me.Text = "TGP Forms (Class)"
            ' The nodes are typed as Object, so the nodes and tag members are resolved at run
            ' time. A Tag of Nothing throws, which ends the search through the Catch.
            For Each node As Object In tvFormConfig.Nodes
                For Each cnode As Object In node.nodes
                    For Each lnode As Object In cnode.Nodes
                        If (lnode.tag).ToString.Trim = screenTitle.Trim Then
                            ' Every match is assigned, so the last matching node wins. An empty
                            ' screenTitle matches tags that are blank or contain only spaces.
                            tvFormConfig.SelectedNode = lnode
                        End If
                    Next lnode
                Next cnode
            Next node
            ' Focusing the tree makes the selected node show as highlighted; the Boolean result of
            ' Focus is not used.
            Dim b As Boolean = tvFormConfig.Focus
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
