' Handles three events of a configuration form: loading saved per-form settings into the
' screen-settings controls when a tree node is picked, opening the company generation window, and
' a refresh button. When a node at Level 2 of tvFormConfig is selected (Level is zero-based, so
' the third tier), its trimmed text becomes the form key. That key decides which checkboxes are
' enabled, and it is passed with DictionaryAddIn.ClientName to a series of LookupValue2 reads that
' set the checkboxes, the size combo and the top-plus text. Any other node clears those controls
' instead. The shared flag _isFillingScreenSettings stays true while the controls are filled and
' is reset on every way out.
Imports System.Data.SqlClient
Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFormConfigNodeSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFormConfig.AfterSelect
        Dim x_Cmd As New SqlClient.SqlCommand
        ' The flag is raised before anything touches the controls and is cleared in Finally, so it
        ' drops on the early Exit Sub below, on normal completion and after an exception alike.
        _isFillingScreenSettings = True
        Try
            ' Only Level 2 nodes carry a form's settings. Root and group nodes blank every control
            ' and disable the group box, so no values from the previous selection stay on screen.
            If tvFormConfig.SelectedNode.Level <> 2 Then
                grpFormElastic.Enabled = False
                cmbElasticSize.Text = ""
                txtTopPlus.Text = ""
                chkAutoLoad.Checked = False
                chkDocktoParent.Checked = False
                chkAddressValidation.Checked = False
                chkElasticNotes.Checked = False
                chkTGPRemember.Checked = False
                chkEnableCopy.Checked = False
                chkEnablePaste.Checked = False
                chkEnableSaveToExcel.Checked = False
                chkEnableElastic.Checked = False
                chkWindowProperties.Checked = False
                chkElasticDataForm.Checked = False
                chkEnableNextId.Checked = False
                chkFormProgressBar.Checked = False
                chkFormCreateViews.Checked = False
                chkTGPFileAttachments.Checked = False
                Exit Sub
            Else
                ' The group box is switched on only in debug mode. Otherwise its Enabled state is
                ' left as it was, so after a non-Level-2 node has disabled it, it stays disabled.
                If DictionaryAddIn.IsDebugMode Then
                    Select Case True
                        Case Else
                            grpFormElastic.Enabled = True
                    End Select
                End If
            End If
            ' FN is the form key used by every list match and every lookup that follows. Trim
            ' keeps stray spaces in the node text from breaking those equality tests.
            Dim FN As String = tvFormConfig.SelectedNode.Text.Trim
            ' These Enabled lists only gate user input. The Checked values further down are loaded
            ' for every form, so a disabled box can still show a stored tick.
            If FN = DictionaryAddIn.Choice42 Or FN = DictionaryAddIn.MessageKey41 Or FN = DictionaryAddIn.MessageKey05 Or FN = DictionaryAddIn.MessageKey02 Or FN = DictionaryAddIn.MessageKey39 Or FN = DictionaryAddIn.MessageKey03 Or FN = DictionaryAddIn.MessageKey16 Or FN = DictionaryAddIn.MessageKey50 Or FN = DictionaryAddIn.MessageKey09 Or FN = DictionaryAddIn.MessageKey10 Or FN = DictionaryAddIn.MessageKey51 Or FN = DictionaryAddIn.MessageKey49 Or FN = DictionaryAddIn.MessageKey17 Or FN = DictionaryAddIn.MessageKey42 Then
                chkTGPRemember.Enabled = True
            Else
                chkTGPRemember.Enabled = False
            End If
            If FN = DictionaryAddIn.MessageKey05 Or FN = DictionaryAddIn.NextIdFormKey Or FN = DictionaryAddIn.MessageKey51 Or FN = DictionaryAddIn.MessageKey10 Or FN = DictionaryAddIn.MessageKey17 Then
                chkEnableNextId.Enabled = True
            Else
                chkEnableNextId.Enabled = False
            End If

            If FN = DictionaryAddIn.MessageKey42 Or FN = DictionaryAddIn.MessageKey32 Or FN = DictionaryAddIn.MessageKey22 Or FN = DictionaryAddIn.MessageKey22 Or FN = DictionaryAddIn.MessageKey48 Or FN = DictionaryAddIn.MessageKey35 Then
                chkEnableSaveToExcel.Enabled = True
            Else
                chkEnableSaveToExcel.Enabled = False
            End If

            If FN = DictionaryAddIn.MessageKey48 Or FN = DictionaryAddIn.Choice03 Or FN = DictionaryAddIn.Choice04 Or FN = DictionaryAddIn.MessageKey42 Or FN = DictionaryAddIn.Choice32 Or FN = DictionaryAddIn.MessageKey32 Or FN = DictionaryAddIn.MessageKey35 Or FN = DictionaryAddIn.CopyFormKey1 Or FN = DictionaryAddIn.CopyFormKey2 Or FN = DictionaryAddIn.ScreenTitleSkipAq Or FN = DictionaryAddIn.MessageKey20 Or FN = DictionaryAddIn.MessageKey22 Or FN = DictionaryAddIn.Choice33 Or FN = DictionaryAddIn.MessageKey17 Or FN = DictionaryAddIn.MessageKey46 Or FN = DictionaryAddIn.CopyFormKey3 Or FN = DictionaryAddIn.MessageKey29 Or FN = DictionaryAddIn.Choice49 Or FN = DictionaryAddIn.ScreenTitleIndexC Or FN = DictionaryAddIn.MessageKey37 Or FN = DictionaryAddIn.MessageKey38 Or FN = DictionaryAddIn.Choice53 Then
                chkEnableCopy.Enabled = True
            Else
                chkEnableCopy.Enabled = False
            End If

            ' Two test styles are used below. An "=" test against entry 39355 ticks the box only
            ' on that exact stored value. A "<>" test against entry 89498 ticks it for anything
            ' except that value, including a result that matches neither entry.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), FN, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                chkAutoLoad.Checked = True
            Else
                chkAutoLoad.Checked = False
            End If

            ' Docking uses the "<>" style. Any stored result other than entry 89498 ticks
            ' chkDocktoParent, while chkAutoLoad above needs an exact match with entry 39355.
            If LookupHandlers.LookupValue2(StringTable.ReadString(783043), FN, DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                chkDocktoParent.Checked = True
            Else
                chkDocktoParent.Checked = False
            End If

            ' Only three stored sizes are recognised. Any other value clears the combo
            ' selection.
            Select Case LookupHandlers.LookupValue2(StringTable.ReadString(11077), FN, DictionaryAddIn.ClientName, "", False, False)
                ' A stored value equal to entry 39348 selects the first combo item, entry 3891261
                ' the second and entry 3891268 the third. This relies on the combo listing those
                ' sizes in that order.
                Case StringTable.ReadString(39348)
                    cmbElasticSize.SelectedIndex = 0
                Case StringTable.ReadString(3891261)
                    cmbElasticSize.SelectedIndex = 1
                Case StringTable.ReadString(3891268)
                    cmbElasticSize.SelectedIndex = 2
                Case Else
                    ' SelectedIndex -1 leaves the combo with no item chosen rather than keeping
                    ' the previous form's size.
                    cmbElasticSize.SelectedIndex = -1
            End Select

            If LookupHandlers.LookupValue2(StringTable.ReadString(785382), FN, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                chkAddressValidation.Checked = True
            Else
                chkAddressValidation.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(91956), FN, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                chkTGPRemember.Checked = True
            Else
                chkTGPRemember.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(4309), FN, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                chkElasticNotes.Checked = True
            Else
                chkElasticNotes.Checked = False
            End If

            ' Progress bar and create-views both use the "<>" test, so they read as ticked unless
            ' entry 89498 is stored.
            If LookupHandlers.LookupValue2(StringTable.ReadString(1706733), FN, DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                chkFormProgressBar.Checked = True
            Else
                chkFormProgressBar.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(3891275), FN, DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                chkFormCreateViews.Checked = True
            Else
                chkFormCreateViews.Checked = False
            End If

            ' The raw lookup result goes straight into the text box, with no parsing or range
            ' check here.
            txtTopPlus.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3891306), FN, DictionaryAddIn.ClientName, "", False, False)

            ' For copy and paste, the checkbox's own trimmed caption is passed as the fourth
            ' LookupValue2 argument, where the earlier lookups pass an empty string.
            If LookupHandlers.LookupValue2(StringTable.ReadString(12713), FN, DictionaryAddIn.ClientName, chkEnableCopy.Text.Trim, False, False) <> StringTable.ReadString(89498) Then
                chkEnableCopy.Checked = True
            Else
                chkEnableCopy.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(12739), FN, DictionaryAddIn.ClientName, chkEnablePaste.Text.Trim, False, False) <> StringTable.ReadString(89498) Then
                chkEnablePaste.Checked = True
            Else
                chkEnablePaste.Checked = False
            End If

            ' The box's current Checked state is turned into entry 39355 (ticked) or entry 89498
            ' (unticked) and passed as the fourth argument. The same pattern is repeated for the
            ' next five checkboxes.
            If LookupHandlers.LookupValue2(StringTable.ReadString(38973), FN, DictionaryAddIn.ClientName, CStr(IIf(chkEnableSaveToExcel.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False, False) <> StringTable.ReadString(89498) Then
                chkEnableSaveToExcel.Checked = True
            Else
                chkEnableSaveToExcel.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(38996), FN, DictionaryAddIn.ClientName, CStr(IIf(chkEnableElastic.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False, False) <> StringTable.ReadString(89498) Then
                chkEnableElastic.Checked = True
            Else
                chkEnableElastic.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(3891321), FN, DictionaryAddIn.ClientName, CStr(IIf(chkWindowProperties.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False, False) <> StringTable.ReadString(89498) Then
                chkWindowProperties.Checked = True
            Else
                chkWindowProperties.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(785203), FN, DictionaryAddIn.ClientName, CStr(IIf(chkTGPFileAttachments.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False, False) <> StringTable.ReadString(89498) Then
                chkTGPFileAttachments.Checked = True
            Else
                chkTGPFileAttachments.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(3891354), FN, DictionaryAddIn.ClientName, CStr(IIf(chkElasticDataForm.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False, False) <> StringTable.ReadString(89498) Then
                chkElasticDataForm.Checked = True
            Else
                chkElasticDataForm.Checked = False
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(39011), FN, DictionaryAddIn.ClientName, CStr(IIf(chkEnableNextId.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False, False) <> StringTable.ReadString(89498) Then
                chkEnableNextId.Checked = True
            Else
                chkEnableNextId.Checked = False
            End If

            ' Exit Try jumps to Finally, which clears the fill flag.
            Exit Try
        Catch ex As System.Exception
            Dim wiErrorString As String
            ' The error text is the string table entry followed by the exception message. It is
            ' shown in red, and the handler then returns normally instead of rethrowing.
            wiErrorString = StringTable.ReadString(3891377) + ex.Message
            Dim wiResult As Boolean = DictionaryAddIn.ShowMessage(wiErrorString, StringTable.ReadString(3891436), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        Finally
            _isFillingScreenSettings = False
        End Try
    End Sub


    ''' <summary>
    ''' Company generation opens only when the admin bypass is set; otherwise a message is shown and
    ''' nothing opens. Show is modeless, so this handler returns at once. Any exception is shown
    ''' in a message.
    ''' </summary>
    Private Sub OpenElasticDataForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReloadSQLObjects.Click
        Try
            ' The form is constructed before the bypass check, so it is created on both branches
            ' but shown only on the Else branch.
            Dim objProgressBar As New GenerateCompaniesForm
            If Not DictionaryAddIn.IsAdminBypass Then
                ' The refusal message passes Nothing as its colour, while the Catch below passes
                ' Color.Red for real errors.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3846522), StringTable.ReadString(3846469), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            Else
                ' Show is called on the new instance, so each click with the bypass set opens a
                ' separate window.
                objProgressBar.Show()
            End If
        Catch ex As System.Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3846469), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub


    ''' <summary>
    ''' The click is handed straight to CheckForUpdates. This handler has no Try block of its own,
    ''' unlike the two handlers above.
    ''' </summary>
    Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Upd_AtTitaniumGP.Click
        CheckForUpdates()
    End Sub

End Class
End Namespace
