' Drives the license window's startup and tab switching. On load it sets the encryption and
' decryption keys, fills the version label, and sets the purchase and loading flags through a
' chain of lookups. It then sizes the panels and runs the loaders in a fixed order before ShowTab
' picks the visible panel. LoadLicenseSettings copies the flag bits from DictionaryAddIn onto the
' feature checkboxes. ToggleAllCompanies mirrors the select-all box onto the companies grid.
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class LicenseForm
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

    ''' <summary>
    ''' The order matters here: keys are set first, then the purchase and loading flags, then panel
    ''' widths, then the loaders, and ShowTab runs last so it can pick the panel from ActiveTab.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Prepare Cryptographics service provider
            EncryptionProvider.Key = LookupHandlers.TruncateHash(StringTable.ReadString(4115163), EncryptionProvider.KeySize \ 8)
            ' The IV length follows BlockSize the same way, so a 128-bit block gives 16 bytes.
            EncryptionProvider.IV = LookupHandlers.TruncateHash("", EncryptionProvider.BlockSize \ 8)
            DecryptionProvider.Key = LookupHandlers.TruncateHash(StringTable.ReadString(89248), DecryptionProvider.KeySize \ 8)
            DecryptionProvider.IV = LookupHandlers.TruncateHash("", DecryptionProvider.BlockSize \ 8)
            DictionaryAddIn.WriteTrace(StringTable.ReadString(4115204), StringTable.ReadString(4115245), StringTable.ReadString(109851))
            Me.Width = 670
            ' The label is one concatenation of table strings with the product, assembly version,
            ' user, database, client and build number, so every value appears in a fixed order.
            lblVersion.Text = StringTable.ReadString(3923376) & DictionaryAddIn.ProductName & StringTable.ReadString(3825109) & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & StringTable.ReadString(3825150) & DictionaryAddIn.CurrentUser.ToString.Trim & StringTable.ReadString(3825183) & DictionaryAddIn.DatabaseName.Trim & StringTable.ReadString(113201) & DictionaryAddIn.ClientName & StringTable.ReadString(4115280) & DatabaseName & StringTable.ReadString(107990) & DictionaryAddIn.BuildNumber.ToString.Trim & StringTable.ReadString(111929)
            IsSubscribed = LookupHandlers.HasSubscription()
            Me.pnlRegistration.Dock = DockStyle.Fill
            ' The purchase and loading checks below run only when ExecuteDayClose returns True;
            ' otherwise only a trace is written and both flags keep their prior values.
            If DictionaryAddIn.ExecuteDayClose(StringTable.ReadString(92900)) Then
                DictionaryAddIn.WriteTrace(StringTable.ReadString(4115287), StringTable.ReadString(4115324), StringTable.ReadString(109851))
                ' A matching lookup marks the purchase as valid and hides the agreement checkbox,
                ' so no separate acceptance is needed.
                If LookupHandlers.LookupValue2(StringTable.ReadString(4115025), StringTable.ReadString(90061), DictionaryAddIn.ClientName, "", False, True) = StringTable.ReadString(39355) Then
                    IsPurchaseValid = True
                    chkAgree.Visible = False
                    DictionaryAddIn.WriteTrace(StringTable.ReadString(4115287), StringTable.ReadString(4115367), StringTable.ReadString(109851))
                Else
                    DictionaryAddIn.WriteTrace(StringTable.ReadString(4115287), StringTable.ReadString(4115400), StringTable.ReadString(109851))
                End If
                ' VB's And does not short-circuit, so the lookup runs even when IsCloseSucceeded
                ' is False. IsLoading is set only when both hold.
                If LookupHandlers.LookupValue2(StringTable.ReadString(95411), StringTable.ReadString(90061), DictionaryAddIn.ClientName, "", False, True) = StringTable.ReadString(39355) And DictionaryAddIn.IsCloseSucceeded Then
                    DictionaryAddIn.WriteTrace(StringTable.ReadString(4115287), StringTable.ReadString(4115435), StringTable.ReadString(109851))
                    IsLoading = True
                    DictionaryAddIn.WriteTrace(StringTable.ReadString(4115287), StringTable.ReadString(4115435), StringTable.ReadString(109851))
                Else
                    DictionaryAddIn.WriteTrace(StringTable.ReadString(4115287), StringTable.ReadString(4115468), StringTable.ReadString(109851))
                End If
            Else
                DictionaryAddIn.WriteTrace(StringTable.ReadString(4115287), StringTable.ReadString(4115503), StringTable.ReadString(109851))
            End If

            ' The group panel is 20 pixels wider than the four tab panels, which all share a width
            ' of 425.
            pnlGroup.Width = 445
            pnlInstall.Width = 425
            pnlLicense.Width = 425
            pnlPurchase.Width = 425
            pnlRegistration.Width = 425
            InitializeState()
            LoadCompanies()
            RefreshPanelState()
            LoadCustomerInfo()
            LoadLicenseSettings()
            ShowTab(ActiveTab)
            ' The lookup is made again after the loaders have run, so the registration tab shows a
            ' green flag only when the value matches and the close has succeeded, and a red flag
            ' otherwise.
            If LookupHandlers.LookupValue2(StringTable.ReadString(95411), StringTable.ReadString(90061), DictionaryAddIn.ClientName, "", False, True) = StringTable.ReadString(39355) And DictionaryAddIn.IsCloseSucceeded Then
                btn_t_Registration.Image = ImageResources.tab_flag_green
            Else
                btn_t_Registration.Image = ImageResources.tab_flag_red
            End If
            ' The coupon label and textbox are hidden when the lookup matches and shown otherwise.
            If LookupHandlers.LookupValue2(StringTable.ReadString(4115548), StringTable.ReadString(3814801), "", StringTable.ReadString(89498), False, False) = StringTable.ReadString(39355) Then
                lblCouponCode.Visible = False
                txt_p_CouponCode.Visible = False
                lblCouponCode.Visible = False
            Else
                lblCouponCode.Visible = True
                txt_p_CouponCode.Visible = True
                lblCouponCode.Visible = True
            End If

            ' The site name is trimmed, upper-cased and stripped of a table string before the
            ' compare, so case and that substring do not affect the match.
            If Dynamics.Globals.SiteName.Value.Trim.ToUpper.Replace(StringTable.ReadString(108849), "") = StringTable.ReadString(96342) Then
                btnCouponCode.Visible = False
            End If

        Catch ex As Exception
            ' Any exception stops the remaining load steps and is shown in red with its message
            ' appended to a table prefix.
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4115585) & ex.Message, StringTable.ReadString(4115642), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub
    ''' <summary>
    ''' Only writes a trace entry and changes no state.
    ''' </summary>
    Private Sub InitializeState()
        DictionaryAddIn.WriteTrace(StringTable.ReadString(4115204), StringTable.ReadString(4115701), StringTable.ReadString(109851))
    End Sub
    ''' <summary>
    ''' All panels are hidden and all tab buttons reset first, then each key is tested with
    ''' Contains, so a name holding more than one key shows several panels. An empty cTab selects
    ''' Registration, and a Nothing cTab throws and is only traced.
    ''' </summary>
    Private Sub ShowTab(ByVal cTab As String)

        Try

            DictionaryAddIn.WriteTrace(StringTable.ReadString(4115204), StringTable.ReadString(4115740), StringTable.ReadString(109851))
            pnlRegistration.Visible = False
            pnlInstall.Visible = False
            pnlLicense.Visible = False
            pnlPurchase.Visible = False

            btn_t_Registration.BackColor = SystemColors.GradientInactiveCaption
            btn_t_Install.BackColor = SystemColors.GradientInactiveCaption
            btn_t_Purchase.BackColor = SystemColors.GradientInactiveCaption
            btn_t_License.BackColor = SystemColors.GradientInactiveCaption

            ' A new Font is built from the button's current family and size, so only the style
            ' changes between regular and bold.
            btn_t_Registration.Font = New System.Drawing.Font(btn_t_Registration.Font.FontFamily, btn_t_Registration.Font.Size, FontStyle.Regular)
            btn_t_Install.Font = New System.Drawing.Font(btn_t_Install.Font.FontFamily, btn_t_Install.Font.Size, FontStyle.Regular)
            btn_t_Purchase.Font = New System.Drawing.Font(btn_t_Purchase.Font.FontFamily, btn_t_Purchase.Font.Size, FontStyle.Regular)
            btn_t_License.Font = New System.Drawing.Font(btn_t_License.Font.FontFamily, btn_t_License.Font.Size, FontStyle.Regular)

            If cTab.Contains(StringTable.ReadString(4115787)) Or cTab = "" Then
                Me.btn_t_Registration.BackColor = SystemColors.GradientActiveCaption
                Me.btn_t_Registration.Font = New System.Drawing.Font(btn_t_Registration.Font.FontFamily, btn_t_Registration.Font.Size, FontStyle.Bold)
                Me.pnlRegistration.Visible = True
                Me.pnlRegistration.Dock = DockStyle.Fill
            End If

            If cTab.Contains(StringTable.ReadString(4115800)) Then
                Me.btn_t_Install.BackColor = SystemColors.GradientActiveCaption
                Me.btn_t_Install.Font = New System.Drawing.Font(btn_t_Install.Font.FontFamily, btn_t_Install.Font.Size, FontStyle.Bold)
                Me.pnlInstall.Visible = True
                Me.pnlInstall.Dock = DockStyle.Fill
            End If
            If cTab.Contains(StringTable.ReadString(3846737)) Then
                Me.btn_t_Purchase.BackColor = SystemColors.GradientActiveCaption
                Me.btn_t_Purchase.Font = New System.Drawing.Font(btn_t_Purchase.Font.FontFamily, btn_t_Purchase.Font.Size, FontStyle.Bold)
                Me.pnlPurchase.Visible = True
                Me.pnlPurchase.Dock = DockStyle.Fill
                ' Products load each time the purchase tab is shown, not at form load.
                LoadProducts()
            End If
            If cTab.Contains(StringTable.ReadString(4115811)) Then
                Me.btn_t_License.BackColor = SystemColors.GradientActiveCaption
                Me.btn_t_License.Font = New System.Drawing.Font(btn_t_License.Font.FontFamily, btn_t_License.Font.Size, FontStyle.Bold)
                Me.pnlLicense.Visible = True
                Me.pnlLicense.Dock = DockStyle.Fill
            End If
        Catch ex As Exception
            ' Errors here go to the trace only, so a failed tab switch gives the user no message.
            DictionaryAddIn.WriteTrace(StringTable.ReadString(4115822), StringTable.ReadString(97512) & ex.Message, StringTable.ReadString(109851))
        End Try

    End Sub
    ''' <summary>
    ''' Each click opens a new non-modal AboutForm, so repeated clicks stack windows.
    ''' </summary>
    Private Sub OpenDetailsForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_t_Info.Click
        Dim frmDetails As New AboutForm()
        frmDetails.Show()
    End Sub
    ''' <summary>
    ''' Returns early with an empty status label when there is no license or its section is blank;
    ''' otherwise it refreshes the feature checkboxes from the flag bits.
    ''' </summary>
    Private Sub LoadLicenseSettings()
        Try
            lblLicenseStatus.Text = ""
            If License Is Nothing Then
                Exit Sub
            End If
            ' Nothing is turned into an empty string so the Trim on the next line cannot throw.
            If License.Section_License Is Nothing Then License.Section_License = ""
            If License.Section_License.Trim = "" Then Exit Sub
            ' All boxes are cleared first, so a box keeps its cleared state if an exception stops
            ' the copy below partway.
            chkElastic.Checked = False
            chkCopyPaste.Checked = False
            chkMenuCodeSearch.Checked = False
            chkSaveToExcel.Checked = False
            chkNextID.Checked = False
            chkTGPExecute.Checked = False
            chkTGPRemember.Checked = False
            chkTGPRemote.Checked = False
            chkTGPValidate.Checked = False
            chkFreeVersion.Checked = False
            Dim ErrMessage As String = ""
            ' BuildReport runs before the flag bits are read, and any message it returns is shown
            ' only after the checkboxes and status are filled.
            ErrMessage = DictionaryAddIn.BuildReport()
            IsLicensed = False
            IsRegistered = True
            ' The bits do not follow checkbox order: bits 0 to 4 map in sequence, then bit 8, 7,
            ' 11, 9 and 5 feed the last five boxes, so keep this table in step when adding a
            ' feature.
            chkElastic.Checked = DictionaryAddIn.FlagBit0
            chkCopyPaste.Checked = DictionaryAddIn.FlagBit1
            chkMenuCodeSearch.Checked = DictionaryAddIn.FlagBit2
            chkSaveToExcel.Checked = DictionaryAddIn.FlagBit3
            chkNextID.Checked = DictionaryAddIn.FlagBit4
            chkTGPExecute.Checked = DictionaryAddIn.FlagBit8
            chkTGPRemember.Checked = DictionaryAddIn.FlagBit7
            chkTGPRemote.Checked = DictionaryAddIn.FlagBit11
            chkTGPValidate.Checked = DictionaryAddIn.FlagBit9
            chkFreeVersion.Checked = DictionaryAddIn.FlagBit5
            If DictionaryAddIn.Initialized Then
                lblLicenseStatus.Text = StringTable.ReadString(4115867)
            Else
                ' When not initialized and the lookup does not match, the coupon box is prefilled
                ' with a table string.
                If LookupHandlers.LookupValue2(StringTable.ReadString(4115548), StringTable.ReadString(3814801), "", "", False, True) <> StringTable.ReadString(39355) Then
                    txt_p_CouponCode.Text = StringTable.ReadString(4112556)
                End If
            End If
            ' The site name and product name wrap the status. If not initialized, the middle part
            ' is empty, giving site, separator, separator, product.
            lblLicenseStatus.Text = DictionaryAddIn.SiteName & StringTable.ReadString(16995) & lblLicenseStatus.Text & StringTable.ReadString(16995) & DictionaryAddIn.ProductName


            ' A blank or whitespace-only report shows no message.
            If ErrMessage.Trim <> "" Then
                DictionaryAddIn.ShowMessage(ErrMessage, StringTable.ReadString(91548), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(4115920), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub
    ''' <summary>
    ''' Any change to the select-all box overwrites every row's first cell, discarding individual
    ''' selections. An empty grid makes the loop run zero times.
    ''' </summary>
    Private Sub ToggleAllCompanies(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Try
            Dim i As Integer
            For i = 0 To dgvCompanies.RowCount - 1
                If chkSelectAll.Checked = True Then
                    dgvCompanies.Rows(i).Cells(0).Value = True
                Else
                    dgvCompanies.Rows(i).Cells(0).Value = False
                End If
            Next
        Catch ex As Exception
            DictionaryAddIn.WriteTrace(StringTable.ReadString(4115963) & ex.Message, StringTable.ReadString(4115980), StringTable.ReadString(109851))
        End Try
    End Sub
End Class
End Namespace
