#Region "Imports"
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.IO
#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Private Sub CO_procUpdateThisClient(ByVal bForceUpdate As Boolean)
        Dim ws_Url As String = CO_advEmbeddedResources.EmbeddedResources(123587)
        Dim TmpDir As String = System.IO.Path.GetTempPath()

        Dim memstream As New MemoryStream()
        Dim zipfilebytes() As Byte
        Dim zipLocation As String = System.IO.Path.GetTempFileName
        Dim outFile As System.IO.FileStream = Nothing
        Dim rVerData As Byte() = Nothing
        Dim wLocation As System.IO.FileStream = Nothing
        Dim wLoc As String
        Dim messageLoc As String
        Dim applicationDll As String = CO_advEmbeddedResources.EmbeddedResources(3417617)
        wLoc = System.IO.Path.GetTempPath()

        Dim rStep As Integer = 1
        Dim changeZip As Boolean = False
        Dim TitaniumRunningthisDirectory As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Replace(CO_advEmbeddedResources.EmbeddedResources(74224), "").Trim()

        Dim UpDialog As New CO_advTitaniumGP_frmProgressBar
        Dim client As CO_advTitaniumGP_CheckUpdatesSoapClient = Nothing

        Try

            If Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(3418468), CO_advEmbeddedResources.EmbeddedResources(3418598), 0, 0, "", System.Drawing.Color.Red, CO_advEmbeddedResources.EmbeddedResources(16354))
            Else

                Dim binding As New ServiceModel.BasicHttpBinding()
                Dim endPoint As EndpointAddress = daltaDex.VendorServiceAddress.For(ws_Url, binding)
                binding.Name = CO_advEmbeddedResources.EmbeddedResources(123680)

                binding.AllowCookies = True
                binding.MaxReceivedMessageSize = 100000000
                binding.MaxBufferSize = 100000000
                binding.MaxBufferPoolSize = 1000000000
                binding.Security.Mode = BasicHttpSecurityMode.None
                binding.ReaderQuotas.MaxDepth = 1000000000
                binding.ReaderQuotas.MaxArrayLength = 1000000000
                binding.ReaderQuotas.MaxStringContentLength = 1000000000


                client = New CO_advTitaniumGP_CheckUpdatesSoapClient(binding, endPoint)

                messageLoc = CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(CO_advEmbeddedResources.EmbeddedResources(3417664), "", "")

                If client Is Nothing Then CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(123831), CO_advEmbeddedResources.EmbeddedResources(123878), 0, 0, "", Nothing, CO_advEmbeddedResources.EmbeddedResources(16354))
                If client.CO_CurrentVersion(messageLoc) Is Nothing Then CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(123903) & messageLoc, CO_advEmbeddedResources.EmbeddedResources(123958), 0, 0, "", Nothing, CO_advEmbeddedResources.EmbeddedResources(16354)) : Exit Try
                Dim currentVersion As String = client.CO_CurrentVersion(messageLoc)

                CO_Label5.Text = currentVersion
                If currentVersion.Trim = "" Then currentVersion = CO_advEmbeddedResources.EmbeddedResources(124013)

                Dim currentVersionSTR As New Version(currentVersion.Replace(CO_advEmbeddedResources.EmbeddedResources(124028), ""))
                rStep = 2

                Dim currentAsmblyVersion As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
                Dim currentsharedVersion As Version

                If System.IO.File.Exists(CO_txtNewDLLLocation.Text & CO_advEmbeddedResources.EmbeddedResources(3417695)) = True Then
                    currentsharedVersion = New Version(System.Diagnostics.FileVersionInfo.GetVersionInfo(CO_txtNewDLLLocation.Text & CO_advEmbeddedResources.EmbeddedResources(3417695)).FileVersion.ToString())
                Else
                    currentsharedVersion = New Version(CO_advEmbeddedResources.EmbeddedResources(124013))
                End If

                CO_lbl_Upd_AtTitaniumGP.Text = currentVersionSTR.ToString
                CO_lbl_Upd_Running.Text = currentAsmblyVersion.ToString
                CO_lbl_Upd_SharedLocation.Text = currentsharedVersion.ToString
                currentVersionSTR = New System.Version(CO_advEmbeddedResources.EmbeddedResources(124013))

                If currentVersion.Trim <> "" Then
                    currentVersionSTR = New System.Version(currentVersion.Replace(CO_advEmbeddedResources.EmbeddedResources(124028), ""))
                Else
                End If

                currentAsmblyVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
                'if bForceUpdate then we want to ignore versions and require an update
                If bForceUpdate = True Then
                    changeZip = 1
                    GoTo upDate
                ElseIf currentVersionSTR.CompareTo(currentAsmblyVersion) = 1 Then
                    changeZip = 1
                    GoTo upDate
                End If

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(3418633), CO_advEmbeddedResources.EmbeddedResources(3418690), 0, 0, "", Nothing, CO_advEmbeddedResources.EmbeddedResources(16354))
                Exit Try



