Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Shell
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.Xml

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits DexUIForm

#Region "Fields"
#End Region

#Region "Procedures"

    Private Sub CO_GetSubscriptionProducts()
        Dim xmlres As String = ""
        Dim CO_address As String = My.Resources.Str3612015
        Dim CO_MessageColor As Color
        Try
            If Me.CO_IsConnectedToInternet = False Then
                CO_advMessage(My.Resources.Str3612124, My.Resources.Str3609428, My.Resources.Int_1, My.Resources.Int_1, "", CO_MessageColor, My.Resources.Str16354)
                Exit Try
            End If

            Dim CO_binding As New BasicHttpBinding
            Dim CO_header As EndpointAddress = daltaDex.VendorServiceAddress.For(CO_address, CO_binding)
            CO_binding.Name = My.Resources.Str3612324
            CO_binding.AllowCookies = My.Resources.Int_1
            CO_binding.MaxReceivedMessageSize = My.Resources.Int_2147483647
            CO_binding.MaxBufferSize = My.Resources.Int_2147483647
            CO_binding.MaxBufferPoolSize = My.Resources.Int_2147483647
            CO_binding.Security.Mode = My.Resources.Int_BasicHttpSecurityMode_None
            CO_binding.ReaderQuotas.MaxDepth = My.Resources.Int_2147483647
            CO_binding.ReaderQuotas.MaxArrayLength = My.Resources.Int_2147483647
            CO_binding.ReaderQuotas.MaxStringContentLength = My.Resources.Int_2147483647

            Dim Obj As New CO_advTitaniumGP_CreateSubscriptionSoapClient(CO_binding, CO_header)
            Dim XX As String = ""
            XX = My.Resources.Str3613447
            XX = XX & My.Resources.Str3612400 & CO_TGPAccountNumber & My.Resources.Str3612417
            XX = XX & My.Resources.Str3612436 & Dynamics.Globals.SiteName.Value.ToString.Replace(My.Resources.Str124741, "").Trim & My.Resources.Str3612457
            XX = XX & My.Resources.Str3612480 & Dynamics.Globals.CompanyName.Value.ToString().Trim() & My.Resources.Str3612507
            XX = XX & My.Resources.Str3612888 & CO_GPNumberOfUsers.ToString() & My.Resources.Str3612923
            XX = XX & My.Resources.Str124944 & CO_GetGPVersion() & My.Resources.Str3612960
            XX = XX & My.Resources.Str3613474

            xmlres = Obj.CO_GetPlans(My.Resources.Str125614, CO_EncryptDocument(XX.ToString), My.Resources.Str3613086)

            Dim xmldoc As New System.Xml.XmlDocument()
            xmldoc.LoadXml(xmlres.ToString)

            Me.CO_lvProducts.Clear()
            Me.CO_lvProducts.View = View.Details
            Me.CO_lvProducts.CheckBoxes = My.Resources.Int_1
            Dim CO_lvProducts_col1 As ColumnHeader = Me.CO_lvProducts.Columns.Add(My.Resources.Str87566)
            Dim CO_lvProducts_col2 As ColumnHeader = Me.CO_lvProducts.Columns.Add(My.Resources.Str3613503)
            Dim CO_lvProducts_col3 As ColumnHeader = Me.CO_lvProducts.Columns.Add(My.Resources.Str3613514)
            Me.CO_lvProducts.Columns.Item(My.Resources.Int_0).Width = My.Resources.Int_0
            Me.CO_lvProducts.Columns.Item(My.Resources.Int_1).Width = My.Resources.Int_300
            Me.CO_lvProducts.Columns.Item(My.Resources.Int_2).Width = My.Resources.Int_80
            Me.CO_lvProducts.Columns.Item(My.Resources.Int_2).TextAlign = My.Resources.Int_HorizontalAlignment_Right

            Me.CO_lvProducts.Groups.Add(My.Resources.Str150099, My.Resources.Str3613523)
            Dim CO_lvProducts_group2 As ListViewGroup = Me.CO_lvProducts.Groups.Add(My.Resources.Str3362399, My.Resources.Str3613576)
            Dim CO_lvProducts_group1 As ListViewGroup = Me.CO_lvProducts.Groups.Add(My.Resources.Str3613601, My.Resources.Str3613614)
            For Each node As XmlNode In xmldoc.DocumentElement.SelectNodes(My.Resources.Str11540)
                If node.ChildNodes.Item(My.Resources.Int_0).InnerText = My.Resources.Str3613643 Then
                    Dim item As ListViewItem = Me.CO_lvProducts.Items.Add(node.ChildNodes.Item(My.Resources.Int_0).InnerText, node.ChildNodes.Item(My.Resources.Int_0).InnerText, My.Resources.Int_0)
                    Dim subItem1 As ListViewItem.ListViewSubItem = Me.CO_lvProducts.Items(node.ChildNodes.Item(My.Resources.Int_0).InnerText).SubItems.Add(FormatCurrency(node.ChildNodes.Item(My.Resources.Int_2).InnerText, My.Resources.Int_2, My.Resources.Int_no, My.Resources.Int_no, My.Resources.Int_no))
                    Dim subItem2 As ListViewItem.ListViewSubItem = Me.CO_lvProducts.Items(node.ChildNodes.Item(My.Resources.Int_0).InnerText).SubItems.Add(node.ChildNodes.Item(My.Resources.Int_4).InnerText)
                    Me.CO_lvProducts.Items(node.ChildNodes.Item(My.Resources.Int_0).InnerText).Tag = node.ChildNodes.Item(My.Resources.Int_1).InnerText
                    Me.CO_lvProducts.Items(node.ChildNodes.Item(My.Resources.Int_0).InnerText).Group = Me.CO_lvProducts.Groups.Item(My.Resources.Str150099)
                End If
            Next node
        Catch ex As Exception
            CO_advMessage(My.Resources.Str3613656 & ex.Message, My.Resources.Str3609428, My.Resources.Int_1, My.Resources.Int_1, "", CO_MessageColor, My.Resources.Str16354)
        End Try
    End Sub

    Private Function CO_EncryptDocument(ByVal CO_Str As String) As String
        Dim CO_BinaryData As String
        Dim CO_MS As New System.IO.MemoryStream
        Dim CO_CryptoStream As CryptoStream
        Dim CO_cryptByte() As Byte

        Try
            CO_cryptByte = System.Text.Encoding.Unicode.GetBytes(CO_Str)
            CO_CryptoStream = New CryptoStream(CO_MS, CO_TripleDesPR.CreateEncryptor(), My.Resources.Int_CryptoStreamMode_Write)
            CO_CryptoStream.Write(CO_cryptByte, My.Resources.Int_0, CO_cryptByte.Length)
            CO_CryptoStream.FlushFinalBlock()
        Catch ex As Exception
            CO_advLogging(My.Resources.Str3463924, My.Resources.Str3613741, "", ex.Message)
        End Try

        CO_BinaryData = System.Convert.ToBase64String(CO_MS.ToArray)
        Return CO_BinaryData
    End Function

    Private Sub CO_btn_P_Purchase_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim CO_action As System.Diagnostics.Process = System.Diagnostics.Process.Start(My.Resources.Str3613772)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_btnCoupon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCoupon.Click
        CO_ApplyCouponToGetLicense(CO_txt_p_CouponCode.Text)
    End Sub

    Private Sub CO_txtRegistration_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            CO_txtAddress1.TextChanged _
            , CO_txtAddress2.TextChanged _
            , CO_txtCity.TextChanged _
            , CO_txtCompany.TextChanged _
            , CO_txtCountry.TextChanged _
            , CO_txtEmail.TextChanged _
            , CO_txtFirstName.TextChanged _
            , CO_txtLastName.TextChanged _
            , CO_txtPhone.TextChanged _
            , CO_txtPostalCode.TextChanged _
            , CO_txtState.TextChanged
        Try
            Me.CO_RegistrationChangedFlag = My.Resources.Int_1
            Me.CO_btn_t_Registration.Image = My.Resources.tab_icon_security
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_pnlLicense_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CO_pnlLicense.Paint
    End Sub

    Private Sub CO_dgvLicenses_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvLicenses.CellContentClick
        Dim LO_sqlComm As New System.Data.SqlClient.SqlCommand
        Dim CO_MessageColor As Color
        Try
            CO_sConnOpen(My.Resources.Int_1)
            If Me.CO_dgvLicenses.Columns.Contains(My.Resources.Str3609263) And (e.RowIndex < My.Resources.Int_0) = False Then
                If (Me.CO_dgvLicenses.Rows(e.RowIndex).Cells(My.Resources.Str3608973).Value Is Nothing) = False Then
                    If e.ColumnIndex = Me.CO_dgvLicenses.Columns(My.Resources.Str3609263).Index And (e.RowIndex < My.Resources.Int_0) = False And (Me.CO_dgvLicenses.Rows(e.RowIndex).Cells(My.Resources.Str3608973).Value.ToString.Replace(My.Resources.Str115726, "").Trim = "") = False Then
                        'this deletes the row from the grid
                        If MessageBox.Show(My.Resources.Str3613831, My.Resources.Str3613926, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            Dim CO_command(My.Resources.Int_4) As String
                            CO_command(My.Resources.Int_0) = My.Resources.Str3535529
                            CO_command(My.Resources.Int_1) = CO_TGPSystemDatabase
                            CO_command(My.Resources.Int_2) = My.Resources.Str3613965
                            CO_command(My.Resources.Int_3) = Me.CO_dgvLicenses.Rows(e.RowIndex).Cells(My.Resources.Str3608973).Value.ToString.Trim.Replace("'", "''")
                            CO_command(My.Resources.Int_4) = My.Resources.Str84800
                            Dim CO_commandText As String = System.String.Concat(CO_command)
                            LO_sqlComm.Connection = CO_sConn
                            LO_sqlComm.CommandType = My.Resources.Int_CommandType_Text
                            LO_sqlComm.CommandText = CO_commandText
                            LO_sqlComm.ExecuteNonQuery()
                            CO_LoadLicensesTable()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CO_advMessage(My.Resources.Str3614046 & ex.Message, My.Resources.Str3614095, My.Resources.Int_1, My.Resources.Int_1, "", CO_MessageColor, My.Resources.Str16354)
        End Try
    End Sub
#End Region

End Class
End Namespace
