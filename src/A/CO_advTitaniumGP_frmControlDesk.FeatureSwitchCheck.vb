' Vets each check or uncheck of an item in the CO_lvConfig list before the list applies it,
' choosing what to do by the item's Name. For licensed modules and features, a new check is turned
' back to unchecked and a message is shown through CO_advTitaniumGP_TitaniumGP.CO_advMessage when
' CO_fConfig.CO_CanUseModule, or the matching CO_rFeature flag on CO_advTitaniumGP_TitaniumGP,
' does not allow the item. Several items also write a matching CO_Enabled flag on
' CO_advTitaniumGP_TitaniumGP and restyle the linked button on this form, and the debug item opens
' the debug form. The handler detaches itself while it works and reattaches in Finally, and it
' does nothing while CO_lvConfigEventsOn is False.
Imports System
Imports Microsoft.Dexterity.Applications
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Array

Imports Excel = Microsoft.Office.Interop.Excel
Imports System.ServiceModel

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before the list stores the new state, so writing e.NewValue decides what the item ends
    ''' up showing. Each block below compares the item's Name and only acts for its own item, but
    ''' every block is still evaluated in turn.
    ''' </summary>
    Private Sub CO_lvConfig_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        ' Lets other code fill or change the list without these checks and messages running. The
        ' exit comes before RemoveHandler, so the Finally that reattaches the handler is not
        ' reached here.
        If CO_lvConfigEventsOn = False Then Exit Sub
        If Dynamics.Globals.PowerUser.Value = False Then
            ' Setting the new value to the current one cancels the change, so users who are not
            ' power users cannot toggle any item.
            e.NewValue = e.CurrentValue
            Exit Sub
        End If
        ' Detaching stops this handler from being re-entered by any check change that happens
        ' while it runs. The matching AddHandler in Finally puts it back even when an exception is
        ' raised.
        RemoveHandler CO_lvConfig.ItemCheck, AddressOf CO_lvConfig_ItemCheck
        ' A default Color value that is passed unchanged to every CO_advMessage call below.
        Dim ThisColor As New Color
        Try

            '-----New About Tab-----
            If CO_lvConfig.Items.Item(e.Index).Name = "CO_TITANIUM" Then
                ' Only a new check is tested, so unchecking a module is always let through.
                ' Example: checking CO_GoFaster when CO_CanUseModule("CO_GoFaster") returns False
                ' sets the value back to Unchecked, and the message is shown with the key
                ' "CO_Go_Faster".
                If e.NewValue = CheckState.Checked And CO_fConfig.CO_CanUseModule("CO_TITANIUM") = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Titanium", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_MobileTimesheet" Then
                If e.NewValue = CheckState.Checked And CO_fConfig.CO_CanUseModule("CO_MobileTimesheet") = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Mobile_Timesheet", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_FieldSales" Then
                If e.NewValue = CheckState.Checked And CO_fConfig.CO_CanUseModule("CO_FieldSales") = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Field_Sales", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_TGPFax" Then
                If e.NewValue = CheckState.Checked And CO_fConfig.CO_CanUseModule("CO_TGPFax") = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_TGP_Analytics", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_TGPDocMgmt" Then
                If e.NewValue = CheckState.Checked And CO_fConfig.CO_CanUseModule("CO_TGPDocMgmt") = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Document_Management", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_TGPVendorPortal" Then
                If e.NewValue = CheckState.Checked And CO_fConfig.CO_CanUseModule("CO_TGPVendorPortal") = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Vendor_Portal", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_GoFaster" Then
                If e.NewValue = CheckState.Checked And CO_fConfig.CO_CanUseModule("CO_GoFaster") = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Go_Faster", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_TGPValidate" Then
                ' From here on, the feature items are gated by the CO_rFeature flags on
                ' CO_advTitaniumGP_TitaniumGP instead of CO_CanUseModule.
                If e.NewValue = CheckState.Checked And CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPValidate = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Validate_Transactions", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_TGPElastic" Then
                If e.NewValue = CheckState.Checked And CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Elastic_TG", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_CopyPaste" Then
                If e.NewValue = CheckState.Checked And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Copy_Paste", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_Search" Then
                If e.NewValue = CheckState.Checked And CO_advTitaniumGP_TitaniumGP.CO_rFeatureSearch = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Quick_Find", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_ExcelFeature" Then
                If e.NewValue = CheckState.Checked And CO_advTitaniumGP_TitaniumGP.CO_rFeatureSaveToExcel = False Then
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Save_To_Excel", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_NextID" Then
                ' Unchecking is always accepted and clears CO_EnabledNextID. Checking is kept only
                ' when CO_rFeatureNextID is True; otherwise it is reverted and the message is
                ' shown.
                If e.NewValue = CheckState.Unchecked Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledNextID = False
                    ' On uncheck the button is only greyed here, and its Enabled property is left
                    ' as it was.
                    CO_btnNextID.BackColor = SystemColors.GrayText
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_rFeatureNextID = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledNextID = True
                    CO_btnNextID.BackColor = SystemColors.Highlight
                    CO_btnNextID.ForeColor = SystemColors.ButtonFace
                    CO_btnNextID.Enabled = True
                Else
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Next_ID", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            ' Follows the same three-way pattern as CO_NextID, using CO_EnabledRemember,
            ' CO_rFeatureTGPRemember and CO_btnTGPRemember.
            If CO_lvConfig.Items.Item(e.Index).Name = "CO_AdvRemember" Then
                If e.NewValue = CheckState.Unchecked Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledRemember = False
                    CO_btnTGPRemember.BackColor = SystemColors.GrayText
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemember = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledRemember = True
                    CO_btnTGPRemember.BackColor = SystemColors.Highlight
                    CO_btnTGPRemember.ForeColor = SystemColors.ButtonFace
                    CO_btnTGPRemember.Enabled = True
                Else
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Advanced_Remember", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            ' This Name was already tested further up, so both blocks run for the same item. If
            ' the earlier block reverted a check, this block sees Unchecked and clears
            ' CO_EnabledValidate and disables the button without showing a second message.
            If CO_lvConfig.Items.Item(e.Index).Name = "CO_TGPValidate" Then
                If e.NewValue = CheckState.Unchecked Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate = False
                    CO_btnTGPValidate.BackColor = SystemColors.GrayText
                    ' Unlike the NextID and Remember buttons, this one is disabled as well as
                    ' greyed on uncheck.
                    CO_btnTGPValidate.Enabled = False
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPValidate = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate = True
                    CO_btnTGPValidate.BackColor = SystemColors.Highlight
                    CO_btnTGPValidate.ForeColor = SystemColors.ButtonFace
                    CO_btnTGPValidate.Enabled = True
                Else
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Validate_Transactions", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_PasswordReset" Then
                If e.NewValue = CheckState.Unchecked Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset = False
                    CO_btnPasswordReset.BackColor = SystemColors.GrayText
                    CO_btnPasswordReset.Enabled = False
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset = True
                    ' When CompanyId is 1, the button is turned on and enabled but keeps the grey
                    ' back color. Any other company id gives it the highlight color.
                    If Dynamics.Globals.CompanyId.Value = 1 Then
                        CO_btnPasswordReset.BackColor = SystemColors.GrayText
                    Else
                        CO_btnPasswordReset.BackColor = SystemColors.Highlight
                    End If
                    CO_btnPasswordReset.ForeColor = SystemColors.ButtonFace
                    CO_btnPasswordReset.Enabled = True
                Else
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Password_Reset", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_Advanced_Execute" Then
                If e.NewValue = CheckState.Unchecked Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledExecute = False
                    CO_btnTGPExecute.BackColor = SystemColors.GrayText
                    CO_btnTGPExecute.Enabled = False
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPExecute = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledExecute = True
                    CO_btnTGPExecute.BackColor = SystemColors.Highlight
                    CO_btnTGPExecute.ForeColor = SystemColors.ButtonFace
                    CO_btnTGPExecute.Enabled = True
                Else
                    e.NewValue = CheckState.Unchecked
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Advanced_Execute", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                End If
            End If

            If CO_lvConfig.Items.Item(e.Index).Name = "CO_RemoteControl" Then
                ' Has no button on this form to restyle, so only the CO_EnabledRemoteControl flag
                ' is written.
                If e.NewValue = CheckState.Unchecked Then
                    CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl = True Then
                        CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl = True
                    Else
                        e.NewValue = CheckState.Unchecked
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_Remote_Control", "CO_advManageModule: PleaseEnableTitanium", into_smiOK, ouSTOP, "", ThisColor)
                    End If
                End If
            End If

            '---------Support Tab--------
            If CO_lvConfig.Items.Item(e.Index).Name = "CO_DebugUtility" Then
                ' Not gated by any feature flag, so any power user can toggle it. Unchecking only
                ' clears CO_DebugEnabled and leaves an open debug form as it is.
                If e.NewValue = CheckState.Unchecked Then
                    CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled = True
                    ' The shared debug form is created on first use. Two separate checks are used
                    ' because IsDisposed cannot be read on Nothing.
                    If CO_advTitaniumGP_TitaniumGP.CO_fDebug Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fDebug = New CO_advTitaniumGP_frmDebug
                    End If
                    ' A form that has been closed is disposed and cannot be shown again, so a
                    ' fresh instance replaces it.
                    If CO_advTitaniumGP_TitaniumGP.CO_fDebug.IsDisposed Then
                        CO_advTitaniumGP_TitaniumGP.CO_fDebug = New CO_advTitaniumGP_frmDebug
                    End If
                    ' Shows the form, whether it was just created or already existed.
                    CO_advTitaniumGP_TitaniumGP.CO_fDebug.Show()
                End If
            End If

        Catch soEx As StackOverflowException
        Catch ex As Exception
        Finally
            ' Reattaches the handler on every path that got past the two early exits. It pairs
            ' with the single RemoveHandler above, so the handler stays attached exactly once.
            ' Exceptions from the blocks above are caught and not rethrown, so the list still
            ' applies whatever e.NewValue held at that point.
            AddHandler CO_lvConfig.ItemCheck, AddressOf CO_lvConfig_ItemCheck
        End Try
    End Sub

End Class
End Namespace