upDate:
                If changeZip = True Then

                    client.Endpoint.Binding.Name = CO_advEmbeddedResources.EmbeddedResources(123680)
                    client.Endpoint.Binding = binding
                    client.Endpoint.Contract.ConfigurationName = CO_advEmbeddedResources.EmbeddedResources(3418751)
                    rStep = 3

                    'Get the file to update and download to temp directory.
                    zipfilebytes = client.CO_DownloadFile(messageLoc)

                    If zipfilebytes Is Nothing Then
                        Dim XDDialogResult = MessageBox.Show(CO_advEmbeddedResources.EmbeddedResources(3418816), CO_advEmbeddedResources.EmbeddedResources(3418877))
                        Exit Try
                    End If


                    ' """ open file to write
                    rStep = 4
                    outFile = New System.IO.FileStream(zipLocation, System.IO.FileMode.Create)

                    ' """ write bytes to file
                    outFile.Write(zipfilebytes, 0, zipfilebytes.Length)

                    outFile.Close()
                    outFile = Nothing


                    rStep = 6
                    applicationDll = CO_advEmbeddedResources.EmbeddedResources(3417617)

                    Dim appDllA As System.IO.FileAttributes

                    rStep = 7

                    appDllA = IO.File.GetAttributes(zipLocation)
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3418926)) Then
                        System.IO.File.Delete(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3418926))
                    End If
                    rStep = 8
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3418973)) Then
                        My.Computer.FileSystem.RenameFile(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3418973), CO_advEmbeddedResources.EmbeddedResources(3419020))
                    End If
                    rStep = 9
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419065)) Then
                        My.Computer.FileSystem.RenameFile(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419065), CO_advEmbeddedResources.EmbeddedResources(3419112))
                    End If
                    rStep = 10
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419157)) Then
                        My.Computer.FileSystem.RenameFile(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419157), CO_advEmbeddedResources.EmbeddedResources(3419204))
                    End If
                    rStep = 11
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419249)) Then
                        My.Computer.FileSystem.RenameFile(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419249), CO_advEmbeddedResources.EmbeddedResources(3419296))
                    End If
                    rStep = 12
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419341)) Then
                        My.Computer.FileSystem.RenameFile(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419341), CO_advEmbeddedResources.EmbeddedResources(3419388))
                    End If
                    rStep = 13
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419433)) Then
                        My.Computer.FileSystem.RenameFile(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419433), CO_advEmbeddedResources.EmbeddedResources(3419480))
                    End If
                    rStep = 14
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3417617)) Then
                        My.Computer.FileSystem.RenameFile(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3417617), CO_advEmbeddedResources.EmbeddedResources(3419525))
                    End If

                    rStep = 15

                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3418926)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3418926)
                    End If
                    rStep = 16
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3418973)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3418973)
                    End If
                    rStep = 17
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419065)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3419065)
                    End If
                    rStep = 18
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419157)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3419157)
                    End If

                    rStep = 19
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419249)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3419249)
                    End If

                    rStep = 20
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419341)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3419341)
                    End If

                    rStep = 21
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3419341)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3419433)
                    End If

                    rStep = 22
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3417617)) = False Then
                        applicationDll = CO_advEmbeddedResources.EmbeddedResources(3417617)
                    End If

                    rStep = 23
                    If System.IO.File.Exists(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3417695)) Then
                        System.IO.File.Move(TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3417695), TitaniumRunningthisDirectory & applicationDll)
                    End If

                    rStep = 24

                    System.IO.File.Copy(zipLocation, TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3417695))

                    rStep = 25

                    System.IO.File.Delete(zipLocation)

                    rStep = 26
                    CO_Label1.Text = CO_advEmbeddedResources.EmbeddedResources(3419570)
                    rStep = 27
                    CO_lblNewTGPMsg.Text = CO_advEmbeddedResources.EmbeddedResources(3419613)

                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(3419690), CO_advEmbeddedResources.EmbeddedResources(3418598), 0, 0, "", System.Drawing.Color.LimeGreen, CO_advEmbeddedResources.EmbeddedResources(16354))
                    client.Close()
                    CO_TGPUpdate_Verify(True)
                    rStep = 28
                End If
            End If

        Catch ex As System.NullReferenceException
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(3417742) & ex.Message, CO_advEmbeddedResources.EmbeddedResources(3419908), 0, 0, "", System.Drawing.Color.Red, CO_advEmbeddedResources.EmbeddedResources(16354))
        Catch ex As System.UnauthorizedAccessException
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(3419985) & TitaniumRunningthisDirectory & CO_advEmbeddedResources.EmbeddedResources(3420129) & ex.Message & CO_advEmbeddedResources.EmbeddedResources(102213) & rStep.ToString & CO_advEmbeddedResources.EmbeddedResources(107312), CO_advEmbeddedResources.EmbeddedResources(3419908), 0, 0, "", System.Drawing.Color.Red, CO_advEmbeddedResources.EmbeddedResources(16354))
        Catch ex As System.Net.WebException
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(3418104) & ex.Message & CO_advEmbeddedResources.EmbeddedResources(102213) & rStep.ToString & CO_advEmbeddedResources.EmbeddedResources(107312), CO_advEmbeddedResources.EmbeddedResources(3419908), 0, 0, "", System.Drawing.Color.Red, CO_advEmbeddedResources.EmbeddedResources(16354))
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advEmbeddedResources.EmbeddedResources(3418221) & ex.Message & CO_advEmbeddedResources.EmbeddedResources(102213) & rStep.ToString & CO_advEmbeddedResources.EmbeddedResources(107312), CO_advEmbeddedResources.EmbeddedResources(3419908), 0, 0, "", System.Drawing.Color.Red, CO_advEmbeddedResources.EmbeddedResources(16354))
        Finally
            If outFile IsNot Nothing Then outFile.Close()
            If System.IO.File.Exists(zipLocation) Then System.IO.File.Delete(zipLocation)
            If client IsNot Nothing AndAlso client.State <> CommunicationState.Closed Then client.Abort()
        End Try

    End Sub


End Class
End Namespace
