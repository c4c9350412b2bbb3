' Event handlers for the configuration form that save per-form settings and run small UI
' behaviours. When a level-2 node is selected in tvFormConfig, its trimmed text serves as the form
' name. Text or checkbox changes then write each setting through LookupHandlers.ExecuteWrite,
' keyed by a table string and that name. Both save handlers use the same guards: the node level
' check, and skipping all writes whenever _isFillingScreenSettings is True. Other handlers
' recolour the selected tree node on focus changes, open a properties window from a grid click,
' and filter grid rows by series.
Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on edits to either control, and each time writes both the elastic size and the
    ''' top-plus value, so changing one also saves the other again.
    ''' </summary>
    Private Sub SaveTopPlusSetting(sender As Object, e As System.EventArgs) Handles txtTopPlus.TextChanged, cmbElasticSize.TextChanged

        Try
            ' Or does not short-circuit, so a missing selection throws and the Catch turns
            ' it into no write. Only level-2 nodes are saved, and nothing is saved while _isFillingScreenSettings
            ' is True.
            If tvFormConfig.SelectedNode.Level <> 2 Or _isFillingScreenSettings Then Exit Sub
            Dim formName As String = tvFormConfig.SelectedNode.Text.Trim
            ' A node whose text is empty or blank skips both writes without raising an error.
            If Not formName.Trim = "" Then
                Dim settingKey As String = StringTable.ReadString(11077)
                ' IIf evaluates every argument, so all table reads run. The combo text is matched
                ' against two table strings and mapped to the value paired with the match; any
                ' other text, including empty, maps to the third value.
                Dim elasticSize As String = IIf(cmbElasticSize.Text.Trim = StringTable.ReadString(3806803), StringTable.ReadString(39348), IIf(cmbElasticSize.Text.Trim = StringTable.ReadString(3806832), StringTable.ReadString(3891261), StringTable.ReadString(3891268)))
                Dim elasticResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", elasticSize, False)
                settingKey = StringTable.ReadString(3891306)
                ' The strings returned by the writes are kept in locals but not examined here, so
                ' only an exception thrown by ExecuteWrite reaches the user.
                Dim topPlusResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", txtTopPlus.Text.Trim, False)
            End If
        Catch k As Exception
            ' A missing selection throws at the level check and then ends silently because of this
            ' test; other exceptions show their message.
            If tvFormConfig.SelectedNode IsNot Nothing Then System.Windows.Forms.MessageBox.Show(k.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Any listed checkbox change writes all fifteen flags from their current check states, not
    ''' only the flag that changed.
    ''' </summary>
    Private Sub SaveCheckboxSettings(sender As Object, e As System.EventArgs) Handles chkElasticNotes.CheckedChanged, chkTGPRemember.CheckedChanged, _
    chkAddressValidation.CheckedChanged, chkDocktoParent.CheckedChanged, chkAutoLoad.CheckedChanged, chkWindowProperties.CheckedChanged, _
    chkElasticDataForm.CheckedChanged, chkEnableNextId.CheckedChanged, chkEnableElastic.CheckedChanged, chkEnableSaveToExcel.CheckedChanged, _
    chkEnablePaste.CheckedChanged, chkEnableCopy.CheckedChanged, chkTGPFileAttachments.CheckedChanged, chkFormCreateViews.CheckedChanged
        ' The writes run one after another. If one throws, the writes already done stay stored,
        ' the rest are skipped and the error is shown.
        Try
            If tvFormConfig.SelectedNode.Level <> 2 Or _isFillingScreenSettings Then Exit Sub
            Dim formName As String = tvFormConfig.SelectedNode.Text.Trim
            If Not formName.Trim = "" Then
                Dim settingKey As String = ""
                'settings
                Dim hasNotesOrAttachments As Boolean = chkElasticNotes.Checked Or chkTGPFileAttachments.Checked
                settingKey = StringTable.ReadString(779973)
                ' Each flag is stored as one of two table strings, the first when checked and the
                ' second when not, and every flag uses that same pair; CStr converts the Object
                ' returned by IIf.
                Dim autoLoadResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkAutoLoad.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(783043)
                Dim dockToParentResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkDocktoParent.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(785382)
                Dim addressValidationResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkAddressValidation.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(4309)
                Dim elasticNotesResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkElasticNotes.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(91956)
                Dim rememberResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkTGPRemember.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(12713)
                Dim enableCopyResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkEnableCopy.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(12739)
                Dim enablePasteResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkEnablePaste.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(38973)
                Dim saveToExcelResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkEnableSaveToExcel.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(38996)
                Dim enableElasticResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkEnableElastic.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                'window and form
                settingKey = StringTable.ReadString(3891321)
                Dim windowPropertiesResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkWindowProperties.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(3891354)
                Dim elasticDataFormResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkElasticDataForm.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(39011)
                Dim enableNextIdResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkEnableNextId.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(1706733)
                ' chkFormProgressBar is not in the Handles list, so toggling it alone stores
                ' nothing until one of the listed boxes changes.
                Dim progressBarResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkFormProgressBar.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(3891275)
                Dim createViewsResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkFormCreateViews.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
                settingKey = StringTable.ReadString(785203)
                Dim fileAttachmentsResult As String = LookupHandlers.ExecuteWrite(settingKey, formName, "", CStr(IIf(chkTGPFileAttachments.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)
            End If
        Catch k As Exception
            If tvFormConfig.SelectedNode IsNot Nothing Then System.Windows.Forms.MessageBox.Show(k.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Paired with HighlightSelectedNode: focus entering the tree restores a white background on
    ''' the selected node, and any exception is ignored.
    ''' </summary>
    Private Sub ClearNodeHighlight(sender As Object, e As System.EventArgs) Handles tvFormConfig.GotFocus

        Try
            If tvFormConfig.SelectedNode Is Nothing Then Exit Sub
            tvFormConfig.SelectedNode.BackColor = System.Drawing.Color.White
        Catch k As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Painting the selected node tomato when the tree loses focus keeps the selection visible
    ''' while the user works in other controls.
    ''' </summary>
    Private Sub HighlightSelectedNode(sender As Object, e As System.EventArgs) Handles tvFormConfig.LostFocus

        Try
            If tvFormConfig.SelectedNode Is Nothing Then Exit Sub
            tvFormConfig.SelectedNode.BackColor = System.Drawing.Color.Tomato
        Catch k As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Has no Handles clause; each call creates and shows a new modeless AboutForm, and any
    ''' exception is ignored.
    ''' </summary>
    Private Sub OpenDetailForm(sender As Object, e As System.EventArgs)

        Try

            Dim aboutForm As New AboutForm
            aboutForm.Show()
        Catch k As Exception
        End Try

    End Sub

    Private Sub UpdateConfigListEnabled(sender As Object, e As System.EventArgs) Handles chkTitaniumGP.CheckedChanged

        ' The enabled state of lvConfig follows the check state of chkTitaniumGP.
        If chkTitaniumGP.Checked Then
            lvConfig.Enabled = True
        Else
            lvConfig.Enabled = False
        End If

    End Sub

    Private Sub OpenPropertiesOnCellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvValidate.CellClick

        ' Acts only on the column named by the table string; RowIndex >= 0 excludes header clicks,
        ' which report -1. And evaluates both sides, so the column lookup runs even for header
        ' clicks.
        If e.ColumnIndex = dgvValidate.Columns(StringTable.ReadString(3812228)).Index And e.RowIndex >= 0 Then
            Dim dictionaryForm As Microsoft.Dexterity.Bridge.DictionaryForm = Nothing
            ' window is never assigned here, so PropertiesForm receives Nothing for _window.
            Dim window As Microsoft.Dexterity.Bridge.Window = Nothing
            Try
                Dim formName As String = dgvValidate.Rows(e.RowIndex).Cells(StringTable.ReadString(3917473)).Value.ToString.Trim
                ' The form is opened using the same key cell that gave formName; if that cell's
                ' Value is Nothing, ToString throws and the message box shows the error.
                dictionaryForm = LookupHandlers.OpenFormByKey(dgvValidate.Rows(e.RowIndex).Cells(StringTable.ReadString(3917473)).Value.ToString.Trim)
                Dim propertiesForm As New PropertiesForm With {._dictionaryForm = dictionaryForm, ._window = window, ._ewKeys = formName}
                ' The window suffix comes from a second column, and _initialTab is set from a
                ' table string before the form is shown.
                propertiesForm._windowSuffix = dgvValidate.Rows(e.RowIndex).Cells(StringTable.ReadString(3811949)).Value.ToString.Trim
                propertiesForm._initialTab = StringTable.ReadString(91979)
                propertiesForm.txtPropFormName.Text = formName
                propertiesForm.Show()

            Catch k As Exception
                ' Resets the Visual Basic Err object as well as reporting the exception.
                Err().Clear()
                System.Windows.Forms.MessageBox.Show(k.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Empty and without a Handles clause, so calling it does nothing.
    ''' </summary>
    Private Sub HandleNoOp(sender As Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Filters dgvValidate to the chosen series. A row stays visible only when its first cell
    ''' equals the selected item, and every row is shown when the selection equals one particular
    ''' table string.
    ''' </summary>
    Private Sub FilterRowsBySeries(sender As Object, e As System.EventArgs) Handles cmbSeriesFilter_Validate.SelectedIndexChanged

        Try
            Dim row As System.Windows.Forms.DataGridViewRow
            ' The current cell is cleared first so that the row holding it can be hidden.
            dgvValidate.CurrentCell = Nothing
            For Each row In dgvValidate.Rows
                ' For example, with "X" selected, a row whose first cell is "X" is shown and one
                ' holding "Y" is hidden. With no selected item, ToString throws on the first row
                ' and the empty Catch leaves every row as it was.
                If row.Cells(0).Value <> cmbSeriesFilter_Validate.SelectedItem.ToString() And Not cmbSeriesFilter_Validate.SelectedItem.ToString() = StringTable.ReadString(16940) Then
                    row.Visible = False

                Else
                    row.Visible = True
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub


End Class
End Namespace
