' Event handlers for a control-desk form that turn checkbox, radio button, text and tree-view
' input into stored settings. Template choices are written straight into shared properties of
' CO_advTitaniumGP_TitaniumGP. Per-form options are keyed by the text of the node selected in
' CO_tvFormConfig and written through CO_tgpSaveConfig. CO_WaitToSaveOptions gates these writes:
' the per-form handlers return early while it is True, and the remote-session handler passes its
' negation to the save call. Other buttons and grid clicks open separate windows for logs,
' remembered queries and form properties.
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Dexterity.Bridge
Imports GPConnNet
Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits Form

    ''' <summary>
    ''' The extended and regular radio buttons both write CO_TemplateExtended. If the two are
    ''' grouped so that checking one unchecks the other, both events fire and agree: checking
    ''' rbExtended writes True from this handler, and rbRegular turning off writes Not False, also
    ''' True.
    ''' </summary>
    Private Sub CO_rbExtended_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_rbExtended.CheckedChanged
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = CO_rbExtended.Checked
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub CO_rbRegular_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_rbRegular.CheckedChanged
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = Not CO_rbRegular.Checked
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The checkbox state is copied as-is into the shared multi-document template flag, with no
    ''' validation.
    ''' </summary>
    Private Sub CO_chkMultidocument_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_chkMultidocument.CheckedChanged
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument = CO_chkMultidocument.Checked
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub CO_chkAAcounting_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_chkAAcounting.CheckedChanged
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TemplateAA = CO_chkAAcounting.Checked
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' When CO_rFeatureTGPRemember is True, the evaluation-expired message is shown and the handler
    ''' returns before any window is created. Otherwise every click opens a new non-modal instance.
    ''' </summary>
    Private Sub CO_btn_Remember_Query_Click(ByVal e As Object, ByVal g As EventArgs) Handles CO_btn_Remember_Query.Click
        Dim fTGPCRReg As CO_advTitaniumGP_frmTGPRemember
        Try
            If CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemember = True Then
                Select Case True
                    Case True
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(My.Resources.Evaluation & "!", My.Resources.EvalVersionExpired, False, False, "", Color.Gold, My.Resources.Close)
                End Select
                Exit Sub
            End If
            fTGPCRReg = New CO_advTitaniumGP_frmTGPRemember
            fTGPCRReg.Show()
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Both branches use the same configuration and section names and differ only in the value,
    ''' TRUEE or FALSEE. The last argument is Not CO_WaitToSaveOptions, so while that flag is True
    ''' the save call receives False there.
    ''' </summary>
    Private Sub CO_chkTGPRemote_CloseRemoteDisconnectedSessions_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_chkTGPRemote_CloseRemoteDisconnectedSessions.CheckedChanged
        Try
            Dim CO_vConf As String
            Dim CO_vSection As String
            If CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Checked = True Then
                Select Case True
                    Case True
                        CO_vConf = My.Resources.Constantt
                        CO_vSection = My.Resources.TitaniumGPRemote
                End Select
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_vConf, CO_vSection, "", My.Resources.TRUEE, Not CO_WaitToSaveOptions)
            Else
                Select Case True
                    Case True
                        CO_vConf = My.Resources.Constantt
                        CO_vSection = My.Resources.TitaniumGPRemote
                End Select
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_vConf, CO_vSection, "", My.Resources.FALSEE, Not CO_WaitToSaveOptions)
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The dialog starts in the application startup folder. Only an OK result copies the chosen
    ''' path into CO_txtSaveToExcelLoc; on cancel, or on any caught exception, the textbox keeps its
    ''' previous text.
    ''' </summary>
    Private Sub CO_btnExcelLocation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_btnExcelLocation.Click
        Dim folderDlg As FolderBrowserDialog
        Dim ex As Exception
        Try
            folderDlg = New FolderBrowserDialog
            folderDlg.SelectedPath = System.Windows.Forms.Application.StartupPath
            Select Case True
                Case folderDlg.ShowDialog = DialogResult.OK
                    Select Case True
                        Case True
                            CO_txtSaveToExcelLoc.Text = folderDlg.SelectedPath
                    End Select
            End Select
        Catch ex
        End Try
    End Sub

    Private Sub CO_grpFormElastic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_grpFormElastic.Click
        Try
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the TopPlus textbox and the elastic size combo, so every keystroke or selection
    ''' change saves both settings for the selected form.
    ''' </summary>
    Private Sub CO_FormConfig_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_txtTopPlus.TextChanged, CO_cmbElasticSize.TextChanged
        Dim vForm As String
        Dim ex As Exception
        Try
            Select Case True
                ' Or evaluates both sides, so Level is read even while CO_WaitToSaveOptions is
                ' True. Level 0 nodes are roots and are not saved. If no node is selected, reading
                ' Level throws, the empty Catch takes it, and nothing is written.
                Case Me.CO_tvFormConfig.SelectedNode.Level = 0 Or CO_WaitToSaveOptions
                    Exit Sub
            End Select
            vForm = Me.CO_tvFormConfig.SelectedNode.Text.Trim
            Select Case True
                Case vForm.Trim <> ""
                    ' The elastic size is saved as a Boolean, unlike the checkbox settings, which
                    ' are saved as strings. "Big" gives True; "Normal" and any other text give
                    ' False, so a typed value such as "Small" is stored the same as Normal.
                    ' TopPlus is stored as the trimmed text, with no check that it is numeric.
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.tgpRegElastic, vForm, "", IIf(CO_cmbElasticSize.Text.Trim = My.Resources.Big, True, IIf(CO_cmbElasticSize.Text.Trim = My.Resources.Normal, False, False)), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.TopPlus, vForm, "", CO_txtTopPlus.Text.Trim, True)
            End Select
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Any of the thirteen checkboxes triggers this handler, and it rewrites all thirteen settings
    ''' for the selected form. One toggle therefore stores the full current state of every box, not
    ''' just the one that changed.
    ''' </summary>
    Private Sub CO_FormConfig_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_chkElasticNotes.CheckedChanged, _
    CO_chkAutoLoad.CheckedChanged, CO_chkDocktoParent.CheckedChanged, CO_chkAddressValidation.CheckedChanged, CO_chkTGPRemember.CheckedChanged, _
    CO_chkFormProgressBar.CheckedChanged, CO_chkEnableElastic.CheckedChanged, CO_chkElasticDataForm.CheckedChanged, CO_chkWindowProperties.CheckedChanged, _
    CO_chkEnableSaveToExcel.CheckedChanged, CO_chkEnablePaste.CheckedChanged, CO_chkEnableNextId.CheckedChanged, CO_chkEnableCopy.CheckedChanged
        Dim vForm As String
        Dim ex As Exception
        Try
            Select Case True
                ' Uses the same guard as the text handler: root nodes and the wait flag stop the
                ' save, and no selection ends in the empty Catch.
                Case Me.CO_tvFormConfig.SelectedNode.Level = 0 Or CO_WaitToSaveOptions
                    Exit Sub
            End Select
            vForm = Me.CO_tvFormConfig.SelectedNode.Text.Trim
            Select Case True
                Case vForm.Trim <> ""
                    ' Values are written as the TRUEE and FALSEE resource strings. Each setting
                    ' name comes from resources, and some names differ from their checkbox, for
                    ' example CO_chkDocktoParent is saved under DockLeft.
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.AutoLoad, vForm, "", IIf(CO_chkAutoLoad.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.DockLeft, vForm, "", IIf(CO_chkDocktoParent.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.Addressvalidation, vForm, "", IIf(CO_chkAddressValidation.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.ElasticNotes, vForm, "", IIf(CO_chkElasticNotes.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.FormProgressBar, vForm, "", IIf(CO_chkFormProgressBar.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.TGPRemember, vForm, "", IIf(CO_chkTGPRemember.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.Copy, vForm, "", IIf(CO_chkEnableCopy.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.Paste, vForm, "", IIf(CO_chkEnablePaste.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.EnableSaveToExcel, vForm, "", IIf(CO_chkEnableSaveToExcel.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.ElasticActivate, vForm, "", IIf(CO_chkEnableElastic.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.WindowProperties, vForm, "", IIf(CO_chkWindowProperties.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.ElasticDataForm, vForm, "", IIf(CO_chkElasticDataForm.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
                    CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(My.Resources.enableNextId, vForm, "", IIf(CO_chkEnableNextId.Checked = True, My.Resources.TRUEE, My.Resources.FALSEE), True)
            End Select
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Together with the LostFocus handler, this marks the selected form in Tomato while focus is
    ''' on the option controls and restores White when the tree regains focus. With no selection,
    ''' nothing changes.
    ''' </summary>
    Private Sub CO_tvFormConfig_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles CO_tvFormConfig.GotFocus
        Try
            Select Case True
                Case CO_tvFormConfig.SelectedNode Is Nothing
                    Exit Sub
                Case Else
                    CO_tvFormConfig.SelectedNode.BackColor = Color.White
            End Select
        Catch
        End Try
    End Sub

    Private Sub CO_tvFormConfig_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles CO_tvFormConfig.LostFocus
        Try
            Select Case True
                Case CO_tvFormConfig.SelectedNode Is Nothing
                    Exit Sub
                Case Else
                    CO_tvFormConfig.SelectedNode.BackColor = Color.Tomato
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each click creates and shows a new non-modal log window; any exception is caught and
    ''' ignored.
    ''' </summary>
    Private Sub CO_btnEventLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_BtnEventLog.Click
        Dim fLog As CO_advTitaniumGP_frmLog
        Dim ex As Exception
        Try
            fLog = New CO_advTitaniumGP_frmLog
            fLog.Show()
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' The config list view is enabled only while this checkbox is checked, so its enabled state
    ''' always follows the checkbox.
    ''' </summary>
    Private Sub CO_chkTitaniumGP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_chkTitaniumGP.CheckedChanged
        Try
            Select Case True
                Case CO_chkTitaniumGP.Checked
                    CO_lvConfig.Enabled = True
                Case Else
                    CO_lvConfig.Enabled = False
            End Select
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Reacts only to clicks in the Select column of a data row. RowIndex -1 is the header row and
    ''' is excluded by the &gt;= 0 test.
    ''' </summary>
    Private Sub CO_dgvValidate_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles CO_dgvValidate.CellClick
        Dim fForm As Microsoft.Dexterity.Bridge.DictionaryForm
        Dim fPropForm As Microsoft.Dexterity.Bridge.ScrollingWindow
        Dim fCurrWindowTitle As String
        Dim fPropertiesForm As CO_advTitaniumGP_frmProperties
        Dim ex As Exception

        Try
            Select Case True
                Case e.ColumnIndex = CO_dgvValidate.Columns(My.Resources.SelectStr).Index And e.RowIndex >= 0
                    ' Convert.ToString returns an empty string for a null cell value, so this
                    ' debug line cannot fail even when the lookup below would.
                    Debug.Print(Convert.ToString(CO_dgvValidate.Rows(e.RowIndex).Cells(My.Resources.FrmTitle).Value).Trim)
                    fForm = Nothing
                    fPropForm = Nothing

                    Try
                        ' Value.ToString throws if the title cell is empty. The inner Catch then
                        ' clears Err, and no properties window opens.
                        fCurrWindowTitle = CO_dgvValidate.Rows(e.RowIndex).Cells(My.Resources.FrmTitle).Value.ToString.Trim
                        fForm = CO_advTitaniumGP_tgpFunctions.CO_GetCurrentForm(CO_dgvValidate.Rows(e.RowIndex).Cells(My.Resources.FrmTitle).Value.ToString.Trim)
                        fPropertiesForm = New CO_advTitaniumGP_frmProperties
                        fPropertiesForm.CO_currForm = fForm
                        ' fPropForm is never assigned after being set to Nothing, so the
                        ' properties window is opened for a whole form with no current line. The
                        ' starting point is set to the Definition resource.
                        fPropertiesForm.CO_currLine = fPropForm
                        fPropertiesForm.CO_WindowTitle = fCurrWindowTitle
                        fPropertiesForm.CO_StartingPoint = My.Resources.Definition
                        fPropertiesForm.CO_txtPropFormName.Text = fCurrWindowTitle
                        fPropertiesForm.Show()
                    Catch ex
                        Err.Clear()
                    End Try
            End Select
        Catch
            Throw
        End Try

    End Sub

    Private Sub CO_BtnTGPRememberUpgrade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_btnTGPRememberUpgrade.Click
        Try
        Catch
            Throw
        End Try
    End Sub

End Class
End Namespace
