' Records details about this workstation and add-in, reacts to Windows session switches, and
' replaces an add-in file when an installer copy carries a newer file version. LogEnvironmentInfo
' works in two stages: it collects values with string-table fallbacks, then writes each one
' through LookupHandlers.ExecuteWrite under section 121507. The writes need EnsureConnected to run
' first, because later steps read the shared Connection. OnSessionSwitch only changes shared flags
' and calls DisplayController. UpdateAddInFiles keeps numbered backups in the add-in folder and
' calls DeleteFilesInFolder to empty a subfolder first.
Option Explicit On

Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Win32

Namespace App
Partial Friend Class DictionaryAddIn
Implements Microsoft.Dexterity.Bridge.IDexterityAddIn


    ''' <summary>
    ''' The values are collected in a separate first Try, which swallows its own failure. If a step
    ''' there throws, the values assigned before it are kept and the later ones stay as empty
    ''' strings, and the write stage still runs with whatever was gathered.
    ''' </summary>
    Friend Shared Sub LogEnvironmentInfo()
        'Save the workstation and add-in details of the person logging on....

        Dim BU_objSQLCommand As New System.Data.SqlClient.SqlCommand
        Dim oBU_StartupPath As String = ""
        Dim computerName As String = ""
        Dim assemblyFullName As String = ""
        Dim addInVersion As String = ""
        Dim oBU_KeySuffix As String = StringTable.ReadString(13378)
        Dim oBU_ClientName As String = ""


        Try
            ' Assembly.CodeBase is a URI rather than a plain path, so GetDirectoryName returns the
            ' folder still carrying the URI scheme prefix.
            oBU_StartupPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Trim

            If String.IsNullOrEmpty(oBU_StartupPath) Then
                oBU_StartupPath = StringTable.ReadString(87910)
            End If

            ' Only a leading six-character prefix equal to string 87939 is removed here, and
            ' Mid(…, 7) keeps everything after it.
            If Left(oBU_StartupPath, 6) = StringTable.ReadString(87939) Then
                oBU_StartupPath = Mid(oBU_StartupPath, 7)
            End If

            computerName = My.Computer.Name.Trim

            If String.IsNullOrEmpty(computerName) Then
                computerName = StringTable.ReadString(121332)
            End If

            addInVersion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString.Trim

            If String.IsNullOrEmpty(addInVersion) Then
                addInVersion = StringTable.ReadString(121379)
            End If

            assemblyFullName = System.Reflection.Assembly.GetExecutingAssembly.GetName().FullName.ToString().Trim

            If String.IsNullOrEmpty(assemblyFullName) Then
                assemblyFullName = StringTable.ReadString(121414)
            End If

            oBU_ClientName = ClientName
            If String.IsNullOrEmpty(oBU_ClientName) Then
                oBU_ClientName = StringTable.ReadString(121451)
            End If

            Dim terminalSessionText As String = System.Windows.Forms.SystemInformation.TerminalServerSession.ToString

        Catch Ex As Exception
            ' Err.Clear resets the legacy VB error object, which has no effect on the structured
            ' exception that has already been handled.
            Err.Clear()
        End Try

        '<><><><><><><><><><><>
        ' Connect to GP SQL....
        '<><><><><><><><><><><>
        Try

            ' EnsureConnected must come before the writes, because the step that records
            ' Connection.DataSource reads the shared connection.
            EnsureConnected(False)

            BU_objSQLCommand.CommandType = CommandType.Text

            BU_objSQLCommand.Connection = Connection


            '**************************************************************************************************************************************
            ' Checking the files in the add-in folder to capture the size and time stamp of each one of them.

            Dim oBU_AddIn_Folder As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Trim

            If String.IsNullOrEmpty(oBU_AddIn_Folder) Then
                oBU_AddIn_Folder = StringTable.ReadString(87910)
            End If

            ' This folder is cleaned differently from the one in the first stage. Every occurrence
            ' of string 87939 is replaced, not just a leading one, and string 87952 is then
            ' removed without regard to case.
            oBU_AddIn_Folder = oBU_AddIn_Folder.Replace(StringTable.ReadString(87939), "")
            oBU_AddIn_Folder = LookupHandlers.ReplaceAllIgnoreCase(oBU_AddIn_Folder, StringTable.ReadString(87952), "", StringComparison.CurrentCultureIgnoreCase)

            ' There is one length/timestamp pair for each of the four checked files. Each pair is
            ' filled only when its file exists.
            Dim oArr_FileLength_EmpExpense As Int64
            Dim oArr_FileTime_EmpExpense As DateTime
            Dim oArr_FileLength_FA As Int64
            Dim oArr_FileTime_FA As DateTime
            Dim oArr_FileLength_HR As Int64
            Dim oArr_FileTime_HR As DateTime
            Dim oArr_FileLength_IN As Int64
            Dim oArr_FileTime_IN As DateTime

            Dim oBU_Section As String
            Dim oBU_Key As String


            ' The same pattern repeats for all four files. When the file exists, the value is
            ' string 121555, then the folder, a separator, the byte length, string 121591, and the
            ' last write time formatted with pattern 121628. When it is missing, the fixed string
            ' 121667 is written under the same section and key instead.
            If File.Exists(oBU_AddIn_Folder & StringTable.ReadString(121480)) Then

                Dim objFileInfo As New FileInfo(oBU_AddIn_Folder & StringTable.ReadString(121480))

                oArr_FileLength_EmpExpense = objFileInfo.Length
                oArr_FileTime_EmpExpense = objFileInfo.LastWriteTime

                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121530)
                ' Each write passes the section, the per-file key, the computer name and the
                ' composed value, with False as the last argument.
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121555) & oBU_AddIn_Folder & StringTable.ReadString(121572) & oArr_FileLength_EmpExpense.ToString() & StringTable.ReadString(121591) & oArr_FileTime_EmpExpense.ToString(StringTable.ReadString(121628)), False)

            Else
                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121530)
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121667), False)
            End If


            If File.Exists(oBU_AddIn_Folder & StringTable.ReadString(121696)) Then

                Dim objFileInfo As New FileInfo(oBU_AddIn_Folder & StringTable.ReadString(121696))

                oArr_FileLength_FA = objFileInfo.Length
                oArr_FileTime_FA = objFileInfo.LastWriteTime

                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121723)
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121555) & oBU_AddIn_Folder & StringTable.ReadString(121572) & oArr_FileLength_FA.ToString() & StringTable.ReadString(121591) & oArr_FileTime_FA.ToString(StringTable.ReadString(121628)), False)

            Else
                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121723)
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121667), False)
            End If


            If File.Exists(oBU_AddIn_Folder & StringTable.ReadString(121748)) Then

                Dim objFileInfo As New FileInfo(oBU_AddIn_Folder & StringTable.ReadString(121748))

                oArr_FileLength_HR = objFileInfo.Length
                oArr_FileTime_HR = objFileInfo.LastWriteTime

                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121779)
                ' This file and the next one use separator 121798 between the folder and the
                ' length, where the first two files use 121572.
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121555) & oBU_AddIn_Folder & StringTable.ReadString(121798) & oArr_FileLength_HR.ToString() & StringTable.ReadString(121591) & oArr_FileTime_HR.ToString(StringTable.ReadString(121628)), False)

            Else
                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121779)
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121667), False)
            End If


            If File.Exists(oBU_AddIn_Folder & StringTable.ReadString(121829)) Then

                Dim objFileInfo As New FileInfo(oBU_AddIn_Folder & StringTable.ReadString(121829))

                oArr_FileLength_IN = objFileInfo.Length
                oArr_FileTime_IN = objFileInfo.LastWriteTime

                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121864)
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121555) & oBU_AddIn_Folder & StringTable.ReadString(121798) & oArr_FileLength_IN.ToString() & StringTable.ReadString(121591) & oArr_FileTime_IN.ToString(StringTable.ReadString(121628)), False)

            Else
                oBU_Section = StringTable.ReadString(121507)
                oBU_Key = StringTable.ReadString(121864)
                LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(121667), False)
            End If


            ' The remaining writes record single values under section 121507, still paired with
            ' the computer name. A failure in any one of them skips all the writes after it.
            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(121887)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, oBU_AddIn_Folder, False)

            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(121908)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, addInVersion, False)

            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(121943)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, assemblyFullName, False)

            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(121972)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, computerName, False)

            'OSVersion from Environment....
            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(121997)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, Environment.OSVersion.ToString(), False)

            'CultureInfo.CurrentCulture.ThreeLetterISOLanguageName....
            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(122026)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName, False)

            'CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToString()....
            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(122057)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToString(), False)

            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(122092)
            ' This composite value joins the client name, the company id, the computer name, the
            ' Dexterity SQL session id and the local IPv4 address, with a separator string before
            ' each part.
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, StringTable.ReadString(122109) & oBU_ClientName & StringTable.ReadString(122124) & CompanyId.ToString().Trim() & StringTable.ReadString(122147) & computerName & StringTable.ReadString(122176) & Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString().Trim() & StringTable.ReadString(122205) & LookupHandlers.GetLocalIPv4Address(""), False)

            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(122230)
            ' Unlike every other write, the third argument here is not the computer name. It is
            ' the SQL session id followed by string 108101 and the suffix read from 13378. For
            ' example, session 42 becomes "42", then string 108101, then the suffix.
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString().Trim() & StringTable.ReadString(108101) & oBU_KeySuffix, StringTable.ReadString(122251) & oBU_ClientName & StringTable.ReadString(122124) & CompanyId.ToString().Trim() & StringTable.ReadString(122147) & computerName & StringTable.ReadString(122205) & LookupHandlers.GetLocalIPv4Address(""), False)

            'Set the LogonTime....
            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(122268)
            ' The logon time uses the same format pattern 121628 as the file timestamps above.
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, Date.Now.ToString(StringTable.ReadString(121628)), False)

            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(122287)
            ' Two data source names are stored: one from the live ADO.NET connection, and one
            ' (next write) from the Dexterity global SqlDataSourceName.
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, Connection.DataSource, False)

            oBU_Section = StringTable.ReadString(121507)
            oBU_Key = StringTable.ReadString(122308)
            LookupHandlers.ExecuteWrite(oBU_Section, oBU_Key, computerName, Microsoft.Dexterity.Applications.Dynamics.Globals.SqlDataSourceName.Value.ToString(), False)

        Catch Ex As Exception
            ' The exception message is passed as both of the last two arguments. The earlier
            ' writes that succeeded stay in place.
            WriteSessionLog(StringTable.ReadString(122325), "", Ex.Message, Ex.Message)
            Err.Clear()

        End Try

        '<><><><><><><><><><><>

        Err.Clear()

    End Sub

    ''' <summary>
    ''' The signature matches SystemEvents.SessionSwitch. Each event carries one Reason, so at most
    ''' one of the If blocks below runs.
    ''' </summary>
    Friend Shared Sub OnSessionSwitch(sender As Object, e As Microsoft.Win32.SessionSwitchEventArgs)

        ' Handle Switching to and from Connected

        If e.Reason = SessionSwitchReason.RemoteConnect Then

            ' A remote connection turns IsDailyReportEnabled off. A later RemoteDisconnect turns
            ' it back on.
            DictionaryAddIn.IsDailyReportEnabled = False

        End If

        If e.Reason = SessionSwitchReason.RemoteDisconnect Then

            DictionaryAddIn.IsDailyReportEnabled = True

            Call DisplayController.HandleRemoteDisconnect()

        End If

        ' Handle Switching to and from Unlocked

        If e.Reason = SessionSwitchReason.SessionLock Then

            ' Locking sets the flag and also runs the same display handling as a remote
            ' disconnect. Unlocking only clears the flag.
            DictionaryAddIn._sessionLocked = True

            Call DisplayController.HandleRemoteDisconnect()

        End If

        If e.Reason = SessionSwitchReason.SessionUnlock Then

            DictionaryAddIn._sessionLocked = False

        End If


        ' Handle Switching to and from Logon-Logoff
        If e.Reason = SessionSwitchReason.SessionLogoff Then

            ' _userLoggedOn follows SessionLogoff and SessionLogon events only. Its value before
            ' either event arrives comes from wherever it is initialised.
            DictionaryAddIn._userLoggedOn = False

        End If

        If e.Reason = SessionSwitchReason.SessionLogon Then

            DictionaryAddIn._userLoggedOn = True

        End If

        Select Case e.Reason
            Case SessionSwitchReason.ConsoleConnect


            Case SessionSwitchReason.ConsoleDisconnect
        End Select

    End Sub

    ''' <summary>
    ''' Nothing happens unless GrantFileAccess is True. The installer file is found under
    ''' ExecutablePath with name 122384, and the update goes ahead only when its FileVersion
    ''' compares greater than the running assembly's version.
    ''' </summary>
    Public Shared Sub UpdateAddInFiles()

        ' We can require a certain folder be set as read-write, and anything less won't be accepted

        Try

            Dim varFilePath As String
            Dim oInstaller_Version As Version
            Dim oAddInFolder As String
            Dim oTB_Version As Version
            Dim oBackupFilePath As String
            ' This security descriptor is used only when the subfolder 122429 has to be created.
            ' It grants the current Windows user Read and FullControl rules.
            Dim sec As New System.Security.AccessControl.DirectorySecurity

            If GrantFileAccess Then
                'Add the FileSystemAccessRule to the security settings.
                sec.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(Environment.UserName, System.Security.AccessControl.FileSystemRights.Read, System.Security.AccessControl.AccessControlType.Allow))
                sec.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(Environment.UserName, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow))

                '<><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><>
                ' Check to see if the file exists first....
                '<><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><>

                varFilePath = ExecutablePath

                ' String 12026 is appended only when missing, so the file name is never joined to
                ' the folder without it and never joined with it twice.
                If Not varFilePath.EndsWith(StringTable.ReadString(12026)) Then
                    varFilePath &= StringTable.ReadString(12026)
                End If

                varFilePath &= StringTable.ReadString(122384)

                If Not FileIO.FileSystem.FileExists(varFilePath) Then
                    Return
                End If

                ' If FileVersion is Nothing, or is not a dotted numeric version, this line throws.
                ' The general Catch then shows the error message.
                oInstaller_Version = New Version(System.Diagnostics.FileVersionInfo.GetVersionInfo(varFilePath).FileVersion.ToString)

                ' Here every occurrence of string 87939 is replaced, but string 87952 is not
                ' removed, unlike the folder built in LogEnvironmentInfo.
                oAddInFolder = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Replace(StringTable.ReadString(87939), "").Trim

                ' An empty add-in folder ends the update at once.
                If String.IsNullOrEmpty(oAddInFolder) Then
                    oAddInFolder = StringTable.ReadString(87910)
                    Return
                End If

                If Not oAddInFolder.EndsWith(StringTable.ReadString(12026)) Then
                    oAddInFolder &= StringTable.ReadString(12026)
                End If

                ' The comparison pits the installer's file version against the running assembly's
                ' version. These are separate attributes, so equal file versions do not guarantee
                ' an equal comparison.
                oTB_Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version

                ' CreateDirectory applies the security rules built above only when it creates the
                ' folder. An existing folder keeps its current ACL.
                If Not Directory.Exists(oAddInFolder & StringTable.ReadString(122429)) Then
                    Directory.CreateDirectory(oAddInFolder & StringTable.ReadString(122429), sec)
                End If

                'If the version is greater than the current....
                '-1 is less than
                '0 is equal
                '1 is greater than

                If oInstaller_Version.CompareTo(oTB_Version) = 1 Then

                    'Delete all files (not sub-folders)....
                    Call DeleteFilesInFolder(oAddInFolder & StringTable.ReadString(122429))

                    ' This loop finds the first unused backup name. The suffix is the right-most
                    ' three characters of padding string 122495 followed by the index. For
                    ' example, index 12 contributes "12", and the last three characters of the
                    ' padding plus "12" form the suffix.
                    Dim intIndex As Integer = 0
                    Do While File.Exists(oAddInFolder & StringTable.ReadString(122442) & Right(StringTable.ReadString(122495) & intIndex.ToString().Trim(), 3))
                        intIndex += 1
                    Loop

                    ' Returning at 999 or more means the largest index ever used is 998, and no
                    ' backup is made once all those names are taken.
                    If intIndex > 998 Then
                        Return
                    End If

                    oBackupFilePath = oAddInFolder & StringTable.ReadString(122442) & Right(StringTable.ReadString(122495) & intIndex.ToString().Trim(), 3)

                    ' File.Copy does not overwrite by default, so a temporary file left from an
                    ' interrupted run must be deleted first or the copy would throw.
                    If File.Exists(oAddInFolder & StringTable.ReadString(122502)) Then
                        File.Delete(oAddInFolder & StringTable.ReadString(122502))
                    End If

                    ' The order matters. Copying first leaves the existing file untouched if the
                    ' copy fails. The file named 122555 is moved to the backup path before the
                    ' temporary copy is renamed, because File.Move throws when its destination
                    ' already exists.
                    File.Copy(varFilePath, oAddInFolder & StringTable.ReadString(122502))
                    File.Move(oAddInFolder & StringTable.ReadString(122555), oBackupFilePath)
                    File.Move(oAddInFolder & StringTable.ReadString(122502), oAddInFolder & StringTable.ReadString(122384))

                    ' After a successful rename the temporary file is gone, so this only clears
                    ' one that is still present.
                    If File.Exists(oAddInFolder & StringTable.ReadString(122502)) Then
                        File.Delete(oAddInFolder & StringTable.ReadString(122502))
                    End If

                End If

            End If

        Catch ex As NotSupportedException
            ' If the given path's format is not supported. 
        Catch ex As Exception

            Dim oBoolResult As Boolean
            ' A NotSupportedException from a bad path format is ignored silently. Any other
            ' failure is shown to the user with the computer name appended.
            oBoolResult = ShowMessage(StringTable.ReadString(122600) & ex.Message & StringTable.ReadString(122790) & My.Computer.Name.ToString(), StringTable.ReadString(122823), 0, 0, "", Drawing.Color.Red, StringTable.ReadString(12546))

        End Try

    End Sub

    ''' <summary>
    ''' Files matching two search patterns are deleted, but subfolders are not. The first failure,
    ''' including a missing folder, stops all remaining deletions without any report.
    ''' </summary>
    Public Shared Sub DeleteFilesInFolder(ByVal strFolderPath As String)

        Try
            For Each f As String In System.IO.Directory.GetFiles(strFolderPath, StringTable.ReadString(122844))
                File.Delete(f)
            Next

            For Each f As String In System.IO.Directory.GetFiles(strFolderPath, StringTable.ReadString(122891))
                File.Delete(f)
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The signature matches AppDomain.UnhandledException. The same exception object is logged
    ''' twice under different messages.
    ''' </summary>
    Public Shared Sub OnUnhandledException(ByVal sender As System.Object, ByVal e As UnhandledExceptionEventArgs)

        Try
            Dim unhandledException As Exception = CType(e.ExceptionObject, Exception)
            My.Application.Log.WriteException(unhandledException, TraceEventType.Error, StringTable.ReadString(122932))

            ' CType to ReflectionTypeLoadException throws InvalidCastException for any other
            ' exception type. The empty Catch absorbs that, so the second entry is written only
            ' for type-load failures.
            Dim ex As Exception = CType(e.ExceptionObject, System.Reflection.ReflectionTypeLoadException)
            My.Application.Log.WriteException(ex, TraceEventType.Error, StringTable.ReadString(122993))

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' GetSchemaTable returns one row per column in the reader's result. The value in schema column
    ''' 123072 is compared with oName using VB string =.
    ''' </summary>
    Friend Shared Function HasColumn(oDataReader As SqlDataReader, oName As String) As Boolean

        For Each row As DataRow In oDataReader.GetSchemaTable().Rows

            If row(StringTable.ReadString(123072)).ToString() = oName Then

                Return True

            End If
        Next

        ' Reaching here means no schema row matched, including when the result has no columns.
        Return False

    End Function

End Class
End Namespace
