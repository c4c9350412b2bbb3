Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    ' Members that ConfigForm's own parts call.

    ''' <summary>
    ''' Saves a module switch of the settings list when its tick changes: the item's key names the
    ''' setting, read back by InitializeConfigList with the same section and client.
    ''' </summary>
    Private Sub lvConfig_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
        If _isLoading OrElse Not _configInitialized Then Exit Sub
        Try
            Dim key As String = lvConfig.Items(e.Index).Name
            Dim section As String = StringTable.ReadString(9819)
            Dim value As String = If(e.NewValue = CheckState.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))
            LookupHandlers.ExecuteWrite(key, section, DictionaryAddIn.ClientName, value, False)
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog(ex.Message, Me.Text, "", "")
        End Try
    End Sub

    ''' <summary>Shows the remote-control settings only while remote control is switched on, and keeps the choice.</summary>
    Private Sub OnRemoteControlToggled(ByVal sender As Object, ByVal e As EventArgs)
        grpRemoteControlConfig.Enabled = chkEnableRemoteControl.Checked
        LookupHandlers.ExecuteWrite("TGPKey", "Settings", DictionaryAddIn.ClientName, chkEnableRemoteControl.Checked.ToString, False)
    End Sub

    ''' <summary>
    ''' Sends the Contact Us feedback through the e-mail service's client, as A's Control Desk does:
    ''' the account, e-mail, name, computer, date and comments as an instruction encrypted with the
    ''' form's e-mail key; the service's answer is shown with the thanks.
    ''' </summary>
    Private Sub btnSendFeedback_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendFeedback.Click
        Try
            Dim binding As New ServiceModel.BasicHttpBinding
            Dim client As New EmailServiceClient(binding, daltaDex.VendorServiceAddress.For("http://localhost:87/Service1.svc", binding))
            Dim message As String = "RECVEMAIL^NULL^*CO_ERS*FBACK*" & DictionaryAddIn.SelectedAccountNumber & vbNullChar & txtFeedbackEmail.Text & vbNullChar & vbNullChar & vbNullChar &
                txtFeedbackName.Text & vbNullChar & SystemInformation.ComputerName.Trim & vbNullChar & Today.Date.ToString & vbNullChar & txtFeedbackComments.Text & vbNullChar & vbNullChar & vbNullChar
            Dim bytes() As Byte = System.Text.Encoding.Unicode.GetBytes(CStr(A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction("exeAdv", txtFeedbackEmail.Text, message)))
            Dim encrypted As New IO.MemoryStream
            Using cs As New System.Security.Cryptography.CryptoStream(encrypted, _resetEncryptor.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)
                cs.Write(bytes, 0, bytes.Length)
            End Using
            MessageBox.Show("Thank you for sending us your feedback!" & vbNewLine & vbNewLine & client.CO_SaveFeedback(DictionaryAddIn.CompanyId.ToString, Convert.ToBase64String(encrypted.ToArray())), "Titanium")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error occured")
        End Try
    End Sub

    ''' <summary>Fills the dashboard once the form has laid itself out, without holding up the load.</summary>
    Private Sub AsynchronousCalls()
        If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf RefreshActivityGrids))
    End Sub

    ''' <summary>Runs the configuration window on the update thread that StartUpdateThread starts.</summary>
    Private Shared Sub RunMainWindow()
        Application.Run(New ConfigForm)
    End Sub

    ''' <summary>Greys the favourites tree when Remember is not switched on for this database.</summary>
    Private Sub AtualizaListaFavoritos()
        If _treeView IsNot Nothing Then _treeView.Enabled = Not btnEnableRemember.Enabled
    End Sub

    Private Sub LoadTheButtonPanel()
        _buttonLoaded = True
    End Sub

    Private Sub LoadValidationPanel()
        _isConfirmed = True
    End Sub

    Private Sub InitializeControls()
        _isInitialized = True
    End Sub
End Class
End Namespace
