' Event handlers for the configuration form's bridge, remote-control and home-panel controls. The
' bridge handlers create an exchange folder tree under a chosen root and save the SQL connection
' settings and per-entry scripts as "TGPBridge" settings through LookupHandlers.ExecuteWrite.
' RefreshEntryScripts reads the same per-entry keys back with LookupValue2, and it sets the text
' box Tags that GenerateBridgeFiles later uses to build those keys. The panel buttons open child
' forms or show one of the form's panels, some only after a flag check.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports daltaDex

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    Private Sub GenerateBridgeFiles(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTGPBridgeActivate.Click
        '*************************************************************************
        ' Creates the folder structure for company if this is intented        *
        '*************************************************************************
        Try
            ' FullName resolves a relative path against the current directory; an empty or invalid
            ' folder text throws here, so the error message appears before any folder is created
            ' or any setting is saved.
            Dim bridgeRoot As String = New System.IO.DirectoryInfo(txtTGPBridgeFolder.Text).FullName

            Dim folderNames As New ArrayList
            folderNames.Add("Company User Data Tables")
            folderNames.Add("CompanyData")
            folderNames.Add("SmartList Reports")

            ' Each export subfolder is named after the trimmed database name, so every database
            ' gets its own Export branch, for example Export\DB1\Import\Logs.
            folderNames.Add("Export\" & DictionaryAddIn.DatabaseName.ToString.Trim)
            folderNames.Add("Export\" & DictionaryAddIn.DatabaseName.ToString.Trim & "\UserTables")
            folderNames.Add("Export\" & DictionaryAddIn.DatabaseName.ToString.Trim & "\Logs")
            folderNames.Add("Export\" & DictionaryAddIn.DatabaseName.ToString.Trim & "\Import")
            folderNames.Add("Export\" & DictionaryAddIn.DatabaseName.ToString.Trim & "\Import\Logs")


            For Each xFolder In folderNames
                ' Folders that already exist are skipped. CreateDirectory also creates any missing
                ' parent folders, so the order of the list does not matter for nested paths.
                If System.IO.Directory.Exists(System.IO.Path.Combine(bridgeRoot, xFolder)) Then
                Else
                    ' Try to create the directory.
                    Dim di As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(System.IO.Path.Combine(bridgeRoot, xFolder))
                End If
            Next xFolder

            '----------- SQL Server
            Dim keyA As String = "TGPBridge"
            Dim keyB As String = "SQLName"
            ' keyA and keyB swap roles between calls, but each call passes the setting name first
            ' and the section "TGPBridge" second. This first call stores an empty value for
            ' SQLName.
            Dim sqlNameResult As String = LookupHandlers.ExecuteWrite(keyB, keyA, "", "", False)
            keyB = "SQLServer"
            keyA = "TGPBridge"
            LookupHandlers.ExecuteWrite(keyB, keyA, "", txtSQLServer.Text, False)

            keyA = "SQLDatabase"
            keyB = "TGPBridge"
            Dim databaseResult As String = LookupHandlers.ExecuteWrite(keyA, keyB, "", SqlDatabaseTextBox.Text, False)

            keyB = "SQLUser"
            keyA = "TGPBridge"
            ' With integrated authentication the login and password are stored as empty strings
            ' and the mode as "Windows Trusted"; otherwise the text box values are stored and the
            ' mode is "Server and Windows".
            Dim userResult As String = LookupHandlers.ExecuteWrite(keyB, keyA, "", IIf(rbSQLIntegAuth.Checked, "", txtSQLLogin.Text), False)

            keyA = "SQLPassword"
            keyB = "TGPBridge"
            Dim passwordResult As String = LookupHandlers.ExecuteWrite(keyA, keyB, "", IIf(rbSQLIntegAuth.Checked, "", txtSQLPassword.Text), False)

            keyB = "SQLMode"
            keyA = "TGPBridge"
            Dim modeResult As String = LookupHandlers.ExecuteWrite(keyB, keyA, "", IIf(rbSQLIntegAuth.Checked, "Windows Trusted", "Server and Windows"), False)

            '-----------------------------------------------------------

            '----------- TGPBridge
            keyA = "Folder"
            keyB = "TGPBridge"
            ' The folder is saved exactly as typed, not as the resolved bridgeRoot.
            LookupHandlers.ExecuteWrite(keyA, keyB, "", txtTGPBridgeFolder.Text, False)
            '-----------------------------------------------------------

            '----------- TGPBridge - Entries
            keyB = "EntriesActive" & txtSQLCopyPasteScript.Tag + cmbTGPBridgeEntryIndex.SelectedItem
            keyA = "TGPBridge"
            ' An active entry is stored as an empty value and an inactive one as "Disable";
            ' RefreshEntryScripts reads an empty value back as checked.
            Dim activeResult As String = LookupHandlers.ExecuteWrite(keyB, keyA, "", IIf(chkTGPCopyPasteEntity.Checked, "", "Disable"), False)

            keyA = "EntriesScript" & txtSQLCopyPasteScript.Tag + cmbTGPBridgeEntryIndex.SelectedItem
            keyB = "TGPBridge"
            Dim scriptResult As String = LookupHandlers.ExecuteWrite(keyA, keyB, "", txtSQLCopyPasteScript.Text, False)


            keyB = "EntriesSLErrorProc" & txtTGPBridgeErrorProc.Tag + cmbTGPBridgeEntryIndex.SelectedItem
            keyA = "TGPBridge"
            LookupHandlers.ExecuteWrite(keyB, keyA, "", txtTGPBridgeErrorProc.Text, False)


            keyA = "EntriesSLPreTransfer" & txtTGPBridgePreProc.Tag + cmbTGPBridgeEntryIndex.SelectedItem
            keyB = "TGPBridge"
            LookupHandlers.ExecuteWrite(keyA, keyB, "", txtTGPBridgePreProc.Text, False)

            keyB = "EntriesSLPostTransfer" & txtTGPBridgePostProc.Tag + cmbTGPBridgeEntryIndex.SelectedItem
            keyA = "TGPBridge"
            Dim postProcResult As String = LookupHandlers.ExecuteWrite(keyB, keyA, "", txtTGPBridgePostProc.Text, False)
            '-----------------------------------------------------------

            Me.btnTGPBridgeActivate.Text = "Proceso Finalizado"
        Catch ex As Exception
            ' Any failure in folder creation or in a settings write stops the remaining steps and
            ' is reported in red.
            DictionaryAddIn.ShowMessage("Crear Rutas Facturación Electrpinica " & ex.Message, "pfV2_Create_Struct_Folders", 0, 0, "", Color.Red, "FrmConfiguration")
        End Try
    End Sub

    Private Sub BrowseBridgeFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTGPBridgeFolder.Click
        Try
            ' Seeding SelectedPath with the current text opens the dialog at that folder. The
            ' dialog result is not checked, and SelectedPath is copied back either way.
            FolderBrowserDialog1.SelectedPath = txtTGPBridgeFolder.Text
            FolderBrowserDialog1.Description = "TGPBridge Exchange Folder"
            FolderBrowserDialog1.ShowDialog()
            txtTGPBridgeFolder.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Carpeta Comunicación con TGPBridge " & ex.Message, "TGPBridge Folder", 0, 0, "", Nothing, "FrmConfiguration")
        End Try
    End Sub

    Private Sub RefreshEntryScripts(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTGPBridgeEntryIndex.SelectedIndexChanged
        Try
            If cmbTGPBridgeEntryIndex.SelectedItem Is Nothing Then
                Me.cmbTGPBridgeEntryIndex.SelectedItem = ""
            End If
            ' The Tags must match the keys written by GenerateBridgeFiles. If no entity is
            ' selected, ToString throws, the empty Catch swallows the error, and the fields keep
            ' their previous values.
            txtSQLCopyPasteScript.Tag = Me.cmbCopyPasteEntities.SelectedItem.ToString
            txtTGPBridgeErrorProc.Tag = Me.cmbCopyPasteEntities.SelectedItem.ToString
            txtTGPBridgePreProc.Tag = Me.cmbCopyPasteEntities.SelectedItem.ToString
            txtTGPBridgePostProc.Tag = Me.cmbCopyPasteEntities.SelectedItem.ToString

            ' The box is checked only when the stored value is empty, mirroring the
            ' empty/"Disable" encoding used when saving.
            Me.chkTGPCopyPasteEntity.Checked = IIf(LookupHandlers.LookupValue2("EntriesActive" & txtSQLCopyPasteScript.Tag + cmbTGPBridgeEntryIndex.SelectedItem, "TGPBridge", "", "", False, False) = "", True, False)
            Me.txtSQLCopyPasteScript.Text = LookupHandlers.LookupValue2("EntriesScript" & txtSQLCopyPasteScript.Tag + cmbTGPBridgeEntryIndex.SelectedItem, "TGPBridge", "", "", False, False)
            Me.txtTGPBridgeErrorProc.Text = LookupHandlers.LookupValue2("EntriesSLErrorProc" & txtTGPBridgeErrorProc.Tag + cmbTGPBridgeEntryIndex.SelectedItem, "TGPBridge", "", "", False, False)
            txtTGPBridgePreProc.Text = LookupHandlers.LookupValue2("EntriesSLPreTransfer" & txtTGPBridgePreProc.Tag + cmbTGPBridgeEntryIndex.SelectedItem, "TGPBridge", "", "", False, False)
            txtTGPBridgePostProc.Text = LookupHandlers.LookupValue2("EntriesSLPostTransfer" & txtTGPBridgePostProc.Tag + cmbTGPBridgeEntryIndex.SelectedItem, "TGPBridge", "", "", False, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToggleBusinessHoursIdle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTGPRemote_ActiveInBusinessHours.CheckedChanged
        Try
            ' The idle-minutes control during business hours is enabled only while its checkbox is
            ' checked.
            If CType(sender, CheckBox).Checked Then
                Me.nudTGPRemote_IddleMinutesBusinessHours.Enabled = True
            Else
                Me.nudTGPRemote_IddleMinutesBusinessHours.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToggleAfterHoursIdle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTGPRemote_ActiveAfterHours.CheckedChanged
        Try
            ' Same rule for the after-hours idle-minutes control.
            If CType(sender, CheckBox).Checked Then
                Me.nudTGPRemote_IddleMinutesAftersHours.Enabled = True
            Else
                Me.nudTGPRemote_IddleMinutesAftersHours.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NoOpHandler1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTGPRemote_BusHrsEnd.ValueChanged, dtTGPRemote_BusHrsStart.ValueChanged
    End Sub

    Private Sub NoOpClosingHandler(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtTGPRemote_BusHrsStart.Validating

    End Sub

    Private Sub OpenRemoteControlConfig(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTGPRemoteControlUserConfiguration.Click
        Try
            ' Only one configuration window is kept open. A later click activates the existing
            ' instance and brings it to the front instead of creating another.
            If Not Application.OpenForms.OfType(Of frmTGPRemoteControlUserConfig).Any Then
                Dim childForm2 As New frmTGPRemoteControlUserConfig
                childForm2.Show()
            Else
                Application.OpenForms.OfType(Of frmTGPRemoteControlUserConfig).First.Activate()
                Application.OpenForms.OfType(Of frmTGPRemoteControlUserConfig).First.BringToFront()

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowFirstChildForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_TGPResources.Click
        ' Each click opens a new, non-modal instance; no existing window is reused.
        Dim frm As New DbSearchForm
        frm.Show()
    End Sub

    Private Sub ShowLicensedForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_TGPSafe.Click
        ' "And" evaluates both flags. The form opens only in debug mode or with the admin bypass;
        ' otherwise only the message is shown.
        If Not DictionaryAddIn.IsDebugMode And Not DictionaryAddIn.IsAdminBypass Then
            Dim lCancel As Boolean = DictionaryAddIn.ShowMessage("The CopyPasteTable_v2 tool is not active for this company/database. Please talk to your sales person.", "Advanced Titanium Support", 0, 0, "", Nothing, "FrmConfiguration")
        Else

            Dim lFrmSecurityAudit As New SecurityAuditForm
            lFrmSecurityAudit.Show()
        End If
    End Sub

    Private Sub NoOpHandler2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSQLObjects.Click
    End Sub

    Private Sub ShowHostedControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSecurityWarning1.Click
        ' The initializer sets the form's _dictionaryForm field from DictionaryAddIn before the
        ' form is shown.
        Dim frm As New PropertiesForm With {._dictionaryForm = DictionaryAddIn.DictionaryForm}
        CType(frm, Control).Show()

    End Sub

    Private Sub ShowSecondChildForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_FileAttachments.Click
        ' A new file explorer window opens on every click.
        Dim lFrmFileAttachments As New FileExplorerForm
        lFrmFileAttachments.Show()
    End Sub

    Private Sub NoOpHandler3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteControlThursdayCheckBox.CheckedChanged
    End Sub

    Private Sub NoOpHandler4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnabledAdLogin.Click

    End Sub

    Private Sub OpenLabelPrinting2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_TGPLabeling.Click
        ' A new label printing window opens on every click, with no single-instance check.
        Dim fLabelPritingFrm As New frmLabelPrinting
        fLabelPritingFrm.Show()

    End Sub

    Private Sub ShowThirdChildForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_TGPImages.Click
        ' A new annotation window opens on every click.
        Dim eCollExpFrm As New AnnotationForm
        eCollExpFrm.Show()
    End Sub

    Private Sub PaintGradientBackground(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlHome.Paint
        Dim g As Graphics = e.Graphics
        ' The gradient spans the form's client area, from its top-left to its bottom-right corner,
        ' so its angle follows the form's size rather than the panel's.
        Dim gradientStartPoint As Point = Me.ClientRectangle.Location
        Dim gradientEndPoint As New Point(Me.ClientRectangle.Right, Me.ClientRectangle.Bottom)
        Using b As New LinearGradientBrush( _
            gradientStartPoint, gradientEndPoint, _
            Color.LightGray, Color.FromArgb(184, 173, 203))

            ' Only the invalidated clip area is filled. Because the brush endpoints stay fixed,
            ' partial repaints line up with the rest of the gradient. The Using block disposes the
            ' brush after each paint.
            g.FillRectangle(b, e.ClipRectangle)
        End Using
    End Sub

    Private Sub ShowCopyPastePanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_CopyPaste.Click
        Try
            ' ShowSplashOnly runs before the panel is made visible. The copy/paste tree is built
            ' only while _copyPasteInitialized is False.
            ShowSplashOnly()
            If Not _copyPasteInitialized Then
                BuildCopyPasteTree()
            End If

            Me.pnlCopyPaste.Visible = True
            Me.Text = "Copy/Paste Table v3"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowConfigPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_SystemConfig.Click
        Try
            ShowSplashOnly()

            ' _configLoaded is set before the list is initialized, and InitializeConfigList runs
            ' only while _configInitialized is False.
            _configLoaded = True
            If Not _configInitialized Then
                InitializeConfigList()
            End If
            Me.pnlConfig.Visible = True
            ' Removing the handler before adding it keeps exactly one ItemCheck subscription.
            ' Delegates for the same method and instance compare equal, so repeated clicks do not
            ' stack duplicate handlers.
            RemoveHandler lvConfig.ItemCheck, New ItemCheckEventHandler(AddressOf lvConfig_ItemCheck)
            AddHandler lvConfig.ItemCheck, New ItemCheckEventHandler(AddressOf lvConfig_ItemCheck)

            Me.Text = "System Configuration"
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ShowNextIdPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_NextID.Click

        ' When FlagBit4 is False, the tool's explanation is shown and the handler returns without
        ' showing the panel.
        If DictionaryAddIn.FlagBit4 = False Then
            Dim llcancel As Boolean = DictionaryAddIn.ShowMessage("The Next Customer ID, Vendor ID Assignment Tool is not active for this company/database. This is an optional GP setup tool used to generate and maintain custom sequential numbering for Customer ID (CUSTNMBR) and/or Vendor ID (VENDORID).", "Advanced Titanium Support", 0, 0, "", Nothing, "FrmConfiguration")
            Exit Sub
        Else

            Try
                ' The panel is shown after ShowSplashOnly; any exception is swallowed, and the
                ' title may then stay unchanged.
                ShowSplashOnly()

                Me.pnlNextID.Visible = True
                Me.Text = "Next ID Assignment"
            Catch ex As Exception
            End Try
        End If


    End Sub


End Class
End Namespace
