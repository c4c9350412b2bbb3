Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Xml


Namespace App
Partial Friend Class LookupHandlers


    Friend Shared Sub OpenAssetLookup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim aChildForm As daltaDex.frmElastic
            Dim frmElasticText As String
            Dim ControlArray() As String = New String(2) {}
            ControlArray = sender.ToolTipText.Split(vbTab)
            aChildForm = FormEventHandlers.ResolveForm(ControlArray(0))
            aChildForm.TopMost = False
            frmElasticText = CType(aChildForm.Controls("tabCallWindows").Controls(ControlArray(1)).Controls(0).Controls(ControlArray(2)), TextBox).Text
            DictionaryAddIn.AssetPending = True
            DictionaryAddIn.AssetTarget = sender.ToolTipText
            DictionaryAddIn.GeneralLookupForm.Open()
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.AssetId.Value = frmElasticText
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.AssetDescription.Value = ""
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.SortBy.Value = 1
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.SortBy.RunValidate()
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Exception occured: " + ex.Message, "Assets Custom Folder Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Shared Sub OpenLocationLookup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim aChildForm As daltaDex.frmElastic
            Dim frmElasticText As String
            Dim ControlArray() As String = New String(2) {}
            ControlArray = sender.ToolTipText.Split(vbTab)
            aChildForm = FormEventHandlers.ResolveForm(ControlArray(0))
            aChildForm.TopMost = False
            frmElasticText = CType(aChildForm.Controls("tabCallWindows").Controls(ControlArray(1)).Controls(0).Controls(ControlArray(2)), TextBox).Text
            DictionaryAddIn.LocationPending = True
            DictionaryAddIn.frmIVLOCATION.Open()
            DictionaryAddIn.LocationTarget = sender.ToolTipText
            DictionaryAddIn.frmIVLOCATION.IvLocationLookup.LocationCode.Value = frmElasticText
            DictionaryAddIn.frmIVLOCATION.IvLocationLookup.RedisplayButton.RunValidate()
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Exception occured: " + ex.Message, "Location Custom Folder Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Friend Shared Sub OpenCustomerClassLookup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim tmpField As String = DictionaryAddIn.CustomerIdGenerator.tClass.Text
            DictionaryAddIn.ClassPending = True
            DictionaryAddIn.CustomerClassLookup.Open()
            DictionaryAddIn.CustomerClassLookup.Procedures.Initialize.Invoke(1, 0, tmpField, "")
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Exception occured: " + ex.Message, "User Custom Folder Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Shared Sub OpenLinkedForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.EmployeeClassPending = True
            DictionaryAddIn.EmployeeClassLookup.Open()
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Exception occured: " + ex.Message, StringTable.ReadString(862576), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Shared Sub OpenAuxiliaryForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.VendorClassPending = True
            DictionaryAddIn.VendorClassLookup.Open()
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Exception occured: " + ex.Message, StringTable.ReadString(862619), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Shared Sub OpenReportForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.ItemClassPending = True
            DictionaryAddIn.IvItemClassLookup.Open()
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Exception occured: " + ex.Message, StringTable.ReadString(862658), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Shared Sub PaintGradientBackground(ByRef target As Object, ByVal startColor As Color, ByVal endColor As Color)
        Try
            Using brush As New LinearGradientBrush(New Point(CInt(CallByName(target, StringTable.ReadString(791097), CallType.Get)), CInt(CallByName(target, StringTable.ReadString(791108), CallType.Get))), New Point(CInt(CallByName(target, StringTable.ReadString(791097), CallType.Get)), 0), startColor, endColor)
                Dim g As Graphics = CType(CallByName(target, StringTable.ReadString(862853), CallType.Get), Graphics)
                Try
                    CallByName(g, StringTable.ReadString(862882), CallType.Method, brush, CallByName(target, StringTable.ReadString(862909), CallType.Get))
                Finally
                    g.Dispose()
                    g = Nothing
                End Try
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Friend Shared Sub SendEncryptedMessage(ByVal messageText As String)
        Dim serviceUrl As String = StringTable.ReadString(862942)
        Dim tripleDes As New TripleDESCryptoServiceProvider()
        Dim stepNo As Integer = 0
        Dim client As EmailServiceClient = Nothing
        Try
            Try
                stepNo = 11
                Dim binding As New BasicHttpBinding()
                binding.Name = StringTable.ReadString(863043)
                binding.AllowCookies = True
                binding.MaxReceivedMessageSize = 400000000
                binding.MaxBufferSize = 400000000
                binding.MaxBufferPoolSize = 400000000
                binding.Security.Mode = BasicHttpSecurityMode.Transport
                binding.ReaderQuotas.MaxDepth = 400000000
                binding.ReaderQuotas.MaxArrayLength = 400000000
                binding.ReaderQuotas.MaxStringContentLength = 400000000
                Dim address As EndpointAddress = daltaDex.VendorServiceAddress.For(serviceUrl, binding)
                client = New EmailServiceClient(binding, address)
                stepNo = 12
                tripleDes.Key = TruncateHash(StringTable.ReadString(89248), tripleDes.KeySize \ 8)
                tripleDes.IV = TruncateHash("", tripleDes.BlockSize \ 8)
                stepNo = 13
                Dim message As String = ""
                message &= StringTable.ReadString(863080)
                message = message & DictionaryAddIn.SelectedAccountNumber & vbTab
                message &= StringTable.ReadString(863091)
                message &= vbTab
                message &= vbTab
                message = message & Dynamics.Globals.UserName.Value.ToString().Trim() & vbTab
                message = message & StringTable.ReadString(863114) & System.Net.Dns.GetHostName().Trim() & StringTable.ReadString(863179) & DateTime.Now.ToString() & vbTab
                message &= messageText
                message &= vbTab
                message = If(message, "")
                stepNo = 14
                Dim payload As String = CStr(A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(StringTable.ReadString(863184), Dynamics.Globals.SiteName.Value.ToString(), message))
                stepNo = 15
                message = client.SendMessage(StringTable.ReadString(846648), payload)
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(863205), "", "", message)
                stepNo = 17
                Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(863248) & message & StringTable.ReadString(863269), StringTable.ReadString(863374), 0, 64, "", Color.Blue, StringTable.ReadString(12546))
            Catch ex As Exception
                Dim shown As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(863449) & stepNo.ToString().Trim() & StringTable.ReadString(12139), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            Finally
                If client IsNot Nothing Then
                    If client.State = CommunicationState.Faulted Then
                        client.Abort()
                    Else
                        client.Close()
                    End If
                End If
            End Try
        Catch ex As Exception
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(863516) & stepNo.ToString().Trim() & StringTable.ReadString(863607) & ex.Message, StringTable.ReadString(863614), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

#Region "Error handling"
    Friend Function DescribeErrorLocation(ByVal ex As Exception) As String
        Dim st As StackTrace = New StackTrace(ex, True)
        Dim sf As StackFrame = st.GetFrame(st.FrameCount - 1)

        Dim sErr As String
        sErr = "Line Number is :" & sf.GetFileLineNumber() 'We just need Line Number

        Return sErr
    End Function
#End Region

    Friend Shared Function KeepLettersAndDigits(ByVal sContent As String) As String
        Return New String((From c In sContent Where XmlConvert.IsXmlChar(c)).ToArray())
    End Function

End Class
End Namespace
