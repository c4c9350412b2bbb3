Imports System.IO
Imports System.Reflection

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    Private Sub RunUpdate(ByVal bForce As Boolean)
        Dim vTGPTempDir As String
        Dim vTGPurl As String = "https://updates.example/UpdateDLL.svc"
        Dim client As UpdateServiceClient = Nothing
        Dim strVersion_AtTitaniumGP As String
        Dim strTempDir As String = System.IO.Path.GetTempPath()
        Dim ms As New IO.MemoryStream
        Dim SQLLogin As String
        Dim strFName As String
        Dim strTempFile As String = System.IO.Path.GetTempFileName()
        Dim FileContent() As Byte = Nothing
        Dim Result As String
        Dim FileVersion_TitaniumGP As Version
        Dim FileVersion_Running As Version
        Dim FileVersion_Shared As Version
        Dim strWebReportPath As String
        Dim RenamedTempFile As String = "\VelveTia.TitaniumGP.dll"
        Dim vTitaniumGPdirectory As String = System.IO.Path.GetTempPath
        Dim lNumber As Int32 = 0
        Dim blnUpdated As Boolean = False
        Dim TitaniumGPEndLocation As String = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().CodeBase).Replace("file:\", "").Trim
        Dim frmWait As New WaitSplash

        Try

            If Not DictionaryAddIn.IsDebugMode Then
                Dim bShown As Boolean = DictionaryAddIn.ShowMessage("You do not have access to update the TitaniumGP utility.", "TGP Downloading", 0, 0, "", System.Drawing.Color.Red, "OK")
                Exit Sub
            End If

            Dim binding As New ServiceModel.BasicHttpBinding

            binding.Name = "BasicHttpBinding_IService1"
            binding.AllowCookies = True
            binding.MaxReceivedMessageSize = 400000000
            binding.MaxBufferSize = 400000000
            binding.MaxBufferPoolSize = 400000000
            binding.Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport
            binding.ReaderQuotas.MaxDepth = 400000000
            binding.ReaderQuotas.MaxArrayLength = 400000000
            binding.ReaderQuotas.MaxStringContentLength = 400000000

            Dim endpoint As ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(vTGPurl, binding)
            client = New UpdateServiceClient(binding, endpoint)
            SQLLogin = CStr(LookupHandlers.GetEntryFromAnyTable("DBNAME", "", ""))
            If client Is Nothing Then
                Dim bShown As Boolean = DictionaryAddIn.ShowMessage("Client is Nothing", "TGP Update", 0, 0, "", Nothing, "OK")
            End If

            If client.GetClientVersion(SQLLogin) Is Nothing Then
                Dim bShown As Boolean = DictionaryAddIn.ShowMessage("Client.RequestFileDatda(SQLLogin) is nothing: " & SQLLogin, "TGP Web Service", 0, 0, "", Nothing, "OK")
            End If

            strVersion_AtTitaniumGP = client.GetClientVersion(SQLLogin)
            If strVersion_AtTitaniumGP.Trim = "" Then
                strVersion_AtTitaniumGP = "1.0.0.0"
            End If

            FileVersion_TitaniumGP = New Version(strVersion_AtTitaniumGP.Replace("Number: ", ""))
            lNumber = 6
            FileVersion_Running = [Assembly].GetExecutingAssembly().GetName().Version
            If File.Exists(txtNewDLLLocation.Text & "\VelveTia.TitaniumGP.dll") Then
                FileVersion_Shared = New Version(FileVersionInfo.GetVersionInfo(txtNewDLLLocation.Text & "\VelveTia.TitaniumGP.dll").FileVersion.ToString)
            Else
                FileVersion_Shared = New Version("1.0.0.0")
            End If

            lbl_Upd_AtTitaniumGP.Text = FileVersion_TitaniumGP.ToString
            lbl_Upd_Running.Text = FileVersion_Running.ToString
            lbl_Upd_SharedLocation.Text = FileVersion_Shared.ToString

            FileVersion_TitaniumGP = New Version("1.0.0.0")
            If strVersion_AtTitaniumGP.Trim <> "" Then
                FileVersion_TitaniumGP = New Version(strVersion_AtTitaniumGP.Replace("Number: ", ""))
            End If
            FileVersion_Running = [Assembly].GetExecutingAssembly().GetName().Version
            If bForce = True Then
                blnUpdated = True
                GoTo runDLLUpdate
            End If
            If FileVersion_TitaniumGP.CompareTo(FileVersion_Running) = 1 Then
                blnUpdated = True
            Else
                DictionaryAddIn.ShowMessage("Our records show that this DLL is up-to-date.", "TGP Up-to-date", 0, 0, "", Nothing, "OK")
                Exit Sub
            End If
runDLLUpdate:
            If blnUpdated Then
                client.Endpoint.Binding.Name = "BasicHttpBinding_IService1"
                client.Endpoint.Binding = binding
                client.Endpoint.Contract.ConfigurationName = "IService1"

                lNumber = 10
                FileContent = client.RequestFileData(SQLLogin)

                If FileContent Is Nothing Then
                    Dim dlgResult As DialogResult
                    dlgResult = MessageBox.Show("Cannot Access Shared Location.  Please try again later.", "The web service is down")
                    Exit Sub
                Else
                    lNumber = 11
                    Dim fs As New FileStream(strTempFile, FileMode.Create)
                    fs.Write(FileContent, 0, FileContent.Length)
                    fs.Close()
                End If
                lNumber = 12
                Const strNewFname As String = "\VelveTia.TitaniumGP.dll"

                RenamedTempFile = strNewFname
                lNumber = 13
                Dim fAttr As FileAttributes
                fAttr = File.GetAttributes(strTempFile)
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_1") Then
                    File.Delete(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_1")
                End If
                lNumber = 14
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_2") Then
                    My.Computer.FileSystem.RenameFile(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_2", "VelveTia.TitaniumGP.dll_UPD_1")
                End If
                lNumber = 15
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_3") Then
                    My.Computer.FileSystem.RenameFile(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_3", "VelveTia.TitaniumGP.dll_UPD_2")
                End If
                lNumber = 16
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_4") Then
                    My.Computer.FileSystem.RenameFile(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_4", "VelveTia.TitaniumGP.dll_UPD_3")
                End If
                lNumber = 17
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_5") Then
                    My.Computer.FileSystem.RenameFile(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_5", "VelveTia.TitaniumGP.dll_UPD_4")
                End If
                lNumber = 18
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_6") Then
                    My.Computer.FileSystem.RenameFile(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_6", "VelveTia.TitaniumGP.dll_UPD_5")
                End If
                lNumber = 19
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_7") Then
                    My.Computer.FileSystem.RenameFile(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_7", "VelveTia.TitaniumGP.dll_UPD_6")
                End If
                lNumber = 20
                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll") Then
                    My.Computer.FileSystem.RenameFile(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll", "VelveTia.TitaniumGP.dll_UPD_7")
                End If
                lNumber = 22
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_1") Then
                    RenamedTempFile = "\VelveTia.TitaniumGP.dll_UPD_1"
                End If
                lNumber = 23
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_2") Then
                    RenamedTempFile = "\VelveTia.TitaniumGP.dll_UPD_2"
                End If
                lNumber = 24
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_3") Then
                    RenamedTempFile = "\VelveTia.TitaniumGP.dll_UPD_3"
                End If
                lNumber = 25
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_4") Then
                    RenamedTempFile = "\VelveTia.TitaniumGP.dll_UPD_4"
                End If
                lNumber = 26
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_5") Then
                    RenamedTempFile = "\VelveTia.TitaniumGP.dll_UPD_5"
                End If
                lNumber = 27
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_6") Then
                    RenamedTempFile = "\VelveTia.TitaniumGP.dll_UPD_6"
                End If
                lNumber = 28
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll_UPD_6") Then
                    RenamedTempFile = "\VelveTia.TitaniumGP.dll_UPD_7"
                End If
                lNumber = 29
                If Not File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll") Then
                    RenamedTempFile = strNewFname
                End If
                lNumber = 30

                If File.Exists(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll") Then
                    File.Move(TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll", TitaniumGPEndLocation & RenamedTempFile)
                End If
                lNumber = 31
                File.Copy(strTempFile, TitaniumGPEndLocation & "\VelveTia.TitaniumGP.dll")
                lNumber = 32
                File.Delete(strTempFile)
                lNumber = 33

                Label1.Text = "New VelveTia TitaniumGP Utility is being downloaded. "
                lNumber = 34
                NewFolderMessageLabel.Text = "The system will automatically close and you can re-log in just like you did before. "
                DictionaryAddIn.ShowMessage("New VelveTia TitaniumGP Utility is being downloaded. The system will automatically close and you can re-log in just like you did before. ", "TGP Downloading", 0, 0, "", System.Drawing.Color.LimeGreen, "OK")
                client.Close()
                Dim bChecked As Boolean = CheckNewTgpVersion(False)
                lNumber = 35
            End If

        Catch ex As System.NullReferenceException
            Dim bShown As Boolean = DictionaryAddIn.ShowMessage("NullReference Error: " + ex.Message, "TGP Update Error", 0, 0, "", System.Drawing.Color.Red, "OK")
        Catch ex As UnauthorizedAccessException
            Dim bShown As Boolean = DictionaryAddIn.ShowMessage("Location: " & TitaniumGPEndLocation & vbCrLf & "Message: " + ex.Message + vbCrLf + lNumber.ToString + vbCrLf, "TGP Update Error", 0, 0, "", System.Drawing.Color.Red, "OK")
        Catch ex As System.Net.WebException
            Dim bShown As Boolean = DictionaryAddIn.ShowMessage("Web Exception Error Message: " + ex.Message + vbCrLf + lNumber.ToString + vbCrLf, "TGP Update Error", 0, 0, "", System.Drawing.Color.Red, "OK")
        Catch ex As Exception
            Dim bShown As Boolean = DictionaryAddIn.ShowMessage("Generic Exception Error: " + ex.Message + vbCrLf + lNumber.ToString + vbCrLf, "TGP Update Error", 0, 0, "", System.Drawing.Color.Red, "OK")
        Finally
            If client IsNot Nothing Then
                If client.State = ServiceModel.CommunicationState.Faulted Then
                    client.Abort()
                Else
                    Try
                        client.Close()
                    Catch
                        client.Abort()
                    End Try
                End If
            End If
            If File.Exists(strTempFile) Then
                File.Delete(strTempFile)
            End If
        End Try
    End Sub
    Public Shared Sub StartUpdateThread()

        Try

            Dim invokeThread As New System.Threading.Thread(AddressOf RunMainWindow)
            invokeThread.Start()

        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
