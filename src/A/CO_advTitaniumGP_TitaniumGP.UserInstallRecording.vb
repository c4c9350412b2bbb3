' Records facts about the current machine and its install into the configuration store, one entry
' at a time. The single shared method works in two phases. First it gathers the install path,
' computer name, assembly version and full name, the Dynamics user id and the terminal-session
' flag, ignoring any failure. Then it opens the shared connection CO_sConn and writes a series of
' "Computers" entries through CO_tgpSaveConfig, mostly keyed by computer name. Any exception in
' this second phase is logged through CO_advLogging and then swallowed, so callers never see an
' error.
Imports System.Data.SqlClient
Imports A.CO_advTitaniumGP_tgpFunctions
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Globalization
Imports System.Globalization.CultureInfo
Imports System.Xml.XPath
Imports Microsoft.Dexterity.Applications

Namespace A
    Partial Public Class CO_advTitaniumGP_TitaniumGP
        Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

        ''' <summary>
        ''' If a step in the first Try throws, values gathered before it are kept, and the ones
        ''' after it stay String.Empty rather than taking their "No ..." fallback text.
        ''' </summary>
        Public Shared Sub CO_UserInstallRecording()
            Dim cmd As SqlCommand
            cmd = New SqlCommand
            Dim strAppPath As String = String.Empty
            Dim strComputerName As String = String.Empty
            Dim strRDPSession As String = String.Empty
            Dim strWindowsIdentity As String = String.Empty
            Dim strAssemblyFullName As String = String.Empty
            Dim strAssemblyVersion As String = String.Empty
            Dim sProjectID As String = "TitaniumGP"
            Dim strDynamicsId As String = String.Empty
            Dim sErrorSource_s As String = ""
            Try
                ' CodeBase is a URI, so the folder name can still begin with a "file:" prefix that
                ' has to be stripped before it is used as a disk path.
                strAppPath = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Trim
                If String.IsNullOrEmpty(strAppPath) Then
                    strAppPath = "No AppPath"
                End If
                ' Left and Mid are 1-based, so Mid(…, 9) drops exactly the 8-character prefix:
                ' "file:\\\C:\GP" becomes "C:\GP".
                If Left(strAppPath, 8) = "file:\\\" Then
                    strAppPath = Mid(strAppPath, 9)
                End If
                strComputerName = My.Computer.Name.Trim
                If String.IsNullOrEmpty(strComputerName) Then
                    strComputerName = "No ComputerName"
                End If
                strAssemblyVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString.Trim
                If String.IsNullOrEmpty(strAssemblyVersion) Then
                    strAssemblyVersion = "No AssemblyVersion"
                End If
                strAssemblyFullName = System.Reflection.Assembly.GetExecutingAssembly().GetName().FullName.ToString.Trim
                If String.IsNullOrEmpty(strAssemblyFullName) Then
                    strAssemblyFullName = "No AssemblyFullName"
                End If
                ' Reading Dynamics globals can throw outside a Dynamics session; the Catch below
                ' then leaves this and the session flag empty.
                strDynamicsId = Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim
                If String.IsNullOrEmpty(strDynamicsId) Then
                    strDynamicsId = "No DynamicsId"
                End If
                strRDPSession = Windows.Forms.SystemInformation.TerminalServerSession.ToString
            Catch exTester As Exception
                ' Failures here are deliberately discarded so that recording still goes on with
                ' whatever values were collected.
                Err.Clear()
            End Try

            Try 'just to save recording tgpFunctions
                ' CO_sConnOpen must run before CO_sConn is read here and again for the "SQL Data
                ' Server" entry.
                CO_sConnOpen()
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Connection = CO_sConn
                sErrorSource_s = ""

                Dim strSection As String
                Dim strKey As String

                ' The folder is derived again here, independently of strAppPath, and the DLL
                ' checks and "Path" entry all build on this copy.
                Dim strAppEXEPath As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Trim
                If String.IsNullOrEmpty(strAppEXEPath) Then
                    strAppEXEPath = "No AppPath"
                End If
                ' First every "file:\\\" is removed, then a leftover single-slash prefix is cut:
                ' "file:\C:\GP\AddIns" loses 6 characters and becomes "C:\GP\AddIns".
                strAppEXEPath = strAppEXEPath.Replace("file:\\\", "")
                If strAppEXEPath.StartsWith("file:\", StringComparison.OrdinalIgnoreCase) Then
                    strAppEXEPath = strAppEXEPath.Substring(6)
                End If
                'replace the install folder with "" so it is app generic. App version may change in folder path
                strAppEXEPath = CO_ReplaceCI(strAppEXEPath, "\Trial\", "")

                ' GPConnNet assembly info
                If IO.File.Exists(strAppEXEPath & "\GPConnNet.dll") Then
                    ' The stored value has the form "File Path=<folder>; File Size=<bytes>; File
                    ' Date=<yyyyMMdd>", with the date taken from the file's last write time.
                    Dim fgpConnNetAsm As New FileInfo(strAppEXEPath & "\GPConnNet.dll") 'Accessing the file
                    Dim fileLen As Long = fgpConnNetAsm.Length
                    Dim fileDate As DateTime = fgpConnNetAsm.LastWriteTime
                    strSection = "Computers"
                    strKey = "GPConnNet"
                    ' Each save passes a section, a key, the computer name and a value, with False
                    ' as the last argument; the returned string is captured but not inspected.
                    Dim strError As String = CO_tgpSaveConfig(strSection, strKey, strComputerName, "File Path=" & strAppEXEPath & "; File Size=" & fileLen.ToString & "; File Date=" & fileDate.ToString("yyyyMMdd"), False)
                Else
                    strSection = "Computers"
                    strKey = "GPConnNet"
                    ' A missing DLL still produces an entry, with the value "No Assembly", so
                    ' readers can tell an absent file from an unrecorded one.
                    CO_tgpSaveConfig(strSection, strKey, strComputerName, "No Assembly", False)
                End If

                ' TitaniumGP assembly info
                If IO.File.Exists(strAppEXEPath & "\VelveTia.TitaniumGP.dll") Then
                    Dim fTitGPAsm As New FileInfo(strAppEXEPath & "\VelveTia.TitaniumGP.dll") 'Accessing the file
                    Dim fileLen As Long = fTitGPAsm.Length
                    Dim fileDate As DateTime = fTitGPAsm.LastWriteTime
                    strSection = "Computers"
                    strKey = "TitaniumGP"
                    ' This is the same pattern as GPConnNet, for the add-in assembly itself.
                    CO_tgpSaveConfig(strSection, strKey, strComputerName, "File Path=" & strAppEXEPath & "; File Size=" & fileLen.ToString & "; File Date=" & fileDate.ToString("yyyyMMdd"), False)
                Else
                    strSection = "Computers"
                    strKey = "TitaniumGP"
                    Dim sSaveError As String = CO_tgpSaveConfig(strSection, strKey, strComputerName, "No Assembly", False)
                End If

                ' TorvoNoERP assembly info
                If IO.File.Exists(strAppEXEPath & "\TorvoNoERP.dll") Then
                    Dim fTorvoNoAsm As New FileInfo(strAppEXEPath & "\TorvoNoERP.dll") 'Accessing the file
                    Dim fileLen As Long = fTorvoNoAsm.Length
                    Dim fileDate As DateTime = fTorvoNoAsm.LastWriteTime
                    strSection = "Computers"
                    strKey = "TorvoNoERP"
                    ' The TorvoNo entries label the size "File Length=", while GPConnNet and
                    ' TitaniumGP use "File Size=". Anything that parses these values must accept
                    ' both labels.
                    Dim sSaveError As String = CO_tgpSaveConfig(strSection, strKey, strComputerName, "File Path=" & strAppEXEPath & "; File Length=" & fileLen.ToString & "; File Date=" & fileDate.ToString("yyyyMMdd"), False)
                Else
                    strSection = "Computers"
                    strKey = "TorvoNoERP"
                    Dim sSaveError As String = CO_tgpSaveConfig(strSection, strKey, strComputerName, "No Assembly", False)
                End If

                ' TorvoNoDict assembly info
                If IO.File.Exists(strAppEXEPath & "\TorvoNoDict.dll") Then
                    Dim fTorvoNoAsm As New FileInfo(strAppEXEPath & "\TorvoNoDict.dll") 'Accessing the file
                    Dim fileLen As Long = fTorvoNoAsm.Length
                    Dim fileDate As DateTime = fTorvoNoAsm.LastWriteTime
                    strSection = "Computers"
                    strKey = "TorvoNoDict"
                    ' The file is looked up in the same folder, with the same "File Length=" label
                    ' as TorvoNoERP.
                    Dim sSaveError As String = CO_tgpSaveConfig(strSection, strKey, strComputerName, "File Path=" & strAppEXEPath & "; File Length=" & fileLen.ToString & "; File Date=" & fileDate.ToString("yyyyMMdd"), False)
                Else
                    strSection = "Computers"
                    strKey = "TorvoNoDict"
                    Dim sSaveError As String = CO_tgpSaveConfig(strSection, strKey, strComputerName, "No Assembly", False)
                End If

                strSection = "Computers"
                strKey = "Path"
                ' The normalized folder is stored, after the prefix and the "\Trial\" segment have
                ' been removed.
                CO_tgpSaveConfig(strSection, strKey, strComputerName, strAppEXEPath, False)

                strSection = "Computers"
                strKey = "Application Version"
                ' sSaveError2 is overwritten by each following save, so it only ever holds the
                ' last result.
                Dim sSaveError2 As String = CO_tgpSaveConfig(strSection, strKey, strComputerName, strAssemblyVersion, False)

                strSection = "Computers"
                strKey = "Application Full Name"
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, strAssemblyFullName, False)

                strSection = "Computers"
                strKey = "ComputerName"
                ' The computer name serves both as the entry identifier and as its value.
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, strComputerName, False)

                strSection = "Computers"
                strKey = "OS Version"
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, System.Environment.OSVersion.ToString, False)

                strSection = "Computers"
                strKey = "Language"
                ' This is a three-letter code, for example "eng" for English cultures.
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, CultureInfo.CurrentCulture.ThreeLetterISOLanguageName, False)

                strSection = "Computers"
                strKey = "Short Date Format"
                ' This is the current culture's pattern text, for example "M/d/yyyy" under en-US,
                ' not a formatted date.
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToString, False)

                strSection = "Computers"
                strKey = "Named User"
                ' Dynamics globals are read again here; if they throw now, the jump to the Catch
                ' skips every entry after this one.
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, "User=" & strDynamicsId & "; Company=" & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim & "; Computer=" & strComputerName & "; Session=" & Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim & "; IP=" & CO_GetIPv4Address(""), False)

                strSection = "Computers"
                strKey = "SQL Session"
                ' Unlike the others, this entry is keyed by SQL session id plus project, for
                ' example session 42 gives "42-TitaniumGP", so there is one entry per session
                ' rather than one per computer.
                CO_tgpSaveConfig(strSection, strKey, Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim & "-" & sProjectID, "Named User=" & strDynamicsId & "; Company=" & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim & "; Computer=" & strComputerName & "; IP=" & CO_GetIPv4Address(""), False)

                strSection = "Computers"
                strKey = "TimeStamp"
                ' Only the day is recorded, in yyyyMMdd form, so repeated runs on one day write
                ' the same value.
                CO_tgpSaveConfig(strSection, strKey, strComputerName, Date.Now.ToString("yyyyMMdd"), False)

                strSection = "Computers"
                strKey = "SQL Data Server"
                ' This is the server name from the shared connection, which is only valid because
                ' CO_sConnOpen ran above.
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, CO_sConn.DataSource, False)

                strSection = "Computers"
                strKey = "SQL DB"
                ' The database name comes from Dynamics rather than from the SQL connection.
                sSaveError2 = CO_tgpSaveConfig(strSection, strKey, strComputerName, Microsoft.Dexterity.Applications.Dynamics.Globals.SqlDataSourceName.Value.ToString, False)
            Catch exConnect1 As Exception
                ' The exception message is passed as both of the last two arguments; entries saved
                ' before the failure remain, and later ones are never written.
                CO_advLogging("Installation-Error", "", exConnect1.Message, exConnect1.Message) 'log this error
                Err.Clear()
            End Try
            ' This final clear ensures no Err state leaks to the caller, whichever path was taken.
            Err.Clear()

        End Sub
    End Class
End Namespace
