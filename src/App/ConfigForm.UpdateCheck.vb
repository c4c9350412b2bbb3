' Fetches a version string from a remote update service over a BasicHttpBinding with transport
' security, then compares it with the running assembly's version and with the file version of a
' DLL at the path typed into the form. The results fill three labels and choose status icons and
' download-arrow images on the form's controls. A right-click on the this-client button asks for
' confirmation and then calls RunUpdate with True, while a normal click calls RunUpdate with
' False. LocationStep tracks how far the check got, so the error messages can report the stage
' that failed.
Imports System.IO
Imports System.Net
Imports System.ServiceModel

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a fresh client for each call and closes it in Finally. Failures surface as messages
    ''' rather than propagating, so a failed check leaves the labels and icons as they were before.
    ''' </summary>
    Private Sub CheckForUpdates()
        Dim updateServiceUrl As String = StringTable.ReadString(844645)
        Dim mydownloadPath = Path.GetTempPath()

        Dim requestBytes As New MemoryStream
        Dim fileToDownload As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        Dim APP_PROGRAM_DIRECTORY As String
        APP_PROGRAM_DIRECTORY = Path.GetTempPath
        Dim getDataForRequest As String
        Dim getResultForRequest As String
        Dim LocalApp_At_TitaniumGP As Version
        Dim LocalApp_At_Shared_Location As Version
        Dim LocalApp_At_Client As Version
        ' Stage marker reported by the three later error handlers. It takes the values 0, 1, 4, 5,
        ' 6 and 7 as the check moves through client setup, the service call, version parsing and
        ' icon updates.
        Dim LocationStep As Integer = 0
        Dim assemblyFolder = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.CodeBase)
        Dim LoadModulName As String = assemblyFolder.Replace(StringTable.ReadString(87939), "").Trim
        Dim updateClient As UpdateServiceClient = Nothing
        Try
            Dim basicBind As New BasicHttpBinding()
            basicBind.Name = StringTable.ReadString(844738)
            basicBind.AllowCookies = True
            ' With the default buffered transfer mode, WCF requires MaxBufferSize to equal
            ' MaxReceivedMessageSize, so the two values are kept the same.
            basicBind.MaxReceivedMessageSize = 400000000
            basicBind.MaxBufferSize = 400000000
            basicBind.MaxBufferPoolSize = 400000000
            ' Transport security means the endpoint address must use the https scheme.
            basicBind.Security.Mode = BasicHttpSecurityMode.Transport
            basicBind.ReaderQuotas.MaxDepth = 400000000
            basicBind.ReaderQuotas.MaxArrayLength = 400000000
            basicBind.ReaderQuotas.MaxStringContentLength = 400000000

            Dim functionAddress As EndpointAddress = daltaDex.VendorServiceAddress.For(updateServiceUrl, basicBind)
            updateClient = New UpdateServiceClient(basicBind, functionAddress)
            LocationStep = 0
            LocationStep = 1
            getDataForRequest = CStr(LookupHandlers.GetVersion(StringTable.ReadString(3891473), "", ""))
            LocationStep = 4
            If updateClient Is Nothing Then
                DictionaryAddIn.ShowMessage(
                                      StringTable.ReadString(844889),
                                      StringTable.ReadString(844936),
                                      0, 0, "", Nothing,
                                      StringTable.ReadString(12546)
                                      )
            End If
            ' This call only tests for a Nothing reply and shows a message, after which execution
            ' continues. The value actually used comes from the second call below.
            If updateClient.Functions_HelloWorldOperator(getDataForRequest) Is Nothing Then
                DictionaryAddIn.ShowMessage(
                                       StringTable.ReadString(3891504) + getDataForRequest,
                                       StringTable.ReadString(845012),
                                       0, 0, "", Nothing,
                                       StringTable.ReadString(12546)
                                       )

            End If
            getResultForRequest = updateClient.Functions_HelloWorldOperator(getDataForRequest)
            LocationStep = 5
            ' A blank reply is replaced by a fallback version string from the string table,
            ' because New Version throws on an empty string.
            If getResultForRequest.Trim = "" Then
                getResultForRequest = StringTable.ReadString(845067)
            End If

            ' A string-table substring is stripped first, and the rest must parse as 2 to 4
            ' numeric parts. Otherwise New Version throws, and the general handler reports stage
            ' 5.
            LocalApp_At_TitaniumGP = New Version(getResultForRequest.Replace(StringTable.ReadString(845082), ""))
            LocationStep = 6
            LocalApp_At_Client = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
            ' The textbox text and the suffix are joined with no separator added. When no file is
            ' found, the same fallback version is used so that both comparisons below can still
            ' run.
            If System.IO.File.Exists(txtNewDLLLocation.Text & StringTable.ReadString(3891559)) = True Then
                LocalApp_At_Shared_Location = New Version(FileVersionInfo.GetVersionInfo(txtNewDLLLocation.Text & StringTable.ReadString(3891559)).FileVersion.ToString)
            Else
                LocalApp_At_Shared_Location = New Version(StringTable.ReadString(845067))
            End If
            lbl_Upd_AtTitaniumGP.Text = LocalApp_At_TitaniumGP.ToString
            lbl_Upd_Running.Text = LocalApp_At_Client.ToString
            lbl_Upd_SharedLocation.Text = LocalApp_At_Shared_Location.ToString

            LocationStep = 7
            ' Clearing every image first keeps icons from an earlier check from lingering, since
            ' the download arrows are set only in the Case 1 branches.
            btn_Upd_ThisClient.Image = Nothing
            btn_Upd_SharedLocation.Image = Nothing
            pic_Upd_Running.Image = Nothing
            pic_Upd_SharedLocation.Image = Nothing

            Select Case LocalApp_At_TitaniumGP.CompareTo(LocalApp_At_Client)
                Case 0
                    pic_Upd_Running.Image = ImageResources.tab_icon_accept
                Case 1
                    pic_Upd_Running.Image = ImageResources.tab_icon_alert
                    btn_Upd_ThisClient.Image = ImageResources.tab_arrow_down
                Case -1
                    pic_Upd_Running.Image = ImageResources.tab_action_stop
            End Select

            Select Case LocalApp_At_TitaniumGP.CompareTo(LocalApp_At_Shared_Location)
                Case 0
                    pic_Upd_SharedLocation.Image = ImageResources.tab_icon_accept
                Case 1
                    pic_Upd_SharedLocation.Image = ImageResources.tab_icon_alert
                    btn_Upd_SharedLocation.Image = ImageResources.tab_arrow_down
                Case -1
                    pic_Upd_SharedLocation.Image = ImageResources.tab_action_stop
            End Select
            ' Reached only when the whole check finishes without an exception.
            _isLoading = True
        Catch ex As NullReferenceException
            ' Unlike the handlers below, this message omits LocationStep and passes Nothing
            ' instead of a color.
            DictionaryAddIn.ShowMessage(
                                    StringTable.ReadString(3891606) + ex.Message,
                                    StringTable.ReadString(3891665),
                                    0, 0, "", Nothing,
                                    StringTable.ReadString(12546)
                                  )
        Catch ex As UnauthorizedAccessException
            ' Each handler appends LocationStep between two string-table fragments so the failing
            ' stage is visible. The general Exception handler comes last so these more specific
            ' types are matched first.
            DictionaryAddIn.ShowMessage(
                                    StringTable.ReadString(3891738) + ex.Message + StringTable.ReadString(113198) + LocationStep.ToString + StringTable.ReadString(111929),
                                    StringTable.ReadString(3891665),
                                    0, 0, "", Color.Red,
                                    StringTable.ReadString(12546)
                                  )
        Catch ex As WebException
            DictionaryAddIn.ShowMessage(
                                    StringTable.ReadString(3891968) + ex.Message + StringTable.ReadString(113198) + LocationStep.ToString + StringTable.ReadString(111929),
                                    StringTable.ReadString(3891665),
                                    0, 0, "", Color.Red,
                                    StringTable.ReadString(12546)
                                 )
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(
                                    StringTable.ReadString(3892085) + ex.Message + StringTable.ReadString(113198) + LocationStep.ToString + StringTable.ReadString(111929),
                                    StringTable.ReadString(3891665),
                                    0, 0, "", Color.Red,
                                    StringTable.ReadString(12546)
                                  )
        Finally
            ' Close can throw when the channel is faulted, and Abort then tears it down without a
            ' graceful shutdown.
            If updateClient IsNot Nothing Then
                Try
                    updateClient.Close()
                Catch
                    updateClient.Abort()
                End Try
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs on MouseDown and reacts only to the right button. RunUpdate(True) is called only when
    ''' the prompt returns 6.
    ''' </summary>
    Private Sub HandleRightClick(sender As Object, e As MouseEventArgs) Handles btn_Upd_ThisClient.MouseDown
        If e.Button = MouseButtons.Right Then
            If DictionaryAddIn.PromptLogin(StringTable.ReadString(3892212), StringTable.ReadString(3892305), "", 4, 16, "", Color.Blue, StringTable.ReadString(12546), "", "", "") = 6 Then
                RunUpdate(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles the button's Click event, which a left click raises. Right
    ''' clicks go through the MouseDown handler above instead.
    ''' </summary>
    Private Sub HandleMouseLeave(sender As Object, e As EventArgs) Handles btn_Upd_ThisClient.Click
        RunUpdate(False)
    End Sub
End Class
End Namespace
