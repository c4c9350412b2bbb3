Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications.SmartListBuilderDictionary
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Win32
Imports System.Reflection
Imports System.ComponentModel
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Threading
Imports System.Runtime.InteropServices

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn


#Region "Public Declarations"

    '--locking and unlocking the computer, detect remote connections

    'Global Database

#End Region

    ''' <summary>
    ''' fire this event when detecting a lock or signout session as approriate
    ''' </summary>
    ''' <remarks>on the event lock or unlock set CO_AmILocked variable</remarks>
    Public Shared Sub CO_checkLockUnlock(ByVal sender As Object, ByVal e As Microsoft.Win32.SessionSwitchEventArgs)
        Try
            If e.Reason = SessionSwitchReason.SessionLock Then
                CO_AmIDisconnected = True
            End If

            If e.Reason = SessionSwitchReason.RemoteDisconnect Then
                CO_AmIDisconnected = True
                CO_advTitaniumGP_TGPRemote.CO_GotRemoteDisconnected()
            End If

            If e.Reason = SessionSwitchReason.SessionLock Then
                CO_AmILocked = True
                CO_advTitaniumGP_TGPRemote.CO_GotRemoteDisconnected()
            End If

            If e.Reason = SessionSwitchReason.SessionUnlock Then
                CO_AmILocked = False
            End If

            If e.Reason = SessionSwitchReason.SessionLogon Then
                CO_MySessionLogon = True
            End If

            If e.Reason = SessionSwitchReason.SessionLogoff Then
                CO_MySessionLogon = True
            End If

            If e.Reason = SessionSwitchReason.RemoteDisconnect Then
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Shared Sub CO_TGPUpdate()
        Try
            Dim dirSec As DirectorySecurity = New DirectorySecurity()

            If CO_tgpUpdateProceed = True Then
                dirSec.AddAccessRule(New FileSystemAccessRule(Environment.UserName, FileSystemRights.Write, AccessControlType.Allow))
                dirSec.AddAccessRule(New FileSystemAccessRule(Environment.UserName, FileSystemRights.FullControl, AccessControlType.Allow))

                Dim updateFilePath As String = CO_tgpUpdateLocation

                If updateFilePath.EndsWith("\") = False Then
                    updateFilePath = updateFilePath & "\"
                End If
                updateFilePath = updateFilePath & "advTitaniumGP.dll"

                If FileIO.FileSystem.FileExists(updateFilePath) = True Then

                Else
                    Exit Sub
                End If


                Dim updateVersion As New Version(FileVersionInfo.GetVersionInfo(updateFilePath).FileVersion.ToString)


                Dim installDir As String

                installDir = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Replace("file:\", "").Trim


                If String.IsNullOrEmpty(installDir) = True Then
                    installDir = String.Empty
                    Exit Sub
                End If
                If installDir.EndsWith("\") = False Then
                    installDir = installDir & "\"
                End If

                Dim runningVersion As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName().Version

                If IO.Directory.Exists(installDir & "tgpupdate") = False Then
                    Dim updateDir As System.IO.DirectoryInfo = IO.Directory.CreateDirectory(installDir & "tgpupdate", dirSec)
                End If

                If updateVersion.CompareTo(runningVersion) = 1 Then
                    CO_TGPDelete_Oldversions(installDir & "tgpupdate")

                    Dim backupIndex As Integer = 0
                    Do While IO.File.Exists(installDir & "tgpupdate\advTitaniumGP[" & Right("00" & backupIndex.ToString.Trim, 2)) = True

                        backupIndex += 1
                    Loop

                    If backupIndex > 99 Then
                        Exit Sub
                    End If

                    Dim backupPath As String = installDir & "tgpupdate\advTitaniumGP[" & Right("00" & backupIndex.ToString.Trim, 2)

                    If IO.File.Exists(installDir & "advTitaniumGP.dl_") = True Then
                        IO.File.Delete(installDir & "advTitaniumGP.dl_")
                    End If

                    IO.File.Copy(updateFilePath, installDir & "advTitaniumGP.dl_")

                    IO.File.Move(installDir & "advTitaniumGP.dll", backupPath)
                    IO.File.Move(installDir & "advTitaniumGP.dl_", installDir & "advTitaniumGP.dll")

                    If IO.File.Exists(installDir & "advTitaniumGP.dl_") = True Then
                        IO.File.Delete(installDir & "advTitaniumGP.dl_")
                    End If
                End If

            End If
        Catch nsx As NotSupportedException

        Catch ex As Exception
            Dim vb = CO_advMessage(("it appears the process is interrupted by another process or an error has occurred: " & ex.Message & " - machine: " & My.Computer.Name.ToString), "advTitaniumGP™ - killing the update application", 0, 0, "", Color.Red)
        End Try
    End Sub

    Public Shared Sub CO_TGPDelete_Oldversions(ByVal folderPath As String)
        Try

            Dim files As String() = Directory.GetFiles(folderPath, "advTitaniumGP.dl_")
            For Each file As String In files
                System.IO.File.Delete(file)
            Next

            files = Directory.GetFiles(folderPath, "advTitaniumGP.dll")
            For Each file As String In files
                System.IO.File.Delete(file)
            Next

            files = Directory.GetFiles(folderPath, "advTitaniumGP[*")
            For Each file As String In files
                System.IO.File.Delete(file)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub CO_TGPUnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        Try
            Dim asEx As Exception = CType(e.ExceptionObject, Exception)
            My.Application.Log.WriteException(asEx, TraceEventType.Critical, "Unhandled DotNet Exception")

            Dim asRTEx As ReflectionTypeLoadException = TryCast(e.ExceptionObject, ReflectionTypeLoadException)
            If asRTEx IsNot Nothing Then
                My.Application.Log.WriteException(asRTEx, TraceEventType.Critical, "Specialized Unhandled DotNet Exception")
            End If

            MessageBox.Show(String.Concat(New String() {"advTitaniumGP™ encountered an unexpected error and needed to be closed." & vbCrLf & "Details:" & vbCrLf, _
                                          asEx.Message, _
                                          vbCrLf & vbCrLf & "Specialized:" & vbCrLf, _
                                          If(asRTEx IsNot Nothing, asRTEx.Message, String.Empty), _
                                          vbCrLf & vbCrLf & "Is C# Exception terminating?" & vbCrLf, _
                                          e.IsTerminating.ToString()}), "Unhandled Exception Occured!")

        Catch ex As Exception
            Throw
        End Try

    End Sub


    Public Shared Function CO_HasColumn(ByVal dr As SqlClient.SqlDataReader, ByVal colName As String) As Boolean
        Try
            Dim schemaColumnName As String
            Dim schemaRow As DataRow

            For Each schemaRow In dr.GetSchemaTable().Rows
                schemaColumnName = schemaRow(("ColumnName")).ToString()
                If schemaColumnName = colName Then Return True
            Next
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Shared Function CO_CheckSPSecurity(Optional ByVal sp As String = "") As Boolean
        Try
            Dim cmd As New SqlClient.SqlCommand()
            Dim vcb As New BindingSource

            CO_CheckSPSecurity = False

            If sp.Trim = "" Then
                Return CO_CheckSPSecurity
            End If

            If Dynamics.Globals.PowerUser.Value = True Or Dynamics.Globals.SqlSaUser.Value = True Or CO_IsSysAdmin = True Then
                Return True
            End If

            Dim ds As String = "select secResourceDescription, LastActivityDate"

            ds = ds & " from " & CO_TGPSystemDatabase & ".dbo.sy70205 where USERID=@USERID and secResourceType=3 and secResourceDescription=@SP"
            ds = ds & " order by LastActivityDate desc"
            Try
                cmd.Connection = CO_sConn
                cmd.CommandText = ds
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@USERID", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim)
                cmd.Parameters.AddWithValue("@SP", sp)

                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                If dr.Read = True Then
                    If dr("secResourceDescription") <> "" Then
                        Dim des As String = dr("secResourceDescription")
                        des = CO_advTitaniumGP_tgpFunctions.CO_DecData(des)

                        If des Is Nothing = True Then

                        Else
                            Dim parts As String() = des.Split(";")

                            If parts(0).ToUpper.Trim = "" = False And parts(0).ToUpper.Trim = Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToUpper.Trim = True And Right("00" & dr("LastActivityDate").ToString.Trim, 2) = parts(1).Trim = True Then
                                Return True
                            End If
                        End If
                    End If
                End If
                End Using
            Catch ex As Exception
                Dim xz = CO_advMessage("this stored procedure has an unknown license configuration: " & ex.Message, "stored procedure license", 0, 0, "")
            End Try
            Return CO_CheckSPSecurity
        Catch ex As Exception
            Throw
        End Try
    End Function


    Public Shared ReadOnly Property CO_IdleTime As String
        Get
            Try
                Dim lastInPut As CO_LASTINPUTINFO = New CO_LASTINPUTINFO()
                lastInPut.CO_cbSize = Marshal.SizeOf(lastInPut)
                If CO_GetLastInputInfo(lastInPut) Then
                    Dim elapsed As TimeSpan = TimeSpan.FromSeconds((Environment.TickCount - lastInPut.CO_dwTime) / 1000)
                    Return String.Format("{0:00}:{1:00}:{2:00}:{3:00}", elapsed.Hours, elapsed.Minutes, elapsed.Seconds, elapsed.Milliseconds)
                Else
                    Return "xx:xx:xx:xx"
                End If
            Catch ex As Exception
                Return "xx:xx:xx:xx"
            End Try
        End Get
    End Property


End Class


End Namespace
