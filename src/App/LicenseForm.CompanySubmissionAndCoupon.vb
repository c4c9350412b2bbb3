' Handles three actions on a license form: provisioning the companies ticked in a grid, redeeming
' a coupon through a web service, and setting which tabs and panels can be used or seen.
' Submitting needs the name and email fields filled in, a False result from the day-close call and
' a Yes answer before the checked company codes go to the script runner as one joined string.
' Applying a coupon first looks up whether the code is already recorded and then calls the
' service. It saves each returned serial of the matching type and records the code in the same
' lookup store. Refreshing the panels depends on the purchase, loading and initialization flags,
' plus a lookup that turns the registration flag green.
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns without doing anything when first name, last name or email is blank after trimming.
    ''' No and Cancel at the prompt also do nothing.
    ''' </summary>
    Private Sub SubmitSelectedCompanies()
        Dim oProvisioningService As New DatabaseInstaller
        Dim sCoupon As String = ""
        Try
            Dim sDBName As String = Dynamics.Globals.SiteName.Value.ToString.Replace(StringTable.ReadString(96206), "").Trim
            Dim oSiteEntity As tSiteEntity = DictionaryAddIn.SelectedAccountNumber

            If txtFirstName.Text.Trim = "" Or txtLastName.Text.Trim = "" Or txtEmail.Text.Trim = "" Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(4118965), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If Not DictionaryAddIn.ExecuteDayClose("") Then
                ' The prompt text gets an extra string appended only while the sample-company box
                ' is ticked.
                Select Case MessageBox.Show(StringTable.ReadString(4120319) + If(chkSampleCompany.Checked, StringTable.ReadString(4120408), ""), StringTable.ReadString(4116580), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        'loop through all rows in the datagrid and get the other companies
                        If True Then
                            Dim i As Integer
                            For i = 0 To Me.dgvCompanies.RowCount - 1
                                ' The first cell is converted to Boolean. An empty cell converts
                                ' to False, so that row is skipped.
                                If Me.dgvCompanies.Rows(i).Cells(0).Value Then
                                    ' Each selected code is followed by the separator, the last
                                    ' one included. Checked rows holding "X" and "Y" give "X" +
                                    ' sep + "Y" + sep. With no rows checked the string stays
                                    ' empty.
                                    sCoupon = sCoupon & Me.dgvCompanies.Rows(i).Cells(1).Value.ToString.Trim & StringTable.ReadString(18986)
                                End If
                            Next
                        End If
                        If Not oProvisioningService.RunScripts(sCoupon, True) Then
                            ' Mid keeps at most the first 1500 characters of the error. Shorter
                            ' messages are shown whole.
                            MessageBox.Show(StringTable.ReadString(4120497) + Mid(oProvisioningService.ErrorMessage, 1, 1500), StringTable.ReadString(9819), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            Dim bSyncStatus As Boolean = DictionaryAddIn.RunLoginCheck()
                        End If

                End Select
            End If
        Catch ex As Exception
            ' Any exception from the validation, the prompt or the script run ends up here, with
            ' its message appended to a fixed prefix.
            DictionaryAddIn.ShowMessage(StringTable.ReadString(97512) + ex.Message, StringTable.ReadString(4120733), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' The sCoupon argument is used only for the already-used check below. The service call and the
    ''' final local write both read txt_p_CouponCode instead.
    ''' </summary>
    Private Sub ApplyCoupon(ByVal sCoupon As String)
        Dim sWSURL As String = StringTable.ReadString(846428)
        Dim sEmail As String = ""
        Dim sXMLResult As String = ""
        Dim sXMLResult2 As String = ""
        Dim xmlDoc As New System.Xml.XmlDocument
        Dim bAddedCoupon As Boolean = False
        Dim sSerials As String = ""
        Try
            Dim sDBAction As String = StringTable.ReadString(4120790) & sCoupon
            Dim sDatabaseName As String = StringTable.ReadString(3814801)
            ' Builds the same key and marker value that the ExecuteWrite call below stores. A code
            ' recorded by an earlier successful run is therefore rejected here before any network
            ' call.
            If LookupHandlers.LookupValue2(sDBAction, sDatabaseName, "", StringTable.ReadString(89498), False, False) = StringTable.ReadString(39355) Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(4120801) & sCoupon & StringTable.ReadString(4120818), StringTable.ReadString(4120956), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If
            Dim oBinding As New System.ServiceModel.BasicHttpBinding
            oBinding.Name = StringTable.ReadString(846576)
            oBinding.AllowCookies = True
            oBinding.MaxReceivedMessageSize = 400000000
            ' In buffered mode this binding requires MaxBufferSize to equal
            ' MaxReceivedMessageSize, so both get the same 400,000,000 limit.
            oBinding.MaxBufferSize = 400000000
            oBinding.MaxBufferPoolSize = 400000000
            oBinding.Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport
            Dim oEndPoint As System.ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(sWSURL, oBinding)
            ' The reader quotas are changed on the binding object before LicenseClient is built
            ' from it.
            oBinding.ReaderQuotas.MaxDepth = 400000000
            oBinding.ReaderQuotas.MaxArrayLength = 400000000
            oBinding.ReaderQuotas.MaxStringContentLength = 400000000
            Dim oProvisioningRegWS As New LicenseClient(oBinding, oEndPoint)
            ' A failure in the call is reported here and does not stop the method. sXMLResult then
            ' stays empty, and the empty-response branch below runs.
            Try
                sEmail = CStr(A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(StringTable.ReadString(4121007), txtEmail.Text, ""))
                sXMLResult = oProvisioningRegWS.Coupon(StringTable.ReadString(846648), sEmail, txt_p_CouponCode.Text)
                sXMLResult = A.CO_advTitaniumGP_tgpFunctions.CO_DecDataTGPInstruction(sXMLResult)
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(StringTable.ReadString(97512) & ex.Message, StringTable.ReadString(4121048), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
            End Try
            ' The length guard keeps Substring(0, 4) from throwing on results shorter than four
            ' characters. Only a matching four-character prefix is removed.
            If sXMLResult.Length > 3 Then
                If sXMLResult.Substring(0, 4) = StringTable.ReadString(846657) Then
                    sXMLResult = sXMLResult.Substring(4)
                End If
            End If
            If sXMLResult.Trim <> "" Then
                ' With no resolver set, LoadXml does not fetch external DTDs or entities.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.LoadXml(sXMLResult)
                ' Each matching node overwrites License.cCCFGSerials, so after the loop it holds
                ' the last node's serials. Company info is saved once for every node whose type
                ' check passes. That check runs only after the serial string has been assigned.
                For Each oNode As Object In xmlDoc.SelectNodes(StringTable.ReadString(846666))
                    sSerials = CStr(CallByName(oNode, StringTable.ReadString(846695), CallType.Get))
                    License.cCCFGSerials = sSerials
                    If License.iCCFGSerialType = cEnums.SerialType.CSNVal Then
                        bAddedCoupon = True
                        SaveCompanyInfo(License.cCCFGSerials)
                    ElseIf Not xmlDoc.SelectSingleNode(StringTable.ReadString(4121101)) Is Nothing Then
                        sXMLResult2 = xmlDoc.SelectSingleNode(StringTable.ReadString(4121101)).InnerText
                    End If
                Next
                ' Any captured error text exits here, even if some serials were already saved. In
                ' that case there is no success message, no reload and no local record of the
                ' code.
                If sXMLResult2.ToString <> "" Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(4121142) + sXMLResult2, StringTable.ReadString(9819), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If
                If sXMLResult = StringTable.ReadString(846846) Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(4121314), StringTable.ReadString(9819), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
            Else
                ' After this message execution continues, so the coupon code can still be recorded
                ' below even though nothing was added.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(4121383), StringTable.ReadString(9819), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End If
            If bAddedCoupon Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(4121444), StringTable.ReadString(4121648), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                LoadLicenses()
            End If

            ' Codes ending in any of the three suffixes are never recorded, so they stay
            ' redeemable. Every other code gets the marker and is refused by the check at the top
            ' next time.
            If Not (txt_p_CouponCode.Text.Trim.EndsWith(StringTable.ReadString(1329233)) Or txt_p_CouponCode.Text.Trim.EndsWith(StringTable.ReadString(1329253)) Or txt_p_CouponCode.Text.Trim.EndsWith(StringTable.ReadString(1329273))) Then
                LookupHandlers.ExecuteWrite((StringTable.ReadString(4120790) & txt_p_CouponCode.Text.Trim), StringTable.ReadString(3814801), "", StringTable.ReadString(39355), False)
            End If

            ' The label is reset only on paths that reach this point, not after any early Exit
            ' Sub.
            lbl_PurchaseMessage.Text = StringTable.ReadString(108849)
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4121683) & ex.Message, StringTable.ReadString(9819), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' The trace call runs before any control changes. In the invalid-purchase branch only the
    ''' Enabled states change, and panel visibility is left as it was.
    ''' </summary>
    Private Sub RefreshPanelState()
        Try
            Dim bTraceResult As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(844389), StringTable.ReadString(4121776), StringTable.ReadString(109851))
            If IsPurchaseValid Then
                chkAgree.Visible = False
                btn_t_Registration.Enabled = True
                btn_t_Install.Enabled = True
                btn_t_Purchase.Enabled = True
                btn_t_License.Enabled = True

                pnlGroup.Enabled = True
                pnlRegistration.Enabled = True
                pnlLicense.Enabled = True
                pnlInstall.Enabled = True
                pnlPurchase.Enabled = True

                ' Hiding all four panels first leaves one visible, filled panel afterwards. Not
                ' loading shows registration. Loading but not initialized shows install. Loading
                ' and initialized shows registration again.
                pnlRegistration.Visible = False
                pnlLicense.Visible = False
                pnlInstall.Visible = False
                pnlPurchase.Visible = False
                If Not IsLoading Then
                    pnlRegistration.Visible = True
                    pnlRegistration.Dock = DockStyle.Fill
                Else
                    If Not IsInitialized Then
                        pnlInstall.Visible = True
                        pnlInstall.Dock = DockStyle.Fill
                    Else
                        If IsInitialized And IsLoading Then
                            pnlRegistration.Visible = True
                            pnlRegistration.Dock = DockStyle.Fill
                        End If
                    End If

                End If
            Else
                btn_t_Registration.Enabled = False
                btn_t_Install.Enabled = False
                btn_t_Purchase.Enabled = False
                btn_t_License.Enabled = False

                pnlGroup.Enabled = False
                pnlRegistration.Enabled = False
                pnlLicense.Enabled = False
                pnlInstall.Enabled = False
                pnlPurchase.Enabled = False

            End If

            Dim sCSN As System.String = StringTable.ReadString(95411)
            Dim sIFL As System.String = StringTable.ReadString(90061)
            ' Both conditions are evaluated because And does not short-circuit. Nothing here sets
            ' the images back, so once they turn green they stay green until other code changes
            ' them.
            If LookupHandlers.LookupValue2(sCSN, sIFL, "", "", False, True) = StringTable.ReadString(39355) And DictionaryAddIn.IsCloseSucceeded Then
                picRegistrationStatus.Image = ImageResources.tab_flag_green
                btn_t_Registration.Image = ImageResources.tab_flag_green
                lblPicInstructions.Text = StringTable.ReadString(4119247)
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4121793) & ex.Message, StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Sub OnFormShown()

    End Sub
    Private Sub OnFormClosed()

    End Sub
End Class
End Namespace
