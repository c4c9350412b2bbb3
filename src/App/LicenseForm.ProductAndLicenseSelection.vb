' Fetches the store's license catalog for this installation and shows it in the product grid, and
' manages the licenses already assigned to the instance. LoadProducts builds a query string from
' the site, account, company, user and serial number, encrypts it with EncryptToBase64, sends it
' to the catalog service and lays out each License entry as a pair of grid rows. SelectPairedRow
' then selects each pair together. The licenses grid lets a user remove an assignment from the
' database and shows, through the License object, which modules the selected product enables. The
' remaining handlers react to coupon entry, registration edits and a web link.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports TenTec.Windows.iGridLib
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels
Imports System.Math
Imports System.Xml
Imports Microsoft.Win32

Namespace App
Partial Friend Class LicenseForm
    Inherits System.Windows.Forms.Form

#Region " Private Variables"
#End Region

    '-------------------------------------------------------------------------------------------------------------------------------------
    Private Sub LoadProducts()
        Dim RowP As iGRow
        Dim RowR As iGRow
        Dim lStr_ProdAdditionaltext As String
        Dim lStr_Description As String
        Dim lStr_ObjectCode As String
        Dim lStr_ProdExtendedDesc As String
        Dim sXmlIGT As String = ""
        Dim lStr_URL As String = "https://store.vendor.example/QService.svc"

        Try
            IGrdProducts.Rows.Clear()
            Me.lbl_PurchaseMessage.Text = "Loading Purchase options from store! Please wait"
            ' DoEvents lets the label repaint before the blocking service call below, so the wait
            ' message is actually visible.
            Application.DoEvents()

            ' Unsubscribed installations get a message and leave before any binding or service
            ' call is made.
            If Not IsSubscribed Then
                DictionaryAddIn.ShowMessage("Purchase licenses not available for Modules under Active Trading Licensing System.", "Live Connection Error!", 0, 0, "", Nothing, "OK")
                Exit Sub
            End If

            Dim myBasic As New BasicHttpBinding()

            myBasic.Name = "BasicHttpBinding_IQService"
            myBasic.AllowCookies = True
            ' The size and quota limits are raised to 400,000,000 so a large catalog reply is not
            ' rejected by the much smaller WCF defaults.
            myBasic.MaxReceivedMessageSize = 400000000
            myBasic.MaxBufferSize = 400000000
            myBasic.MaxBufferPoolSize = 400000000
            ' Transport security means the endpoint must be reached over HTTPS.
            myBasic.Security.Mode = BasicHttpSecurityMode.Transport
            myBasic.ReaderQuotas.MaxDepth = 400000000
            myBasic.ReaderQuotas.MaxArrayLength = 400000000
            myBasic.ReaderQuotas.MaxStringContentLength = 400000000

            Dim myEndpoint As EndpointAddress = daltaDex.VendorServiceAddress.For(lStr_URL, myBasic)
            Dim IGTService As New ProductServiceClient(myBasic, myEndpoint)
            Dim lstr_Xml As String = ""
            lstr_Xml = "SiteId=US"
            lstr_Xml = lstr_Xml + "&UserId=" + DictionaryAddIn.SelectedAccountNumber + ""
            ' MachineId is the site name with the computer name removed and trimmed; for example,
            ' site "PC01 Main" on computer "PC01" gives "Main".
            lstr_Xml = lstr_Xml + "&MachineId=" + Dynamics.Globals.SiteName.Value.ToString().Replace(Trim(My.Computer.Name), "").Trim() + ""
            lstr_Xml = lstr_Xml + "&CompanyId=" + Dynamics.Globals.CompanyName.Value.ToString().Trim() + ""
            lstr_Xml = lstr_Xml + "&InstanceId=" + DictionaryAddIn.CurrentUser.ToString() + "&SerialNumber="
            ' The serial number is sent as a small XML fragment appended directly after the
            ' SerialNumber= key, inside the same plain query string that is then encrypted as one
            ' block.
            lstr_Xml = lstr_Xml + "<Info><SerialNumber>" + LookupHandlers.ReadScalar() + "</SerialNumber></Info>"
            lstr_Xml += ""

            ' The reply is an XML string whose root holds CustomerCatalogLine elements; a
            ' malformed reply makes LoadXml throw, which lands in the Catch and is shown to the
            ' user.
            sXmlIGT = IGTService.RequestCatalogLicense("2066", EncryptToBase64(lstr_Xml.ToString()), "1.0.0.0")

            Dim xmlOutput As New XmlDocument
            xmlOutput.LoadXml(sXmlIGT.ToString())

            IGrdProducts.Rows.Clear()
            IGrdProducts.DefaultRow.Height = 45
            ' Ten columns are created; only columns 0, 1, 3 and 9 stay visible after the hidden
            ' ones are switched off below, and the rest carry values for later use.
            Dim col As iGCol = IGrdProducts.Cols.Add()
            Dim col2 As iGCol = IGrdProducts.Cols.Add()
            Dim col1 As iGCol = IGrdProducts.Cols.Add()
            IGrdProducts.Cols.Add()
            Dim col5 As iGCol = IGrdProducts.Cols.Add()
            Dim col6 As iGCol = IGrdProducts.Cols.Add()
            IGrdProducts.Cols.Add()
            IGrdProducts.Cols.Add()
            IGrdProducts.Cols.Add()
            IGrdProducts.Cols.Add()

            IGrdProducts.Cols(0).Width = 100
            IGrdProducts.Cols(1).Width = 250
            IGrdProducts.Cols(2).Width = 120

            ' Fields are read by child position, not by name: 0 goes to the hidden column 2, 1 is
            ' the title, 2 the long description, 3 the line type, 9 the price and 14 a nested
            ' block with extended details.
            For Each xNode As XmlNode In xmlOutput.DocumentElement.SelectNodes("CustomerCatalogLine")
                ' Only lines typed "License" are shown; each adds exactly two rows, so product
                ' rows land on even indexes and description rows on odd ones, which
                ' SelectPairedRow relies on.
                If xNode.ChildNodes.Item(3).InnerText = "License" Then
                    RowP = IGrdProducts.Rows.Add()
                    RowR = IGrdProducts.Rows.Add()
                    RowP.Height = 25
                    RowR.Height = 45
                    ' The image cell spans both rows of the pair and the description cell spans
                    ' three columns. The image index equals the product row's index, so images are
                    ' taken as 0, 2, 4 and so on.
                    IGrdProducts.Cells(RowP.Index, 0).SpanRows = 2
                    IGrdProducts.Cells(RowR.Index, 1).SpanCols = 3
                    RowP.Cells(0).ImageIndex = RowP.Index
                    RowP.Cells(1).Value = xNode.ChildNodes.Item(1).InnerText

                    RowP.Cells(1).Font = New Font(IGrdProducts.Font.FontFamily, IGrdProducts.Font.Size + 1, FontStyle.Bold)
                    RowP.Cells(3).Font = New Font(IGrdProducts.Font.FontFamily, IGrdProducts.Font.Size + 1, FontStyle.Bold)
                    RowP.Cells(3).ForeColor = Color.Green
                    RowP.Cells(2).Value = xNode.ChildNodes.Item(0).InnerText
                    RowR.Cells(1).Value = xNode.ChildNodes.Item(2).InnerText
                    RowR.Cells(1).TextFormatFlags = iGStringFormatFlags.WordWrap
                    lStr_ProdAdditionaltext = "" : lStr_Description = "" : lStr_ObjectCode = "" : lStr_ProdExtendedDesc = ""

                    ' The four extra fields are filled only when the path 14/0/8/0 has content;
                    ' otherwise they all stay empty, which also drops the details suffix from the
                    ' pricing text.
                    If xNode.ChildNodes(14).HasChildNodes Then
                        If xNode.ChildNodes(14).ChildNodes(0).HasChildNodes Then
                            If xNode.ChildNodes(14).ChildNodes(0).ChildNodes(8).HasChildNodes Then
                                If xNode.ChildNodes(14).ChildNodes(0).ChildNodes(8).ChildNodes(0).HasChildNodes Then
                                    lStr_Description = xNode.ChildNodes(14).ChildNodes(0).ChildNodes(1).ChildNodes(0).InnerText
                                    lStr_ProdAdditionaltext = xNode.ChildNodes(14).ChildNodes(0).ChildNodes(0).ChildNodes(0).InnerText
                                    lStr_ObjectCode = xNode.ChildNodes(14).ChildNodes(0).ChildNodes(2).ChildNodes(0).InnerText
                                    lStr_ProdExtendedDesc = xNode.ChildNodes(14).ChildNodes(0).ChildNodes(8).ChildNodes(0).ChildNodes(0).InnerText
                                End If
                            End If
                        End If
                    End If
                    ' For example, a price node of "199.00" with no extended description yields
                    ' "Pricing: 199.00".
                    RowP.Cells(3).Value = "Pricing: " + xNode.ChildNodes.Item(9).InnerText + If(lStr_ProdExtendedDesc.Trim() = "", "", " - ( more details: " + "" + " ) ")
                    RowP.Cells(4).Value = lStr_Description
                    RowP.Cells(5).Value = lStr_ProdAdditionaltext
                    RowP.Cells(6).Value = lStr_ObjectCode
                    RowP.Cells(7).Value = lStr_ProdExtendedDesc
                End If
            Next
            IGrdProducts.Cols(2).Visible = False
            IGrdProducts.Cols(4).Visible = False
            IGrdProducts.Cols(5).Visible = False
            IGrdProducts.Cols(6).Visible = False
            IGrdProducts.Cols(7).Visible = False
            IGrdProducts.Cols(8).Visible = False
            Me.lbl_PurchaseMessage.Text = "Click over a row line marked with a green Pricing: text, and see purchase options for those modules!"

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error loading Purchase options " + ex.Message, "Purchase Error!", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    Private Sub SelectPairedRow(sender As Object, e As TenTec.Windows.iGridLib.iGCellClickEventArgs) Handles IGrdProducts.CellClick
        Try
            ' The row's parity finds its partner: clicking row 3 gives 1, so rows 2 and 3 are
            ' selected, while clicking row 4 gives 0, so rows 4 and 5 are selected.
            Dim x As Decimal = e.RowIndex Mod 2
            ' Layout is suspended so the deselect and the two selections repaint once.
            IGrdProducts.SuspendLayout()
            IGrdProducts.PerformAction(iGActions.DeselectAllRows)
            If x = 0 Then
                IGrdProducts.Rows(e.RowIndex).Selected = True
                IGrdProducts.Rows(e.RowIndex + 1).Selected = True
            Else
                IGrdProducts.Rows(e.RowIndex - 1).Selected = True
                IGrdProducts.Rows(e.RowIndex).Selected = True
            End If

            IGrdProducts.ResumeLayout()
        Catch ex As Exception

        End Try
    End Sub

    Private Function EncryptToBase64(ByVal Message As String) As String
        Dim mStream As New MemoryStream

        Try
            ' Step 1. Translate the Message into a byte array.
            Dim DataToEncrypt() As Byte = Encoding.Unicode.GetBytes(Message)
            ' The CryptoStream encrypts into mStream with the symmetric provider's encryptor.
            Dim aStream As New CryptoStream(mStream, DecryptionProvider.CreateEncryptor(), CryptoStreamMode.Write)
            aStream.Write(DataToEncrypt, 0, DataToEncrypt.Length)
            ' FlushFinalBlock writes the final padded block; without it the ciphertext would be
            ' cut short.
            aStream.FlushFinalBlock()
        Catch ex As System.Exception
            ' On failure the error goes to the session log and whatever bytes reached mStream are
            ' still Base64-encoded, which may be an empty string.
            DictionaryAddIn.WriteSessionLog("Encryption", "Error Encripting Message", "", ex.Message)
        End Try

        Return Convert.ToBase64String(mStream.ToArray)
    End Function

    Private Sub OpenLink(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Opens the site in the default browser; a failure to launch is ignored.
            Process.Start("http://www.vendor.example")
        Catch ex As System.Exception
            Exit Sub
        End Try
    End Sub

    Private Sub CouponCodeChanged(sender As Object, e As EventArgs) Handles btnCouponCode.Click
        ' The coupon is applied on the button click, using the current text box content.
        ApplyCoupon(txt_p_CouponCode.Text)

    End Sub

    Private Sub RegistrationButtonClick(sender As Object, e As EventArgs) Handles txtAddress2.TextChanged, txtEmail.TextChanged, txtLastName.TextChanged, txtFirstName.TextChanged, txtPhone.TextChanged, txtCountry.TextChanged, txtPostalCode.TextChanged, txtState.TextChanged, txtCity.TextChanged, txtAddress1.TextChanged, txtCompany.TextChanged
        Try
            ' A change to any of the eleven registration text boxes sets the flag and swaps the
            ' registration tab's icon.
            _iconApplied = True
            btn_t_Registration.Image = ImageResources.tab_icon_security
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LicenseCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvLicenses.CellContentClick
        Dim lcmd_sql_connection As New SqlClient.SqlCommand
        Dim pStr_Query As String
        Try
            DictionaryAddIn.EnsureConnected(False)
            ' Column -1 and row -1 come from header clicks; the row guard keeps those from
            ' indexing the Rows collection.
            If dgvLicenses.Columns.Contains("LICENSE_KEY") And e.RowIndex >= 0 Then
                If Not dgvLicenses.Rows(e.RowIndex).Cells("CONM_n_ProductID").Value Is Nothing Then
                    ' The delete runs only for a click in the LICENSE_KEY column on a row whose
                    ' product id is non-empty after removing any "Key: " prefix.
                    If e.ColumnIndex = dgvLicenses.Columns("LICENSE_KEY").Index And e.RowIndex >= 0 And Not dgvLicenses.Rows(e.RowIndex).Cells("CONM_n_ProductID").Value.ToString().Replace("Key: ", "").Trim() = "" Then
                        ' Button2 makes No the default answer, so pressing Enter does not remove
                        ' the license.
                        If Windows.Forms.MessageBox.Show("Are you sure you want to Remove this license from this instance?", "Remove License", Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            pStr_Query = "delete from upr.dbo.SCLI_Licenses_Instance where LINS_Serial_Number = @SerialNumber and LINS_n_Product_ID = @ProductId"
                            lcmd_sql_connection.Connection = DictionaryAddIn.Connection
                            lcmd_sql_connection.CommandType = CommandType.Text
                            lcmd_sql_connection.CommandText = pStr_Query
                            ' Rows are matched on the serial taken from ServerName2, or an empty
                            ' string when it is Nothing, plus the row's product id; both are
                            ' passed as parameters rather than spliced into the SQL.
                            lcmd_sql_connection.Parameters.AddWithValue("@SerialNumber", If(DictionaryAddIn.ServerName2, String.Empty))
                            lcmd_sql_connection.Parameters.AddWithValue("@ProductId", dgvLicenses.Rows(e.RowIndex).Cells("CONM_n_ProductID").Value.ToString.Trim())
                            lcmd_sql_connection.ExecuteNonQuery()
                            ' The grid is reloaded so the removed license disappears from view.
                            LoadLicenses()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Cannot remove record from the licenses table! " + ex.Message, "Error Modules Table", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    Private Sub DisplaySelectedLicense(ByVal sender As Object, ByVal e As EventArgs) Handles dgvLicenses.SelectionChanged
        Try
            ' Rows whose fifth cell is empty are skipped and leave the checkboxes as they were.
            If dgvLicenses.Rows(dgvLicenses.CurrentRow.Index).Cells(4).Value Is Nothing Then
                Exit Sub
            Else

                ' Setting ProductId on License comes before reading LicenseType and module
                ' statuses, which are read for that product.
                License.ProductId = dgvLicenses.Rows(dgvLicenses.CurrentRow.Index).Cells("CONM_n_ProductID").Value.ToString().Trim()

                ' Checkboxes are filled only for license type 0. All ten are cleared first and
                ' then set only when their module status is true, so stale checks from the
                ' previous row do not carry over.
                If CInt(License.LicenseType) = 0 Then
                    Me.chk_IL_CopyPaste.Checked = False
                    Me.chk_IL_Elastic.Checked = False
                    Me.chk_IL_Execute.Checked = False
                    Me.chk_IL_FreeLicense.Checked = False
                    Me.chk_IL_NextID.Checked = False
                    Me.chk_IL_Remember.Checked = False
                    Me.chk_IL_RemoteControl.Checked = False
                    Me.chk_IL_SaveToExcel.Checked = False
                    Me.chk_IL_Search.Checked = False
                    Me.chk_IL_Validate.Checked = False

                    If License.GetModuleStatus(1) Then Me.chk_IL_Elastic.Checked = License.GetModuleStatus(1)
                    If License.GetModuleStatus(2) Then Me.chk_IL_CopyPaste.Checked = License.GetModuleStatus(2)
                    If License.GetModuleStatus(3) Then Me.chk_IL_Search.Checked = License.GetModuleStatus(3)
                    If License.GetModuleStatus(4) Then Me.chk_IL_SaveToExcel.Checked = License.GetModuleStatus(4)
                    If License.GetModuleStatus(5) Then Me.chk_IL_NextID.Checked = License.GetModuleStatus(5)
                    If License.GetModuleStatus(6) Then Me.chk_IL_FreeLicense.Checked = License.GetModuleStatus(6)
                    ' Modules 7 and 11 have no checkbox here; module 9 maps to Execute and 8 to
                    ' Remember.
                    If License.GetModuleStatus(9) Then Me.chk_IL_Execute.Checked = License.GetModuleStatus(9)
                    If License.GetModuleStatus(8) Then Me.chk_IL_Remember.Checked = License.GetModuleStatus(8)
                    If License.GetModuleStatus(10) Then Me.chk_IL_Validate.Checked = License.GetModuleStatus(10)
                    If License.GetModuleStatus(12) Then Me.chk_IL_RemoteControl.Checked = License.GetModuleStatus(12)

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
