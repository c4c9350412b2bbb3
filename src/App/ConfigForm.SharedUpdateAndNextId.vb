' Handles several button clicks on the settings form. One downloads a DLL from a SOAP update
' service into a shared folder, then fills labels and icons that compare the server version with
' the copied file's version. Another group loads and saves next-ID format rows held in a
' per-module table. A last handler opens a service settings window. Every next-ID button funnels
' into LoadNextIdSettings, which stores the chosen table name in the save button's Tag.
' SaveNextIdSettings reads that Tag back, so a load must happen before a save can reach the right
' table.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.ServiceModel

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only in debug mode and only when a shared folder has been entered. The folder text is
    ''' joined directly to the DLL file name, so it must end with a path separator: "C:\Shared\"
    ''' gives C:\Shared\ followed by the file name.
    ''' </summary>
    Private Sub DownloadAndInstallUpdate(sender As Object, e As EventArgs) Handles btn_Upd_SharedLocation.Click
        Dim url As String = "https://updates.example/wcfTitaniumGPService/SmartDotNetTools.svc"
        Dim path As String = System.IO.Path.GetTempPath()

        Dim ReportStream As New MemoryStream
        Dim dllFolder As String

        ' GetTempFileName creates an empty file at once. This means the Finally block has
        ' something to remove even when the method exits early.
        Dim tempfileName As String = System.IO.Path.GetTempFileName()
        Dim dllBytes As Byte() = Nothing
        Dim tempFolder As String = System.IO.Path.GetTempPath()
        Dim TGPServerVersion As String
        Dim SQLServerVersion As Version


        ' Records the last checkpoint reached, so the error messages can report it. The values are
        ' not ascending (10, 11, 32, 33, 34, 5, 6), so each one names a step rather than measuring
        ' progress.
        Dim step_number As Integer = 0
        Dim updateClient As UpdateServiceClient = Nothing
        Try
            If DictionaryAddIn.IsDebugMode = False Then
                DictionaryAddIn.ShowMessage("Shared location update is only available in debug mode ", "QA ", 0, 0, "", Color.Red, True)
                Exit Sub
            End If

            Dim binding As New BasicHttpBinding



            binding.Name = "SmartDotNetTools"
            binding.AllowCookies = True
            ' The large size and quota limits let the service return the whole DLL as a single
            ' byte array in one message. Transport mode requires HTTPS.
            binding.MaxReceivedMessageSize = 400000000
            binding.MaxBufferSize = 400000000
            binding.MaxBufferPoolSize = 400000000
            binding.Security.Mode = BasicHttpSecurityMode.Transport
            binding.ReaderQuotas.MaxDepth = 400000000
            binding.ReaderQuotas.MaxArrayLength = 400000000
            binding.ReaderQuotas.MaxStringContentLength = 400000000

            Dim endp As EndpointAddress = daltaDex.VendorServiceAddress.For(url, binding)
            updateClient = New UpdateServiceClient(binding, endp)

            ' The global setting, defaulting to empty, is sent as the argument to both service
            ' calls below.
            dllFolder = LookupHandlers.GetSettingValueGlobal("TGP_DLL_FOLDER", "", "")
            If updateClient Is Nothing Then
                DictionaryAddIn.ShowMessage("tk_settings not set ", "Settings", 0, 0, "", Nothing, True)
            End If


            ' An exit here leaves the client open; the Finally block aborts it.
            If txtNewDLLLocation.Text.Trim = "" Then
                DictionaryAddIn.ShowMessage("Please update the folder in OPTIONS( MICRO SERVICES >> AT SHARED LOCATION) for TiTanium_GP  ", "Shared Location", 0, 0, "", Nothing, True)
                Exit Sub
            End If
            updateClient.Endpoint.Binding.Name = "SmartDotNetTools"
            updateClient.Endpoint.Binding = binding

            updateClient.Endpoint.Contract.ConfigurationName = "SmartDotNetToolsClient"
            step_number = 10

            ' This call returns the DLL's bytes. Nothing means the service had no file, and the
            ' method stops before touching the shared folder.
            dllBytes = updateClient.GetTiTaniumGPVersion(dllFolder)

            If dllBytes Is Nothing Then
                MessageBox.Show("ERP VERSION NOT FOUND  ", "TiTaniumGP   FILE")
                Exit Sub
            End If
            step_number = 11

            ' The bytes go to the temp file first. The existing DLL is then deleted, because
            ' File.Copy without an overwrite flag throws if the target exists. If the DLL is
            ' locked, the delete or copy raises UnauthorizedAccessException, which is reported
            ' below with the step number.
            Dim newFile As New FileStream(tempfileName, FileMode.Create)
            newFile.Write(dllBytes, 0, dllBytes.Length)
            newFile.Close()
            If IO.File.Exists(txtNewDLLLocation.Text & "TiTaniumGP.dll") Then
                IO.File.Delete(txtNewDLLLocation.Text & "TiTaniumGP.dll")
            End If

            IO.File.Copy(tempfileName, txtNewDLLLocation.Text & "TiTaniumGP.dll")
            step_number = 32
            ' The temp file is removed here on success. The Finally block removes it if an
            ' exception came first.
            IO.File.Delete(tempfileName)
            step_number = 33
            Label1.Text = "Last Successfull Download:"
            step_number = 34
            NewFolderMessageLabel.Text = "Completed"
            TGPServerVersion = updateClient.GetTiTaniumGPVersionNumber(dllFolder)
            step_number = 5

            If TGPServerVersion.Trim = "" Then
                TGPServerVersion = "1.0.0.0"
            End If
            Dim ServerVersion As New Version(TGPServerVersion.Replace("""", ""))
            step_number = 6
            Dim localVersion As System.Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version


            ' This version is the file version of the DLL just copied. If the file carries no
            ' FileVersion, calling ToString on Nothing raises a NullReferenceException, which is
            ' caught at the first handler.
            If IO.File.Exists(txtNewDLLLocation.Text & "TiTaniumGP.dll") Then
                SQLServerVersion = New Version(FileVersionInfo.GetVersionInfo(txtNewDLLLocation.Text & "TiTaniumGP.dll").FileVersion.ToString)
            Else
                SQLServerVersion = New Version("1.0.0.0")
            End If

            ' Both images are cleared first, so the equal and lower cases leave the download arrow
            ' empty.
            btn_Upd_SharedLocation.Image = Nothing
            pic_Upd_SharedLocation.Image = Nothing


            ' Closes gracefully on success. The Finally block aborts only a client that is not
            ' already Closed.
            updateClient.Close()


            lbl_Upd_AtTitaniumGP.Text = (New Version(TGPServerVersion.Replace("""", ""))).ToString()
            lbl_Upd_Running.Text = Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString
            lbl_Upd_SharedLocation.Text = SQLServerVersion.ToString


            Select Case ServerVersion.CompareTo(SQLServerVersion)
                Case 0  'When a and b are equal.
                    pic_Upd_SharedLocation.Image = ImageResources.tab_icon_accept

                Case 1  ' When a is greater than b.

                    pic_Upd_SharedLocation.Image = ImageResources.tab_icon_alert
                    btn_Upd_SharedLocation.Image = ImageResources.tab_arrow_down


                Case -1  'When a is less than b.


                    pic_Upd_SharedLocation.Image = ImageResources.tab_action_stop

            End Select
            DictionaryAddIn.ShowMessage("New TiTaniumGP Version Downloaded packages &  files from Shared Location", "Download", 0, 0, "", Color.LimeGreen, True)
        Catch ex As NullReferenceException
            DictionaryAddIn.ShowMessage("Common Null Reference Exceptions -  " & ex.Message, "Error", 0, 0, "", Color.Red, True)

        Catch ex As UnauthorizedAccessException
            DictionaryAddIn.ShowMessage("UnauthorizedAccessException ex" & ex.Message & "last step executed  " & step_number.ToString & " File is currently open in TitaniumGP Please close the File and Click the Arrow Down Update again   ", "Update", 0, 0, "", Color.Red, True)
        Catch ex As System.Net.WebException
            DictionaryAddIn.ShowMessage("WebException ex" & ex.Message & "last step executed  " & step_number.ToString & " ", "Update", 0, 0, "", Color.Red, True)

        Catch ex As Exception

            DictionaryAddIn.ShowMessage("General Exceptions ex" & ex.Message & "last step executed  " & step_number.ToString & " ", "Update", 0, 0, "", Color.Red, True)
        Finally
            ' Covers early exits and every caught exception, so no channel is left open and no
            ' temp file is left behind.
            If updateClient IsNot Nothing AndAlso updateClient.State <> CommunicationState.Closed Then
                updateClient.Abort()
            End If
            If IO.File.Exists(tempfileName) Then
                IO.File.Delete(tempfileName)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Each next-ID button only passes a table name; the customer and prospect buttons both pass
    ''' the same RM table.
    ''' </summary>
    Private Sub SelectNamePreset(sender As Object, e As EventArgs) Handles btnNextIDCustomer.Click
        Call LoadNextIdSettings("RM_NEXT_IDFORMATS")

    End Sub

    Private Sub SelectDigitPreset(sender As Object, e As EventArgs) Handles btnNextIDEmployee.Click
        Call LoadNextIdSettings("UM_NEXT_IDFORMATS")

    End Sub

    Private Sub SelectExcludeBeforePreset(sender As Object, e As EventArgs) Handles btnNextIDVendor.Click
        Call LoadNextIdSettings("PM_NEXT_IDFORMATS")

    End Sub

    Private Sub SelectExcludeAfterPreset(sender As Object, e As EventArgs) Handles btnNextIDProspect.Click
        Call LoadNextIdSettings("RM_NEXT_IDFORMATS")

    End Sub

    Private Sub SelectClassPreset(sender As Object, e As EventArgs) Handles btnNextIDItem.Click
        Call LoadNextIdSettings("IV_NEXT_IDFORMATS")
    End Sub
    ''' <summary>
    ''' Resets every control before reading, so a missing row leaves its control at the blank or
    ''' zero default. Each NEXT_SEGMENT value maps to one control, and unknown values are ignored.
    ''' If a value appears twice, the later row wins. The table name is inserted into the SQL text
    ''' rather than passed as a parameter.
    ''' </summary>
    Private Sub LoadNextIdSettings(NextTableName As String)


        Dim sqlCmd As New SqlCommand
        Dim rsdata As SqlDataReader = Nothing

        Try

            DictionaryAddIn.EnsureConnected(False)

            sqlCmd.Connection = DictionaryAddIn.AuxConnection
            ' SaveNextIdSettings reads this Tag to know which table to update.
            btnNextIDSave.Tag = NextTableName
            sqlCmd.CommandText = "select NEXT_SEGMENT , INCREMENT  , numbers_=convert(varchar(max),'')  from   " & NextTableName & " where   NEXT_SEGMENT_SEQ =0"

            sqlCmd.CommandTimeout = 60
            rsdata = sqlCmd.ExecuteReader()

            chkOnName.Checked = False
            nCharCount.Value = 0
            nDigitCount.Value = 0
            tExcludeBefore.Text = ""
            tExcludeAfter.Text = ""
            chkByClass.Checked = False
            tClass.Text = ""

            While (rsdata.Read)

                Select Case rsdata.Item("NEXT_SEGMENT")
                    Case "D_DUMMY_BLANK"
                        ' Only the exact string "1" checks the box; any other value unchecks it.
                        chkOnName.Checked = If(rsdata.Item("INCREMENT") = "1", True, False)
                    Case "NEXT_SEGMENT"
                        ' Val reads leading digits, so "" gives 0 and "12ab" gives 12. A number
                        ' outside the NumericUpDown range throws and is reported by the handler
                        ' below.
                        nCharCount.Value = Val(rsdata.Item("INCREMENT").ToString)
                    Case "numbers_"
                        nDigitCount.Value = Val(rsdata.Item("INCREMENT").ToString)
                    Case "cTextField"
                        tExcludeBefore.Text = rsdata.Item("INCREMENT").ToString
                    Case "cTextField2"
                        tExcludeAfter.Text = rsdata.Item("INCREMENT").ToString
                    Case "cByClass"
                        chkByClass.Checked = If(rsdata.Item("INCREMENT") = "1", True, False)
                    Case "cClass"
                        tClass.Text = rsdata.Item("INCREMENT").ToString
                End Select

            End While


            rsdata.Close()


        Catch ex As Exception

            DictionaryAddIn.ShowMessage("" & ex.Message, "Next ID", 0, 0, "", Color.Red, True)
        Finally
            If rsdata IsNot Nothing AndAlso Not rsdata.IsClosed Then
                rsdata.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Issues one UPDATE per key for the seven keys, reusing a single command without a
    ''' transaction. A failure partway through therefore leaves the earlier rows already updated. If
    ''' no load has run, the Tag is Nothing, the table name is empty, and the SQL error is shown.
    ''' Rows that do not exist are affected zero times, and no error is raised.
    ''' </summary>
    Private Sub SaveNextIdSettings(sender As Object, e As EventArgs) Handles btnNextIDSave.Click
        Dim NextTableName As String
        Dim sqlCmd As New SqlCommand
        NextTableName = btnNextIDSave.Tag
        Dim sqlFields As String()
        ReDim sqlFields(6)
        sqlFields(0) = "D_DUMMY_BLANK"
        sqlFields(1) = "NEXT_SEGMENT"
        sqlFields(2) = "numbers_"
        sqlFields(3) = "cTextField"
        sqlFields(4) = "cTextField2"
        sqlFields(5) = "cByClass"
        sqlFields(6) = "cClass"

        Dim cmdText As String
        Dim ColName As String

        Try
            DictionaryAddIn.EnsureConnected(False)

            sqlCmd.Connection = DictionaryAddIn.AuxConnection

            sqlCmd.CommandType = Data.CommandType.Text

            For i As Integer = 0 To sqlFields.Length - 1
                cmdText = "Update  " & NextTableName & " Set "
                cmdText += "  INCREMENT = @INCREMENT , "
                cmdText += "   LAST_NUMBER = coalesce ( @numbers_  ,LAST_NUMBER) "
                cmdText += " where NEXT_SEGMENT_SEQ = 0  and NEXT_SEGMENT = @NEXT_SEGMENT"
                sqlCmd.CommandText = cmdText

                sqlCmd.Parameters.AddWithValue("@NEXT_SEGMENT", "" & sqlFields(i))
                ' @numbers_ is always DBNull, so coalesce keeps LAST_NUMBER unchanged; only
                ' INCREMENT is ever written.
                sqlCmd.Parameters.AddWithValue("@numbers_", DBNull.Value)

                ColName = sqlFields(i)

                Select Case ColName
                    Case "D_DUMMY_BLANK"
                        ' Checkboxes are stored as "1" or "0", matching the "1" test used when
                        ' loading.
                        sqlCmd.Parameters.AddWithValue("@INCREMENT", If(chkOnName.Checked = True, "1", "0"))
                    Case "NEXT_SEGMENT"
                        sqlCmd.Parameters.AddWithValue("@INCREMENT", nCharCount.Value.ToString)
                    Case "numbers_"
                        sqlCmd.Parameters.AddWithValue("@INCREMENT", nDigitCount.Value.ToString)
                    Case "cTextField"
                        Dim x As SqlClient.SqlParameter = sqlCmd.Parameters.AddWithValue("@INCREMENT", tExcludeBefore.Text.ToString)

                    Case "cTextField2"
                        Dim x As SqlClient.SqlParameter = sqlCmd.Parameters.AddWithValue("@INCREMENT", tExcludeAfter.Text.ToString)
                    Case "cByClass"
                        Dim x As SqlClient.SqlParameter = sqlCmd.Parameters.AddWithValue("@INCREMENT", If(chkByClass.Checked = True, "1", "0"))
                    Case "cClass"
                        sqlCmd.Parameters.AddWithValue("@INCREMENT", tClass.Text.ToString)

                End Select

                sqlCmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                Dim j As Integer = sqlCmd.ExecuteNonQuery()
                ' Without clearing, the next iteration's AddWithValue would add duplicate
                ' parameter names, and the command would fail.
                sqlCmd.Parameters.Clear()

            Next



        Catch ex As Exception

            DictionaryAddIn.ShowMessage("" & ex.Message, "Next ID Save", 0, 0, "", Nothing, True)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a non-modal settings window preset for the address validation service. Any exception
    ''' while creating or showing it is swallowed without a message.
    ''' </summary>
    Private Sub OpenUtilityWindow(sender As Object, e As EventArgs) Handles btnAddressValidation.Click
        Try

            Dim frmServiceSettings As New ServiceSettingsForm With {
                        .SettingsFile = "AddressValidation.config",
                        .ServiceName = "Address Validation",
                        .ServiceUrl = "https://addressvalidation.example/service.svc",
                        .ServiceId = "YOUR_SERVICE_ID"}
            frmServiceSettings.Show()
        Catch ex As Exception
        End Try

    End Sub


End Class
End Namespace
