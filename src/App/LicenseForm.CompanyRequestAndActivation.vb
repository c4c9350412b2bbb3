' These handlers run the form's registration and licensing steps. They read company and contact
' fields from text boxes and either send them through DictionaryAddIn or store them one by one
' through LookupHandlers. They also run database scripts for the companies ticked in a grid and
' check a product key. The shared License object holds the key and its status. Success depends on
' License.Status and on DictionaryAddIn.BuildReport returning empty text. Most handlers catch
' exceptions and report them through DictionaryAddIn.ShowMessage in red. After their work they
' refresh tabs, lists or panel state.
Namespace App
Partial Friend Class LicenseForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the ticked companies, asks for confirmation, runs the installer scripts, then sends
    ''' registration data. The registration part and the final refresh run whatever the script
    ''' outcome was. Only a Yes answer runs scripts; No and Cancel both skip them.
    ''' </summary>
    Private Sub SendCompanyRequest(ByVal sender As Object, ByVal e As EventArgs) Handles btn_p_CreateSQL.Click
        Dim ltrx As New DatabaseInstaller
        Dim cn_errorMessage As String = System.String.Empty
        Dim i As Integer
        Try
            ' Unless admin bypass or debug mode is on, a message is shown and the handler exits
            ' before any script runs. VB's And evaluates both flags.
            If DictionaryAddIn.IsAdminBypass = False And DictionaryAddIn.IsDebugMode = False Then
                Dim ck7 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4116035), StringTable.ReadString(4116267), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                Exit Sub

            End If
            ' cn_errorMessage is used here to build the company list, not to hold errors. Each row
            ' whose first cell converts to True adds its trimmed second cell and a separator from
            ' the string table. For example, ticked rows A and B give A, separator, B, separator.
            ' CBool of an empty cell gives False, so that row is skipped.
            For i = 0 To dgvCompanies.RowCount - 1
                If CBool(dgvCompanies.Rows(i).Cells(0).Value) Then cn_errorMessage &= dgvCompanies.Rows(i).Cells(1).Value.ToString.Trim & StringTable.ReadString(18986)
            Next

            ' An empty list means no row was ticked. A message is shown, but execution still falls
            ' through to the registration step below.
            If cn_errorMessage.Trim = System.String.Empty Then
                Dim ck9 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4116330), StringTable.ReadString(4116413), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
            Else
                If MessageBox.Show(StringTable.ReadString(4116450), StringTable.ReadString(4116580), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    ' The whole separated list goes to RunScripts in one call. On failure, only
                    ' the first 1500 characters of the installer's ErrorMessage are shown; Mid is
                    ' 1-based. On success, the login check is rerun.
                    If Not ltrx.RunScripts(cn_errorMessage, True) Then
                        Dim ck11 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4116617) + Mid(ltrx.ErrorMessage, 1, 1500), StringTable.ReadString(9819), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                    Else
                        DictionaryAddIn.RunLoginCheck()

                    End If
                End If
            End If
            ' ExecuteDayClose decides whether the twelve trimmed fields are passed to
            ' ParseDocument. The argument order must match that method's parameter order.
            If DictionaryAddIn.ExecuteDayClose(StringTable.ReadString(92900)) Then
                Dim ck12 As Boolean = DictionaryAddIn.ParseDocument(txtCompany.Text.Trim, txtAddress1.Text.Trim, txtAddress2.Text.Trim, txtCity.Text.Trim, txtState.Text.Trim, txtPostalCode.Text.Trim, txtCountry.Text.Trim, txtPhone.Text.Trim, txtFirstName.Text.Trim, txtLastName.Text.Trim, txtEmail.Text.Trim, txtGPPartner.Text.Trim)
            End If

            ' The tab and company grid are reloaded after every attempt, including one with no
            ' companies ticked.
            ShowTab(StringTable.ReadString(3815029))
            LoadCompanies()
        Catch ex As Exception
            Dim ck13 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4116851) & ex.Message, StringTable.ReadString(4116900), 0, 0, System.String.Empty, Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Stores the typed key in License and accepts it only when the status is Valid and BuildReport
    ''' returns empty text. Only success saves company info and reloads the license list.
    ''' </summary>
    Private Sub ValidateProductKey(ByVal sender As Object, ByVal e As EventArgs) Handles btn_p_SaveLicense.Click
        Dim cn_errorMessage As String = System.String.Empty
        Try


            ' The outer test compares the untrimmed text, so a key of only spaces passes and is
            ' stored below as an empty string. An empty box is let through while
            ' DictionaryAddIn.IsProcessing is True.
            If txtProductKey.Text = System.String.Empty And Not DictionaryAddIn.IsProcessing Then
                If txtProductKey.Text.Trim = System.String.Empty Then
                    Dim ck36 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4116977), StringTable.ReadString(4117028), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                    Exit Sub
                End If
            End If
            ' License is created with default settings the first time, so the ProductKey
            ' assignment cannot hit Nothing.
            If License Is Nothing Then License = DictionaryAddIn.CreateDefaultSettings()
            License.ProductKey = txtProductKey.Text.Trim

            ' For example, a Valid status with a non-empty report still fails. The message then
            ' shows the status, the report text and SiteName, and the handler exits before
            ' LoadLicenses.
            cn_errorMessage = DictionaryAddIn.BuildReport()
            If License.Status = LicenseStatus.Valid And cn_errorMessage.Trim = System.String.Empty Then
                ' Company info is saved with the trimmed key only on success, followed by a
                ' LimeGreen confirmation.
                SaveCompanyInfo(txtProductKey.Text.Trim)
                DictionaryAddIn.ShowMessage(StringTable.ReadString(4117081), StringTable.ReadString(4117028), 0, 0, System.String.Empty, Color.LimeGreen, StringTable.ReadString(12546))
            Else
                Dim ck38 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4117231) & License.Status.ToString & StringTable.ReadString(16995) & cn_errorMessage & StringTable.ReadString(4117266) & DictionaryAddIn.SiteName, StringTable.ReadString(4117028), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                Exit Sub
            End If
            LoadLicenses()
        Catch ex As Exception
            Dim ck39 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(108674) & ex.Message & StringTable.ReadString(4117266) & DictionaryAddIn.SiteName, StringTable.ReadString(4117028), 0, 0, System.String.Empty, Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows one fixed notice. It has no Try, so any exception from ShowMessage reaches the caller.
    ''' </summary>
    Private Sub ShowWelcomeNotice(ByVal sender As Object, ByVal e As EventArgs)
        Dim ck6 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4117285), StringTable.ReadString(4117603), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
    End Sub

    ''' <summary>
    ''' SubmitRegistration and SubmitSelectedCompanies run before the Try, so their exceptions are
    ''' not caught here. The rest takes one of two paths, depending on the key box, the add-in state
    ''' and service availability.
    ''' </summary>
    Private Sub ActivateLicense(ByVal sender As Object, ByVal e As EventArgs)
        Dim cn_errorMessage As String = System.String.Empty
        SubmitRegistration()
        SubmitSelectedCompanies()
        Try
            ' Text from the string table is appended to the key box before any test, so the blank
            ' checks below see the combined text.
            txtProductKey.Text = txtProductKey.Text & StringTable.ReadString(4117656)
            ' A report is built only when the stored key is not blank. If License is Nothing, the
            ' exception goes to the Catch.
            If License.ProductKey.ToString.Trim <> System.String.Empty Then
                cn_errorMessage = DictionaryAddIn.BuildReport()
            Else
                cn_errorMessage = System.String.Empty
            End If
            ' This path needs a blank key box, an uninitialised add-in and a reachable service. It
            ' validates and then shows the report, or enables the coupon button when the report is
            ' empty.
            If txtProductKey.Text.Trim = System.String.Empty And Not DictionaryAddIn.Initialized And LookupHandlers.IsServiceAvailable() Then

                ValidateProductKey()
                cn_errorMessage = DictionaryAddIn.BuildReport()
                If cn_errorMessage <> System.String.Empty Then
                    DictionaryAddIn.ShowMessage(cn_errorMessage, StringTable.ReadString(4117028), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                Else
                    btnCouponCode.Enabled = True
                End If
            Else
                ' On the other path, more string-table text is appended. A key that is still blank
                ' stops the handler; otherwise the key and registration fields are saved through
                ' SaveDocument.
                txtProductKey.Text = txtProductKey.Text & StringTable.ReadString(862344)
                If txtProductKey.Text.Trim = System.String.Empty Then
                    Dim ck7 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4117665), StringTable.ReadString(4117756), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                    Exit Sub
                Else
                    License.ProductKey = txtProductKey.Text.Trim
                    DictionaryAddIn.SaveDocument(License.ProductKey, txtCompany.Text.Trim, txtAddress1.Text.Trim, System.String.Empty, txtCity.Text.Trim, txtState.Text.Trim, txtPostalCode.Text.Trim, txtCountry.Text.Trim, txtPhone.Text.Trim, txtFirstName.Text.Trim, txtLastName.Text.Trim, txtEmail.Text.Trim, txtGPPartner.Text.Trim)
                    ' An unreachable service only triggers a warning; the saved key and the report
                    ' check below still go ahead.
                    If Not LookupHandlers.IsServiceAvailable() Then
                        Dim ck55 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4117787), StringTable.ReadString(126998), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                    End If
                End If

                ' Either path ends the same way: a non-empty report is shown, and an empty one
                ' enables btnCouponCode.
                cn_errorMessage = DictionaryAddIn.BuildReport()
                If cn_errorMessage <> System.String.Empty Then
                    Dim ck8002 As Boolean = DictionaryAddIn.ShowMessage(cn_errorMessage, StringTable.ReadString(4117028), 0, 0, System.String.Empty, Color.Empty, StringTable.ReadString(12546))
                Else
                    btnCouponCode.Enabled = True
                End If
            End If
            ' Settings are reloaded and the form is closed before RefreshPanelState runs.
            LoadLicenseSettings()
            Me.Close()
            RefreshPanelState()
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4117957) & ex.Message, StringTable.ReadString(4117982), 0, 0, System.String.Empty, Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End Try
        Me.Close()

    End Sub

    ''' <summary>
    ''' Ticking the box sets IsPurchaseValid and hides the box, so it cannot be unticked. Clearing
    ''' it never resets the flag. The panel refreshes on every change.
    ''' </summary>
    Private Sub OnAgreeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAgree.CheckedChanged
        Try
            If chkAgree.Checked Then
                IsPurchaseValid = True
                chkAgree.Visible = False
            End If
            RefreshPanelState()
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(97512) & ex.Message, StringTable.ReadString(4118055), 0, 0, System.String.Empty, Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from SelectAll is ignored.
    ''' </summary>
    Private Sub SelectProductKeyText(ByVal sender As Object, ByVal e As EventArgs) Handles txtProductKey.HandleDestroyed
        Try
            txtProductKey.SelectAll()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The text is selected only when the box already has focus.
    ''' </summary>
    Private Sub OnProductKeyMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtProductKey.MouseDown

        Try
            If txtProductKey.Focused Then
                txtProductKey.SelectAll()
            End If
        Catch ex As Exception
            Dim ck14 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(97512) & ex.Message, StringTable.ReadString(4118154), 0, 0, System.String.Empty, Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the four tab buttons. The property named by the string-table entry is read
    ''' late-bound from the sender, converted to String and passed to ShowTab. Exceptions are
    ''' ignored, so a sender without that property does nothing.
    ''' </summary>
    Private Sub ShowSenderMessage(ByVal sender As Object, ByVal e As EventArgs) Handles btn_t_Registration.Click, btn_t_Install.Click, btn_t_License.Click, btn_t_Purchase.Click
        Try
            ShowTab(CStr(CallByName(sender, StringTable.ReadString(793020), CallType.Get)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same ExecuteDayClose test as SendCompanyRequest. When it returns True, the fields
    ''' go to ParseDocument and the tab shows a green flag. Otherwise each field is stored
    ''' separately. Both paths then submit the registration and refresh the panel with IsLoading
    ''' set.
    ''' </summary>
    Private Sub SaveRegistration(ByVal sender As Object, ByVal e As EventArgs) Handles btn_p_SaveRegistration.Click
        Try
            If DictionaryAddIn.ExecuteDayClose(StringTable.ReadString(92900)) Then
                Dim ck15 As Boolean = DictionaryAddIn.ParseDocument(txtCompany.Text.Trim, txtAddress1.Text.Trim, txtAddress2.Text.Trim, txtCity.Text.Trim, txtState.Text.Trim, txtPostalCode.Text.Trim, txtCountry.Text.Trim, txtPhone.Text.Trim, txtFirstName.Text.Trim, txtLastName.Text.Trim, txtEmail.Text.Trim, txtGPPartner.Text.Trim)
                _iconApplied = False
                Me.btn_t_Registration.Image = ImageResources.tab_flag_green
            Else
                ' On this path, each of the twelve fields is written as its own user object value
                ' under the same two leading keys. Only the third key changes for each field.
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90020), txtCompany.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90561), txtFirstName.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90627), txtLastName.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90689), txtAddress1.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90749), txtAddress2.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90809), txtCity.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90853), txtState.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90901), txtPostalCode.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90955), txtCountry.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(91011), txtPhone.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(91059), txtEmail.Text.Trim)
                LookupHandlers.SetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(91109), txtGPPartner.Text.Trim)
            End If
            SubmitRegistration()
            IsLoading = True
            RefreshPanelState()
        Catch ex As Exception
            Dim ck16 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(97512) & ex.Message, StringTable.ReadString(4118253), 0, 0, System.String.Empty, Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Loads the license and, when the add-in is not initialised, offers to validate the key.
    ''' LoadLicenses runs whatever the answer. Exceptions are discarded without any message.
    ''' </summary>
    Private Sub ConfirmExit(ByVal sender As Object, ByVal e As EventArgs) Handles btn_p_DownloadLicenses.Click
        Try
            LoadLicense()
            If Not DictionaryAddIn.Initialized Then
                If MessageBox.Show(StringTable.ReadString(4118342), StringTable.ReadString(4118461), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ValidateProductKey()
                End If
            End If
            LoadLicenses()
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
