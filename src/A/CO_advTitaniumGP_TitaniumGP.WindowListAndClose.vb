Imports System.Reflection
Imports System.Reflection.MethodBase
Imports System.Diagnostics.StackTrace
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Net.Sockets
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Reflection.Assembly

Imports System.Runtime.InteropServices

Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn

#Region "WINDEBUGWINDOW"

    Private Shared Function CO_EnumWinProc(ByVal e As IntPtr, ByVal g As Int32) As Boolean
        Dim cTitle As String
        Try
            If CO_IsWindowVisible(e) Then
                If CO_GetParent(e) = IntPtr.Zero Then
                    If (CO_GetWindowLong(e, &H8) = &H10000000) Then
                        cTitle = String.Empty.PadLeft(CO_GetWindowTextLength(e) + 1)
                        CO_GetWindowText(e, cTitle, cTitle.Length)
                        If String.IsNullOrEmpty(cTitle.Substring(0, cTitle.Length - 1)) = False Then
                            CO_newwindowlist.Add(CStr(CInt(e)) & " " & cTitle.Substring(0, cTitle.Length - 1))
                            If CO_DebugEnabled = True Then CO_advLogging("CO_EnumWinProc", CStr(CInt(e)) & " " & cTitle.Substring(0, cTitle.Length - 1), "", "")
                        End If
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Shared Sub CO_RefreshWindowList()
        Try
            CO_newwindowlist = New List(Of String)()
            Dim result As Integer = CO_EnumWindows(AddressOf CO_EnumWinProc, 0)
        Catch ex As DllNotFoundException
            ' Where the platform has no user32 there are no native windows to list.
        Catch ex As EntryPointNotFoundException
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Shared Function CO_GetWindowHandle(ByVal s_windowname As String) As IntPtr
        Try
            Dim ireturn As Integer

            CO_RefreshWindowList()
            Dim ip_thiswindow As IntPtr
            Dim iDotNot As Integer = 0
            Dim cCompareThis As String
            'Loop through the list and compare mid(of window title length) to the input until a match is found. 
            For Each window As String In CO_newwindowlist
                ireturn = Val(Mid(window, 1, InStr(window, " ") - 1))
                ip_thiswindow = New IntPtr(ireturn)
                cCompareThis = Replace(Mid(window, InStr(window, " ") + 1), " *", "")
                'Strip the [ - Dexterity] from this, and the input
                If cCompareThis.Contains("[") And (cCompareThis.Contains(" - Dexterity") Or cCompareThis.Contains(" - GreatPlains")) = True Then
                    cCompareThis = RTrim(cCompareThis.Substring(0, cCompareThis.IndexOf("["))) 'This results in the application window title only, no version information or "Modified" status and no options & actions window.
                End If
                If cCompareThis.Contains(" - Dexterity") Or cCompareThis.Contains(" - GreatPlains") Then
                    cCompareThis = cCompareThis.Replace(" - Dexterity", "#@$$@#") 'Randomize/Sanitize dirty window title; it can't include thest characters, so...
                    cCompareThis = cCompareThis.Replace(" - GreatPlains", "$$@#$$")
                    If cCompareThis.IndexOf("[") > -1 Then cCompareThis = RTrim(cCompareThis.Substring(0, cCompareThis.IndexOf("[")))
                    cCompareThis = cCompareThis.Replace("#@$$@#", " - Dexterity")
                    cCompareThis = cCompareThis.Replace("$$@#$$", " - GreatPlains")
                End If
                If cCompareThis.Contains("SmartList Des") And cCompareThis.Contains("[Modified]") Then cCompareThis = LTrim(RTrim(cCompareThis.Substring(0, (cCompareThis.IndexOf("[Modified]") + 9))))
                If s_windowname.Replace(" *", "") = cCompareThis.Replace("]", "").Replace("[", "") Then
                    Return ip_thiswindow
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Shared Function CO_DebugWindow(ByVal s_message As String, Optional ByVal s_form As String = "TitaniumGP", Optional ByVal s_type As String = "Application") As Boolean
        Try
            If CO_DebugEnabled = True Then
                If CO_fDebug.IsHandleCreated Then CO_fDebug.CO_txtDebugResults.AppendText(vbCrLf & s_message & " (" & s_form & ")")
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region 'WINDEBUGWINDOW

#Region "CONNECTION"

#End Region

#Region "FORMSCREEN"
    Public Shared Sub CO_ClearTGPBeforeClose(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim iErr As Integer
        Dim ex As Exception
        Dim SQLerror As SqlClient.SqlException
        Try
            Try
                If CO_NotificationIcon Is Nothing = False Then
                    CO_NotificationIcon.Visible = True
                    CO_NotificationIcon.Dispose()
                End If
            Catch ex
            End Try
            Try
                Err.Clear()
                Err.Number = 1
                CO_TGPUpdate()
                CO_advTitaniumGP_TGPRemote.CO_StopRemoteControl()
                CO_TGPPasswordFileRegenerate()
                Err.Clear()
                Err.Number = 0
            Catch SQLerror
                iErr = 1
            Catch ex2 As Exception
                iErr = 1
            End Try
        Catch exOuter As Exception
            Throw
        End Try
    End Sub

    Private Shared Sub CO_TGPPasswordFileRegenerate()
        Dim TGPFile As String
        Dim SQL As String
        Dim myCommand As SqlCommand
        Dim dr1 As SqlDataReader

        Try
            If CO_EnabledPasswordReset = False Then Exit Sub
            CO_sConnOpen(False)
            TGPFile = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase).Trim()
            If String.IsNullOrEmpty(TGPFile) = True Then TGPFile = "C:\advTGP\"
            TGPFile = TGPFile.Replace("file:\", "")
            If TGPFile.EndsWith("\") = False Then TGPFile = TGPFile & "\"
            TGPFile = CO_advTitaniumGP_tgpFunctions.CO_ReplaceCI(TGPFile, "TitaniumGP\", "", StringComparison.CurrentCultureIgnoreCase) & "TGPv2.tup"
            If CBool(CO_sConn.State = ConnectionState.Closed) = True Then Exit Sub

            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_SQLServerPause", "0", Dynamics.Globals.UserId.Value.ToString, "", False, False) = "1" Then

                myCommand = New SqlCommand
                myCommand.Connection = CO_sConn
                myCommand.CommandType = CommandType.Text
                myCommand.CommandText = "select * from " & New SqlCommandBuilder().QuoteIdentifier(CO_TGPSystemDatabase) & ".dbo.advTGP_Passwords"
                dr1 = myCommand.ExecuteReader()
                SQL = ""
                Do While dr1.Read
                    SQL = SQL + dr1("User_Pass")
                Loop
                dr1.Close()
                System.IO.File.WriteAllText(TGPFile, SQL)
            Else
                If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(TGPFile) = True Then
                    System.IO.File.Delete(TGPFile)
                End If
            End If
        Catch ex As Exception
            If ex.Message.ToString.Contains("dbo.advTGP_Passwords'") = True Then
                Dim result As DialogResult = MessageBox.Show("You must update the TitaniumGP System database." & ex.Message, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Finally
            If dr1 IsNot Nothing AndAlso dr1.IsClosed = False Then dr1.Close()
            If myCommand IsNot Nothing Then myCommand.Dispose()
        End Try
    End Sub

#End Region

End Class
End Namespace
