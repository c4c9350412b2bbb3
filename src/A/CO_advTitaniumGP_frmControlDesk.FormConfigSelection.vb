' Loads the per-user, per-window options on the control desk's form configuration page whenever a
' node is picked in its tree view. A level-1 node blanks every option and stops. Any other node's
' trimmed text is taken as a window name, which decides which checkboxes are enabled. That name,
' with the current Dynamics user id, is then looked up once per option through CO_tgpCheckConfig.
' CO_WaitToSaveOptions is raised for the whole load and lowered in a Finally block, and a failure
' shows a red message instead of propagating.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Applications
Imports System.Net.Mail
Imports Excel = Microsoft.Office.Interop.Excel

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every node selection. The power-user check sets the group's Enabled state on both
    ''' branches, while the window-specific enabling and the value loading run only for nodes whose
    ''' level is not 1.
    ''' </summary>
    Private Sub CO_tvFormConfig_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CO_tvFormConfig.AfterSelect

        Dim sqlCmd As New SqlCommand
        Dim sWindowName As String
        Dim ex As Exception

        ' Raised before any control is touched and held until the Finally block, so it stays True
        ' during all the programmatic Checked and Text changes below; Exit Try and exceptions
        ' still reach the Finally that resets it.
        CO_WaitToSaveOptions = True

        Try
            ' A level-1 node is not looked up: every option is reset to empty or unchecked instead
            ' of being read from configuration. Nodes at level 0 or at level 2 and deeper are not
            ' caught by this test and go on to the lookups with their node text.
            If CO_tvFormConfig.SelectedNode.Level = 1 Then
                ' Same rule as the non-level-1 path below, so the group's enabled state tracks the
                ' user's power-user flag whichever branch runs.
                CO_grpFormElastic.Enabled = (Dynamics.Globals.PowerUser.Value = True)

                CO_cmbElasticSize.Text = ""
                CO_txtTopPlus.Text = ""
                CO_chkAutoLoad.Checked = False
                CO_chkDocktoParent.Checked = False
                CO_chkAddressValidation.Checked = False
                CO_chkElasticNotes.Checked = False
                CO_chkTGPRemember.Checked = False
                CO_chkEnableCopy.Checked = False
                CO_chkEnablePaste.Checked = False
                CO_chkEnableSaveToExcel.Checked = False
                CO_chkEnableElastic.Checked = False
                CO_chkWindowProperties.Checked = False
                CO_chkElasticDataForm.Checked = False
                CO_chkEnableNextId.Checked = False
                CO_chkFormProgressBar.Checked = False
                ' Leaves the Try block at once; the Finally still runs and clears
                ' CO_WaitToSaveOptions.
                Exit Try
            End If

            'lookup config for this user and window
            If Dynamics.Globals.PowerUser.Value = True Then
                ' The group is enabled only for power users. For other users it is disabled.
                CO_grpFormElastic.Enabled = True
            Else
                CO_grpFormElastic.Enabled = False
            End If

            ' The trimmed node caption is both the value compared against the CO_sWN window
            ' constants and the window key passed to every configuration lookup, so a caption that
            ' does not equal a constant is treated as an ordinary window for all the enabling
            ' tests.
            sWindowName = CO_tvFormConfig.SelectedNode.Text.Trim

            'Disable config options that are related to forms
            'that can't be edited
            If sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry Then
                ' These blocks only change Enabled. The Checked value of a disabled box is still
                ' loaded from configuration further down, so a disabled option can show as
                ' checked.
                CO_chkTGPRemember.Enabled = False
            Else
                CO_chkTGPRemember.Enabled = True
            End If

            If sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNProspect Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance Then
                CO_chkEnableNextId.Enabled = False
            Else
                CO_chkEnableNextId.Enabled = True
            End If

            If sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry Then
                CO_chkEnableSaveToExcel.Enabled = False
            Else
                CO_chkEnableSaveToExcel.Enabled = True
            End If

            'disable copy option for forms that don't have the option of copying a selected item
            If sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNRMBatch Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNPMBatch Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNStockCountEntry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNStockCountSch Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNQuickJournal Or _
               sWindowName = CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry Then
                CO_chkEnableCopy.Enabled = False
            Else
                CO_chkEnableCopy.Enabled = True
            End If

            'load settings
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefTGPHelpAutoLoadKey, sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "") = CO_sYes Then
                CO_chkAutoLoad.Checked = True
            Else
                CO_chkAutoLoad.Checked = False
            End If

            ' Dock to parent is read under the second auto-load key and counts as on only when the
            ' stored value equals CO_sValidateAddress, not CO_sYes.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefTGPHelpAutoLoadKey2, sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "") = CO_sValidateAddress Then
                CO_chkDocktoParent.Checked = True
            Else
                CO_chkDocktoParent.Checked = False
            End If

            Dim sValue As String
            ' This key holds the elastic size choice rather than a checkbox flag; its value is
            ' mapped to a combo index just below.
            sValue = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefAddressValidationKey, sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "")

            ' The indexes 0, 1 and 2 must match the order of the combo's items. A stored value
            ' other than these three clears the selection.
            If sValue = CO_sNA Then
                CO_cmbElasticSize.SelectedIndex = 0
            ElseIf sValue = CO_sSmall Then
                CO_cmbElasticSize.SelectedIndex = 1
            ElseIf sValue = CO_sMedium Then
                CO_cmbElasticSize.SelectedIndex = 2
            Else
                CO_cmbElasticSize.SelectedIndex = -1
            End If

            ' The address validation checkbox uses its own key and, unlike the combo above, is
            ' switched on by CO_sYes.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnableAddressValidationKey, _
                                sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "") _
                                = CO_sYes Then
                CO_chkAddressValidation.Checked = True
            Else
                CO_chkAddressValidation.Checked = False
            End If

            ' Remember and elastic notes both treat CO_sYes as on.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_RememberKey, _
                                sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "") _
                                = CO_sYes Then
                CO_chkTGPRemember.Checked = True
            Else
                CO_chkTGPRemember.Checked = False
            End If

            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_ElasticNotesKey, _
                                sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "") _
                                = CO_sYes Then
                CO_chkElasticNotes.Checked = True
            Else
                CO_chkElasticNotes.Checked = False
            End If

            ' The progress bar option, like dock to parent, is on only for CO_sValidateAddress.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_FormProgressBarKey, _
                                sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "") _
                                = CO_sValidateAddress Then
                CO_chkFormProgressBar.Checked = True
            Else
                CO_chkFormProgressBar.Checked = False
            End If

            ' The stored string is shown as is, with no parsing or range check, so whatever was
            ' saved for this key appears in the box.
            CO_txtTopPlus.Text = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_ElasticField12Key, sWindowName, Dynamics.Globals.UserId.Value.ToString.Trim, "")

            ' From here the fourth argument is no longer empty. Copy and paste pass their own
            ' trimmed checkbox caption, and these two boxes turn on only for CO_sValidateAddress.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnableCopyKey, _
                                sWindowName, _
                                Dynamics.Globals.UserId.Value.ToString.Trim, _
                                (CO_chkEnableCopy.Text.Trim)) _
                                = CO_sValidateAddress Then
                CO_chkEnableCopy.Checked = True
            Else
                CO_chkEnableCopy.Checked = False
            End If

            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnablePasteKey, _
                                sWindowName, _
                                Dynamics.Globals.UserId.Value.ToString.Trim, _
                                (CO_chkEnablePaste.Text.Trim)) _
                                = CO_sValidateAddress Then
                CO_chkEnablePaste.Checked = True
            Else
                CO_chkEnablePaste.Checked = False
            End If

            ' The fourth argument is built from the box's current Checked state: CO_sYes if
            ' checked, CO_sValidateAddress if not. This path does not clear the controls first, so
            ' that state is whatever the previously selected window left. For example, a box left
            ' checked by the last window passes CO_sYes here, and the result is then tested
            ' against CO_sValidateAddress.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnableSaveToExcelKey, _
                                sWindowName, _
                                Dynamics.Globals.UserId.Value.ToString.Trim, _
                                IIf(CO_chkEnableSaveToExcel.Checked, CO_sYes, CO_sValidateAddress)) _
                                = CO_sValidateAddress Then
                CO_chkEnableSaveToExcel.Checked = True
            Else
                CO_chkEnableSaveToExcel.Checked = False
            End If

            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnableEnableElasticKey, _
                                sWindowName, _
                                Dynamics.Globals.UserId.Value.ToString.Trim, _
                                IIf(CO_chkEnableElastic.Checked, CO_sYes, CO_sValidateAddress)) _
                                = CO_sValidateAddress Then
                CO_chkEnableElastic.Checked = True
            Else
                CO_chkEnableElastic.Checked = False
            End If

            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnableShowWindowPropertiesKey, _
                                sWindowName, _
                                Dynamics.Globals.UserId.Value.ToString.Trim, _
                            IIf(CO_chkWindowProperties.Checked, CO_sYes, CO_sValidateAddress)) _
                                = CO_sValidateAddress Then
                CO_chkWindowProperties.Checked = True
            Else
                CO_chkWindowProperties.Checked = False
            End If

            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnableElasticDataFormKey, _
                                sWindowName, _
                                Dynamics.Globals.UserId.Value.ToString.Trim, _
                                IIf(CO_chkElasticDataForm.Checked, CO_sYes, CO_sValidateAddress)) _
                                = CO_sValidateAddress Then
                CO_chkElasticDataForm.Checked = True
            Else
                CO_chkElasticDataForm.Checked = False
            End If

            ' Next id follows the same pattern as the four lookups before it. Its Enabled state
            ' was set earlier from the maintenance-window list, independently of the value loaded
            ' here.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_GetPrefCO_EnableEnableNextIdKey, _
                                sWindowName, _
                                Dynamics.Globals.UserId.Value.ToString.Trim, _
                            IIf(CO_chkEnableNextId.Checked, CO_sYes, CO_sValidateAddress) _
                                ) = CO_sValidateAddress Then
                CO_chkEnableNextId.Checked = True
            Else
                CO_chkEnableNextId.Checked = False
            End If

        Catch ex
            ' Shows the exception text after the CO_sEFConfiguringOptions prefix in red. Nothing
            ' is rolled back: controls assigned before the failing lookup keep their new values,
            ' and later ones keep the previous window's.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sEFConfiguringOptions & ex.Message, CO_sET2Info, vbOK, CO_iT2AlertW, "", Color.Red)
        Finally
            ' Runs on every exit path, whether the load ends normally, leaves early through Exit
            ' Try for a level-1 node, or passes through the error message.
            CO_WaitToSaveOptions = False
        End Try

    End Sub
End Class
End Namespace
