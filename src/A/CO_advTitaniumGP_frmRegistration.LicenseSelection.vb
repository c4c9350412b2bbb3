' When the selected row of the licenses grid changes, the handler reads that row's license number
' and stores it as the code on the form's shared CO_license object. It then queries that object
' for the license type and, for the Lite type only, mirrors each licensed feature onto its own
' checkbox. All checkboxes are cleared first, so only features the object reports as enabled end
' up checked. The code must be assigned before the type and features are read, because both are
' taken from the same object afterwards.
Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region " Titanium Controls "

#End Region


#Region " Titanium Events "

    ''' <summary>
    ''' Here e is the sender and g the event arguments; neither is used, and the row comes from the
    ''' grid's CurrentRow.
    ''' </summary>
    Private Sub CO_dgvLicenses_SelectionChanged(ByVal e As Object, ByVal g As EventArgs) Handles CO_dgvLicenses.SelectionChanged
        Try
            ' The Nothing test is on the license column, but the value read below is from the
            ' license number column. If CurrentRow or that number cell is Nothing, the exception
            ' goes to the empty Catch and the handler ends silently.
            If Not (Me.CO_dgvLicenses.Rows.Item(CO_dgvLicenses.CurrentRow.Index).Cells(Me.CO_licenseField.Index).Value Is Nothing) Then
                Me.CO_license.CO_licenseCode = Me.CO_dgvLicenses.Rows.Item(CO_dgvLicenses.CurrentRow.Index).Cells(Me.CO_licenseNumberField.Index).Value.ToString.Trim
                ' The If and the Select both test for Lite, so for any other type the checkboxes
                ' keep the values set for the previously selected row.
                If Me.CO_license.CO_licType = c_TGPLicType.c_TGPLicType_Lite Then
                    Select Case Me.CO_license.CO_licType
                        Case c_TGPLicType.c_TGPLicType_Lite
                            ' Integer 0 converts to False. This reset is needed because each test
                            ' below can only set a box to True, never back to False.
                            Me.CO_chk_IL_CopyPaste.Checked = 0
                            Me.CO_chk_IL_Elastic.Checked = 0
                            Me.CO_chk_IL_Execute.Checked = 0
                            Me.CO_chk_IL_FreeLicense.Checked = 0
                            Me.CO_chk_IL_NextID.Checked = 0
                            Me.CO_chk_IL_Remember.Checked = 0
                            Me.CO_chk_IL_RemoteControl.Checked = 0
                            Me.CO_chk_IL_SaveToExcel.Checked = 0
                            Me.CO_chk_IL_Search.Checked = 0
                            Me.CO_chk_IL_Validate.Checked = 0
                            ' Each assignment runs only when the feature is enabled, so it always
                            ' writes True. For example, with Elastic enabled and Search not,
                            ' Elastic becomes checked and Search stays cleared from the reset.
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_Elastic) Then
                                Me.CO_chk_IL_Elastic.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_Elastic)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_CopyPaste) Then
                                Me.CO_chk_IL_CopyPaste.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_CopyPaste)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_Search) Then
                                Me.CO_chk_IL_Search.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_Search)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_SaveToExcel) Then
                                Me.CO_chk_IL_SaveToExcel.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_SaveToExcel)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_NextID) Then
                                Me.CO_chk_IL_NextID.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_NextID)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_FreeLicense) Then
                                Me.CO_chk_IL_FreeLicense.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_FreeLicense)
                            End If
                            ' The ExecuteMenu feature drives the Execute checkbox, and below,
                            ' ValidateCombo drives the Validate checkbox.
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_ExecuteMenu) Then
                                Me.CO_chk_IL_Execute.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_ExecuteMenu)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_Remember) Then
                                Me.CO_chk_IL_Remember.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_Remember)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_ValidateCombo) Then
                                Me.CO_chk_IL_Validate.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_ValidateCombo)
                            End If
                            If Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_RemoteControl) Then
                                Me.CO_chk_IL_RemoteControl.Checked = Me.CO_license.CO_IsLFEnabled(c_TGPLicFeature.c_TGPLicFeature_RemoteControl)
                            End If
                    End Select
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


#End Region

End Class
End Namespace
