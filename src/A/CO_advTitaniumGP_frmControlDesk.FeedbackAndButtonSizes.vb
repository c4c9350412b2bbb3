Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports System.IO
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.Drawing.Drawing2D
Imports System.ServiceModel.Channels
Imports DynamicDotNetTWAIN
Imports System.Text
Imports A.Microsoft.Dexterity.Applications
Imports Microsoft.VisualBasic.FileIO

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Private Sub CO_btnSendFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSendFeedback.Click
        Dim CO_LI As Integer
        Dim CO_strServiceURL, strInstruction As String
        Dim CO_binding As BasicHttpBinding
        Dim CO_endpoint As EndpointAddress
        Dim sSaveReply As String
        Dim Client As CO_advTitaniumGP_EmailFunctionsSoapClient = Nothing
        Dim sFeedbackArgs As String

        CO_strServiceURL = "http://www.feedback-service.example/TGPEMAIL/CO_advTitaniumGP_EmailFunctions.asmx"
        CO_LI = 5640
        Try
            Try
                CO_binding = New BasicHttpBinding
                CO_endpoint = daltaDex.VendorServiceAddress.For(CO_strServiceURL, CO_binding)
                CO_binding.Name = "BasicHttpBinding_ICO_advTitaniumGP_EmailFunctions"
                CO_binding.AllowCookies = True
                CO_binding.MaxReceivedMessageSize = 65536
                CO_binding.MaxBufferSize = 65536
                CO_binding.MaxBufferPoolSize = 524288
                CO_binding.Security.Mode = BasicHttpSecurityMode.None
                CO_binding.ReaderQuotas.MaxDepth = 32
                CO_binding.ReaderQuotas.MaxArrayLength = 16384
                CO_binding.ReaderQuotas.MaxStringContentLength = 8192
                Client = New CO_advTitaniumGP_EmailFunctionsSoapClient(CO_binding, CO_endpoint)
                sFeedbackArgs = ""
                sFeedbackArgs = sFeedbackArgs + "RECVEMAIL^NULL^*CO_ERS*FBACK*"
                sFeedbackArgs = sFeedbackArgs + CO_TGPAccountNumber + vbNullChar
                sFeedbackArgs = sFeedbackArgs + CO_txtFeedbackEmail.Text + vbNullChar
                sFeedbackArgs = sFeedbackArgs + vbNullChar
                sFeedbackArgs = sFeedbackArgs + vbNullChar
                sFeedbackArgs = sFeedbackArgs + CO_txtFeedbackName.Text + vbNullChar
                sFeedbackArgs = sFeedbackArgs + SystemInformation.ComputerName.Trim
                sFeedbackArgs = sFeedbackArgs + vbNullChar
                sFeedbackArgs = sFeedbackArgs + Today.Date.ToString + vbNullChar
                sFeedbackArgs = sFeedbackArgs + CO_txtFeedbackComments.Text + vbNullChar
                sFeedbackArgs = sFeedbackArgs + vbNullChar
                sFeedbackArgs = sFeedbackArgs + vbNullChar
                strInstruction = CO_xmlTGPInstruction("exeAdv", CO_txtFeedbackEmail.Text, sFeedbackArgs) ') Mode is exeAdv until TGP sending is live.
                CO_LI = 8480
                ' ----- Encrypt the data locally.
                Dim CO_bytesToEncrypt() As Byte = System.Text.Encoding.Unicode.GetBytes(strInstruction)
                Dim CO_ms3 As New MemoryStream
                Dim CO_cs2 As New CryptoStream(CO_ms3, CO_TripleDesPR.CreateEncryptor, CryptoStreamMode.Write)
                CO_cs2.Write(CO_bytesToEncrypt, 0, CO_bytesToEncrypt.Length)
                CO_cs2.FlushFinalBlock()
                sFeedbackArgs = Convert.ToBase64String(CO_ms3.ToArray())
                ' ----- END Encrypt the data locally.
                sSaveReply = Client.CO_SaveFeedback(CO_companyID, sFeedbackArgs)
                Client.Close()
                CO_LI = 900
                Dim result As DialogResult = MessageBox.Show("Thank you for sending us your feedback!" + vbNewLine + vbNewLine + sSaveReply, "Titanium", MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            Catch ex As Exception
                Dim result As DialogResult = MessageBox.Show(ex.Message, "Error occured")
                Exit Sub
            Finally
                If Client IsNot Nothing AndAlso Client.State <> CommunicationState.Closed Then Client.Abort()
            End Try
        Catch ex As Exception
            MessageBox.Show("Error occured: " & ex.Message, "Titanium")
        End Try
    End Sub

    Private Sub CO_chk_P_Purchase_CheckedChanged(ByVal e As System.Object, ByVal g As System.EventArgs)
        Dim CO_LI As Integer

        Dim CO_line1 As Decimal

        CO_LI = 5560
        Try
            CO_line1 = 0
            Me.CO_lbl_P_Order.Text = Me.CO_lbl_P_Order.Text + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() + vbNewLine
            Me.CO_lbl_P_Order.Text = Me.CO_lbl_P_Order.Text + "P_Order" + Strings.Right(Space(59) + Trim(FormatNumber(CO_line1, 2, TriState.True, TriState.True, TriState.UseDefault)), 59) + vbNewLine
            Me.CO_lbl_P_Order.Text = Me.CO_lbl_P_Order.Text + vbNewLine
            Me.CO_lbl_P_Order.Text = Me.CO_lbl_P_Order.Text + "AS E-MAILED WILL BE NO TOTALS PLACED ON P_ACCOUNT TABLE UNLESS I DO THEM" + vbNewLine
            Me.CO_lbl_P_Order.Text = Me.CO_lbl_P_Order.Text + vbNewLine
        Catch ex As Exception
            CO_advMessage("Error Setting Taxable amount" + vbNewLine + ex.Message, "InvalidValueType", , , , , "StyleP")
        End Try
    End Sub

    Private Sub CO_btndgvActivityFontBigger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btndgvActivityFontBigger.Click
        Me.CO_dgvActivity.Font = New Font(Me.CO_dgvActivity.Font.FontFamily, Me.CO_dgvActivity.Font.Size + CO_CONSTANTLEADFONTSTEP1, FontStyle.Regular)
    End Sub

    Private Sub CO_btndgvActivityFontSmaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btndgvActivityFontSmaller.Click
        If Me.CO_dgvActivity.Font.Size - CO_CONSTANTLEADFONTSTEP1 > 0 Then
            Me.CO_dgvActivity.Font = New Font(Me.CO_dgvActivity.Font.FontFamily, Me.CO_dgvActivity.Font.Size - CO_CONSTANTLEADFONTSTEP1, FontStyle.Regular)
        End If
    End Sub

    Private Sub CO_btnBigBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnBigBoxes.Click
        Select Case Me.CO_btnPasswordReset.Width
            Case 260

            Case Else
                Me.CO_flpButtons.SuspendLayout()
                Me.CO_btnUserPreferences.Width = Me.CO_btnUserPreferences.Width + 25
                Me.CO_btnSystemConfig.Width = Me.CO_btnSystemConfig.Width + 25
                Me.CO_btnFormConfig.Width = Me.CO_btnFormConfig.Width + 25
                Me.CO_btnDash.Width = Me.CO_btnDash.Width + 25
                Me.CO_btnSearch.Width = Me.CO_btnSearch.Width + 25
                Me.CO_btnCopyPaste.Width = Me.CO_btnCopyPaste.Width + 25
                Me.CO_BtnEventLog.Width = Me.CO_BtnEventLog.Width + 25
                Me.CO_btnNextID.Width = Me.CO_btnNextID.Width + 25
                Me.CO_btnCloud.Width = Me.CO_btnCloud.Width + 25
                Me.CO_btnTheButton.Width = Me.CO_btnTheButton.Width + 25
                Me.CO_btnTGPValidate.Width = Me.CO_btnTGPValidate.Width + 25
                Me.CO_btnTGPRemember.Width = Me.CO_btnTGPRemember.Width + 25
                Me.CO_btnTGPRemoteControl.Width = Me.CO_btnTGPRemoteControl.Width + 25
                Me.CO_btnElasticDesigner.Width = Me.CO_btnElasticDesigner.Width + 25
                Me.CO_btnSQLLibrary.Width = Me.CO_btnSQLLibrary.Width + 25
                Me.CO_btnTGPExecute.Width = Me.CO_btnTGPExecute.Width + 25
                Me.CO_btnFileAttachments.Width = Me.CO_btnFileAttachments.Width + 25
                Me.CO_btnScreenshots.Width = Me.CO_btnScreenshots.Width + 25
                Me.CO_btnTGPUpdate.Width = Me.CO_btnTGPUpdate.Width + 25
                Me.CO_btnPurchase.Width = Me.CO_btnPurchase.Width + 25
                Me.CO_btnPasswordReset.Width = Me.CO_btnPasswordReset.Width + 25
                Me.CO_btnContactUs.Width = Me.CO_btnContactUs.Width + 25
                Me.CO_btnResources.Width = Me.CO_btnResources.Width + 25
                Me.CO_btnTGPSafe.Width = Me.CO_btnTGPSafe.Width + 25

                Me.CO_btnUserPreferences.Height = Me.CO_btnUserPreferences.Height + 25
                Me.CO_btnSystemConfig.Height = Me.CO_btnSystemConfig.Height + 25
                Me.CO_btnFormConfig.Height = Me.CO_btnFormConfig.Height + 25
                Me.CO_btnDash.Height = Me.CO_btnDash.Height + 25
                Me.CO_btnSearch.Height = Me.CO_btnSearch.Height + 25
                Me.CO_btnCopyPaste.Height = Me.CO_btnCopyPaste.Height + 25
                Me.CO_BtnEventLog.Height = Me.CO_BtnEventLog.Height + 25
                Me.CO_btnNextID.Height = Me.CO_btnNextID.Height + 25
                Me.CO_btnCloud.Height = Me.CO_btnCloud.Height + 25
                Me.CO_btnTheButton.Height = Me.CO_btnTheButton.Height + 25
                Me.CO_btnTGPValidate.Height = Me.CO_btnTGPValidate.Height + 25
                Me.CO_btnTGPRemember.Height = Me.CO_btnTGPRemember.Height + 25
                Me.CO_btnTGPRemoteControl.Height = Me.CO_btnTGPRemoteControl.Height + 25
                Me.CO_btnElasticDesigner.Height = Me.CO_btnElasticDesigner.Height + 25
                Me.CO_btnSQLLibrary.Height = Me.CO_btnSQLLibrary.Height + 25
                Me.CO_btnTGPExecute.Height = Me.CO_btnTGPExecute.Height + 25
                Me.CO_btnFileAttachments.Height = Me.CO_btnFileAttachments.Height + 25
                Me.CO_btnScreenshots.Height = Me.CO_btnScreenshots.Height + 25
                Me.CO_btnTGPUpdate.Height = Me.CO_btnTGPUpdate.Height + 25
                Me.CO_btnResources.Height = Me.CO_btnResources.Height + 25
                Me.CO_btnTGPSafe.Height = Me.CO_btnTGPSafe.Height + 25
                Me.CO_btnPurchase.Height = Me.CO_btnPurchase.Height + 25
                Me.CO_btnPasswordReset.Height = Me.CO_btnPasswordReset.Height + 25
                Me.CO_btnContactUs.Height = Me.CO_btnContactUs.Height + 25
                Me.CO_flpButtons.ResumeLayout()

        End Select
    End Sub

End Class
End Namespace
