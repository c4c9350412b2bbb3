Imports A.CO_advTitaniumGP_TitaniumGP
Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms
Imports daltaDex

Namespace A
    ''' <summary>
    ''' Shared-only helper type that lets client sessions exchange commands over UDP, queue them in
    ''' CO_TGPCommandList for CO_TGPCommandProcess to act on, record each session's state in SQL
    ''' tables, and schedule the day-close timer. It also wraps user32 calls that list a process's
    ''' top-level windows and read their placement. Most state lives on CO_advTitaniumGP_TitaniumGP.
    ''' The shared fields here, the window dictionary and the current process id, are overwritten on
    ''' each window enumeration.
    ''' </summary>
    Public Class CO_advTitaniumGP_TGPRemote
#Region "TGP Remote"

#Region "remote control"

        ''' <summary>
        ''' Win32 GetWindow. CO_GetWindows passes 5 (GW_CHILD) to get the first child and 2
        ''' (GW_HWNDNEXT) to get each next sibling; IntPtr.Zero marks the end of the chain.
        ''' </summary>
        <DllImport("user32", EntryPoint:="GetWindow", CharSet:=CharSet.Auto, SetLastError:=True)>
        Public Shared Function CO_GetWindow(ByVal hWnd As IntPtr, ByVal wCmd As Integer) As IntPtr
        End Function

        <DllImport("USER32.DLL", EntryPoint:="GetShellWindow")>
        Private Shared Function CO_GetShellWindow() As IntPtr
        End Function

        ''' <summary>
        ''' Fills lpString with at most nMaxCount-1 characters plus a terminating null, so callers
        ''' pass a capacity one larger than the text length.
        ''' </summary>
        <DllImport("USER32.DLL", EntryPoint:="GetWindowText")>
        Private Shared Function CO_GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
        End Function

        <DllImport("USER32.DLL", EntryPoint:="GetWindowTextLength")>
        Private Shared Function CO_GetWindowTextLength(ByVal hWnd As IntPtr) As Integer
        End Function

        ''' <summary>
        ''' Writes the id of the process that created hWnd into lpdwProcessId;
        ''' CO_enumWindowsInternal compares that id with CO_currentProcessID.
        ''' </summary>
        <DllImport("user32.dll", EntryPoint:="GetWindowThreadProcessId", SetLastError:=True)>
        Private Shared Function CO_GetWindowThreadProcessId(ByVal hWnd As IntPtr, <Out()> ByRef lpdwProcessId As UInteger) As UInteger
        End Function

        <DllImport("USER32.DLL", EntryPoint:="IsWindowVisible")>
        Private Shared Function CO_IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
        End Function

        ''' <summary>
        ''' Declare form that takes the handle as Int32, so callers convert the IntPtr handle with
        ''' CType first. WINDOWPLACEMENTa is passed ByRef so the API can fill it in.
        ''' </summary>
        Private Declare Function CO_GetWindowPlacement Lib "user32" Alias "GetWindowPlacement" (ByVal lngHWnd As Int32, ByRef lpwndpl As WINDOWPLACEMENTa) As Int32
        Private Declare Function CO_SetWindowPlacement Lib "user32" Alias "SetWindowPlacement" (ByVal lngHWnd As Int32, ByRef lpwndpl As WINDOWPLACEMENTa) As Int32

        Public Shared CO_GWL_HWNDPARENT As Integer

        Private Shared CO_GW_CHILD As Integer
        Private Shared CO_GW_HWNDNEXT As Integer
        Private Shared CO_currentProcessID As Int32

        Private Shared CO_SW_SHOWMINIMIZED As Int16
        Private Shared CO_SW_SHOWMAXIMIZED As Int16
        Private Shared CO_SW_SHOWNORMAL As Int16

#End Region

        Private CO_szResult As String = ""

#Region "WINDOW DRAGGING"
        Private CO_initialMousePos As Point
        Private CO_currentMousePos As Point

        Public CO_PicArrayIndex As Integer
        Public CO_ImgListIndex As Integer
        Public CO_OrigPic As Image
        Private CO__Previous As System.Nullable(Of Point) = Nothing

#End Region

#Region "shell windows"

        Private Declare Function CO_LockWindowUpdate Lib "user32.dll" Alias "LockWindowUpdate" (ByVal hwndLock As IntPtr) As Boolean

        ''' <summary>
        ''' Signature of the callback EnumWindows invokes once per top-level window; returning True
        ''' continues the enumeration and False stops it.
        ''' </summary>
        Private Delegate Function CO_EnumDelegate(ByVal hWnd As IntPtr, ByVal lParam As Int32) As Boolean

        <DllImport("user32.dll", EntryPoint:="IsIconic", CharSet:=CharSet.Auto, SetLastError:=True)>
        Private Shared Function CO_IsIconic(ByVal hWnd As IntPtr) As Boolean
        End Function

        ''' <summary>
        ''' Calls the delegate synchronously for each top-level window and returns when all have
        ''' been visited or the callback returns False.
        ''' </summary>
        <DllImport("USER32.DLL", EntryPoint:="EnumWindows")>
        Private Shared Function CO_EnumWindows(ByVal enumFunc As CO_EnumDelegate, ByVal lParam As Int32) As Boolean
        End Function

        Private Declare Function CO_FindWindow Lib "user32" Alias "FindWindowA" (ByVal classname As String, ByVal windname As String) As Int32

        ''' <summary>
        ''' Handle of the desktop shell window, read once when the type is first initialised; the
        ''' enumeration callback skips it.
        ''' </summary>
        Private Shared CO_hShellWindow As IntPtr = CO_GetShellWindow()
        ''' <summary>
        ''' Shared result buffer for window enumeration, keyed by handle with the window title as
        ''' value. CO_GetOpenWindowsFromPID clears it, refills it and returns this same instance, so
        ''' a caller must finish with one result before the next enumeration starts.
        ''' </summary>
        Private Shared CO_dictWindows As New Dictionary(Of IntPtr, String)()

#Region "Get Window List"

        ''' <summary>
        ''' Layout matches the Win32 POINT: two 32-bit integers, 8 bytes.
        ''' </summary>
        Private Structure CO_POINTAPI
            Dim CO_X As Int32
            Dim CO_Y As Int32
        End Structure

        ''' <summary>
        ''' Layout matches the Win32 RECT: four 32-bit integers in left, top, right, bottom order,
        ''' 16 bytes.
        ''' </summary>
        Private Structure CO_RECT
            Dim CO_Left_Renamed As Int32
            Dim CO_Top_Renamed As Int32
            Dim CO_Right_Renamed As Int32
            Dim CO_Bottom_Renamed As Int32
        End Structure

        ''' <summary>
        ''' Field order and sizes mirror Win32 WINDOWPLACEMENT, because GetWindowPlacement writes
        ''' into it by position. It holds three Int32 (12 bytes), two points (16) and one rectangle
        ''' (16), 44 bytes in all. Reordering or retyping a field would shift showCmd and the
        ''' positions that follow it.
        ''' </summary>
        Private Structure WINDOWPLACEMENTa
            Dim CO_length As Int32
            Dim CO_flags As Int32
            Dim CO_showCmd As Int32
            Dim CO_ptMinPosition As CO_POINTAPI
            Dim CO_ptMaxPosition As CO_POINTAPI
            Dim CO_rcNormalPosition As CO_RECT
        End Structure

#End Region

#End Region

        Public Shared CO_SConnMSG As SqlClient.SqlConnection
        Public Shared CO_sCmdMSG As SqlClient.SqlCommand
        Public Shared CO_sCmdPrc As SqlClient.SqlCommand 'SQLCommand Object
        ''' <summary>
        ''' Connection string for the messages database, rebuilt by CO_GetTGPMessagesPWD from the
        ''' main connection string.
        ''' </summary>
        Public Shared CO_SConnMSGConnectionString As String
        Public Shared CO_dSetMSG As DataSet

        Public Shared CO_TGPMessageQueue As String = "QueueTGP"

#End Region

        ''' <summary>
        ''' Sets the loaded flag only when both the enabled setting and the feature flag are True.
        ''' Otherwise the loaded flag keeps its current value and is not cleared.
        ''' </summary>
        Public Shared Sub CO_StartRemoteControl()
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl And CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl Then
                    CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlLoaded = True
                End If
            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Acts only when remote control is enabled. It disables CO_tmrTGPCommand first, then
        ''' deletes the qrySession row for the current SQL session id. Any error is kept in CO_ex
        ''' and nothing is reported to the caller.
        ''' </summary>
        Public Shared Sub CO_StopRemoteControl()
            Dim CO_sCmd As SqlClient.SqlCommand
            Dim CO_sLogString As String
            Dim CO_ex As Exception
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlEnabled = False Then
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_tmrTGPCommand.Enabled = False
                    CO_sCmd = New SqlClient.SqlCommand
                    ' The SQL session id is numeric, so it is appended without quotes; the
                    ' database name is fixed text joined into the statement.
                    CO_sLogString = "delete from " & "qryTimeSavers" & "..qrySession where sql_session_id= " & Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim
                    CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    CO_sCmd.CommandText = CO_sLogString
                    CO_sCmd.ExecuteNonQuery()
                    CO_sCmd.Dispose()
                End If
            Catch ex As Exception
                CO_ex = ex
            End Try
        End Sub

        ''' <summary>
        ''' Reads three settings through CO_tgpCheckConfig and copies them into shared fields on
        ''' CO_advTitaniumGP_TitaniumGP. Each boolean becomes True only on an exact string match
        ''' with its fixed expected value; any other result, including an empty string, sets it
        ''' False. The third setting is stored exactly as returned.
        ''' </summary>
        Public Shared Sub CO_LoadTGPConfig()
            Try
                Dim CO_sDBValue As String = ""
                Dim CO_sConstDBValue As String = ""
                Dim CO_bMatchDB As Boolean

                CO_sDBValue = "155000"
                ' This lookup passes the current user id as its third argument; the two later
                ' lookups pass an empty string there.
                CO_sConstDBValue = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_sDBValue, "FValue", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "")
                CO_bMatchDB = CO_sConstDBValue = "155500"
                If CO_bMatchDB Then
                    CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlEnabled = True
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlEnabled = False
                End If

                CO_sDBValue = "20600"
                CO_sConstDBValue = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_sDBValue, "FValue", "", "")
                CO_bMatchDB = CO_sConstDBValue = "93600"
                If CO_bMatchDB Then
                    CO_advTitaniumGP_TitaniumGP.CO_tgpUpdateProceed = True
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_tgpUpdateProceed = False
                End If

                CO_sDBValue = "20670"
                CO_sConstDBValue = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_sDBValue, "FValue", "", "")
                ' Copied verbatim with no check, so an empty lookup result stores an empty update
                ' location.
                CO_advTitaniumGP_TitaniumGP.CO_tgpUpdateLocation = CO_sConstDBValue

            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Rebuilds the main connection string into CO_SConnMSGConnectionString. Each ";"-separated
        ''' part is copied back with ";" appended, with two changes: a part starting with "user id"
        ''' is replaced to use CO_TGPSystemDatabase as the login, and a part starting with "Persist
        ''' Sec" is forced to True. A Password entry is then added. Example: "Data Source=S;User
        ''' ID=u;Persist Security Info=False" becomes "Data Source=S;", then "user id=" plus the
        ''' database name and ";", then "Persist Security Info=True;Password=" plus the value and
        ''' ";".
        ''' </summary>
        Public Shared Sub CO_GetTGPMessagesPWD()
            Dim CO_sDBValue As String
            Dim CO_sConstDBValue As String

            Try
                Dim CO_sMainConnString As String = CO_advTitaniumGP_TitaniumGP.CO_sConn.ConnectionString
                Dim CO_arrConnStringParts() As String = CO_sMainConnString.Split(";"c)
                CO_SConnMSGConnectionString = ""
                For Each x As String In CO_arrConnStringParts
                    Dim CO_sConnStringPart As String = x
                    ' The user id test ignores case and surrounding spaces. A part must be longer
                    ' than seven characters, so a bare "user id" with no value is left unchanged.
                    If CO_sConnStringPart.Trim.Length > 7 Then
                        If Mid(CO_sConnStringPart.Trim, 1, 7).ToLower = "user id" Then
                            CO_sConnStringPart = "user id=" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase
                        End If
                    End If
                    ' Unlike the user id test, this one is case-sensitive and uses the untrimmed
                    ' part, so " Persist Security Info=False" with a leading space is copied
                    ' unchanged.
                    If CO_sConnStringPart.Length > 11 Then
                        If Mid(CO_sConnStringPart, 1, 11) = "Persist Sec" Then
                            CO_sConnStringPart = "Persist Security Info=True"
                        End If
                    End If

                    ' When the source string ends with ";", Split yields an empty final part, and
                    ' that part is appended here as an extra ";".
                    CO_SConnMSGConnectionString = CO_SConnMSGConnectionString & CO_sConnStringPart & ";"
                Next

                CO_sDBValue = "150190"
                CO_sConstDBValue = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_sDBValue, "FValue", "FValue", "")

                ' The stored setting is passed through CO_DecData before it is appended. No
                ' separator is added before "Password=", so this relies on each part above having
                ' been closed with ";".
                CO_SConnMSGConnectionString = CO_SConnMSGConnectionString & "Password=" & CO_advTitaniumGP_tgpFunctions.CO_DecData(CO_sConstDBValue) & ";"
            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Entry point for commands into the shared queue that CO_TGPCommandProcess drains, used
        ''' both for received commands and for commands this session creates for itself.
        ''' </summary>
        Private Shared Sub CO_TGPCommandListAdd(ByVal TGPCommand As TGPCommand)
            Try
                CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList.Add(TGPCommand)
            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Turns one received payload into a queued command. The payload must be the literal prefix
        ''' "TGPCommand" followed by the XML of a serialized TGPCommand, which is the text
        ''' CO_TGPRemote_SendUDP builds before encoding. Any failure is logged with the raw payload
        ''' and the command is dropped.
        ''' </summary>
        Public Shared Sub CO_GetRemoteControlDataUDP(ByVal CO_data As String)
            Dim CO_TGPCommand As New TGPCommand

            Dim CO_xmlReader As StringReader
            Dim CO_SampleSerializer As XmlSerializer

            Try
                ' A null payload becomes the bare prefix, so stripping the prefix leaves empty
                ' XML. Deserialize then throws, and the catch logs it.
                If CO_data Is Nothing Then
                    CO_data = "TGPCommand"
                End If

                CO_SampleSerializer = New XmlSerializer(CO_TGPCommand.GetType)
                ' The first ten characters are cut off by length alone, with no check that they
                ' really are the prefix. A payload shorter than ten characters makes Substring
                ' throw, which is logged.
                CO_xmlReader = New System.IO.StringReader(CO_data.Substring("TGPCommand".Length))
                CO_TGPCommand = CType(CO_SampleSerializer.Deserialize(CO_xmlReader), TGPCommand)
                ' Whatever the sender set, the command is forced unprocessed with a non-null
                ' RowID, because CO_TGPCommandProcess acts only on commands that pass both tests.
                CO_TGPCommand.Processed = False
                CO_TGPCommand.RowID = 1

                CO_TGPCommandListAdd(CO_TGPCommand)
            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "CO_GetRemoteControlDataUDP " & My.Computer.Name.ToString, CO_data, ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Closes the client through CO_CloseGP when the "TGP Connection Value" setting equals a
        ''' fixed expected value; for any other value it does nothing.
        ''' </summary>
        Public Shared Sub CO_GotRemoteDisconnected()
            Dim CO_fTGPConn As Boolean

            Try
                CO_fTGPConn = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("TGP Connection Value", "FValue", "", "") = "103500"

                If CO_fTGPConn Then
                    CO_advTitaniumGP_tgpFunctions.CO_CloseGP()
                End If
            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Drains CO_TGPCommandList. It dispatches the unprocessed commands that have a non-blank
        ''' Command and a RowID, marks them processed, removes processed entries, then refreshes
        ''' this session's row through CO_SetTGPConnection. Nothing runs while the client is closing
        ''' or inside the web client. Errors inside the pass are logged together with the XML of the
        ''' commands serialized so far.
        ''' </summary>
        Public Shared Sub CO_TGPCommandProcess()
            ' receive GOT the command from the TGP

            Dim i As Integer

            Dim CO_sCmd As SqlClient.SqlCommand
            Dim CO_xmlwriter As StringWriter
            Dim CO_SampleSerializer As XmlSerializer
            Dim CO_TGPCommand As TGPCommand

            CO_sCmd = New SqlClient.SqlCommand
            CO_xmlwriter = New StringWriter
            Dim CO_sCmdToLog As String

            CO_sCmdToLog = ""

            Try
                If CO_advTitaniumGP_TitaniumGP.CO_GPIsClosing Then
                    Exit Sub
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_InWebClient Then
                    Exit Sub
                Else

                    Dim CO_sCommand As String
                    CO_sCommand = ""

                    Try
                        ' The count is taken before the loop so that a change in list size caused
                        ' by a handler can be detected below.
                        i = CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList.Count
                        For Each cmd As TGPCommand In CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList
                            ' Every command iterated in this pass is serialized into the same
                            ' writer, so the writer accumulates them; its text is used only in the
                            ' error log.
                            CO_SampleSerializer = New XmlSerializer(cmd.GetType)
                            CO_SampleSerializer.Serialize(CO_xmlwriter, cmd)

                            CO_sCmdToLog = "From: " & cmd.FromID & " IP: " & cmd.FromIPAddress & " Command: " & cmd.Command

                            CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("TGP", CO_sCmdToLog, "TGP Debug")

                            ' Both operands of And are evaluated. Command.Trim throws on a null
                            ' Command, and the inner catch then logs it and abandons the rest of
                            ' the pass.
                            If cmd.Command.Trim <> "" And cmd.Processed = False Then
                                If cmd.Processed = False And cmd.RowID IsNot Nothing Then
                                    CO_sCommand = cmd.Command

                                    ' When the session is both disconnected and locked, a close
                                    ' request raises a tray balloon for two seconds before any
                                    ' other action.
                                    If CO_advTitaniumGP_TitaniumGP.CO_AmIDisconnected And CO_advTitaniumGP_TitaniumGP.CO_AmILocked And (cmd.Command.Trim = "CloseAllWindows" Or cmd.Command.Trim = "CloseGP") Then
                                        CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon.BalloonTipTitle = "TGP Debug"
                                        CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon.BalloonTipText = "Using CO_TGPCommand - " & cmd.Command
                                        CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon.ShowBalloonTip(2000)
                                    End If

                                    ' Dispatch compares Command exactly and case-sensitively,
                                    ' unlike the Trim used in the guard above. For example,
                                    ' "CloseGP " with a trailing space passes the guard, matches
                                    ' no handler, and is still marked processed.
                                    If cmd.Command = "SendIAmAlive" Then
                                        CO_TGPRemote_Receive_IAmAlive(cmd)
                                    End If

                                    If cmd.Command = "YesIamListening" Then
                                        CO_TGPRemote_Receive_YesListening(cmd)
                                    End If

                                    If cmd.Command = "CloseAllWindows" Then
                                        CO_advTitaniumGP_TitaniumGP.CO_tn_frmCommandSystem.Commands.CloseAllWindows.Run()
                                    End If

                                    ' For a disconnected and locked session, the client is not
                                    ' closed directly. Instead a topmost frmRemoteCommand is shown
                                    ' non-modally with the requester and the command. Any other
                                    ' session closes at once through CO_CloseGP.
                                    If cmd.Command = "CloseGP" Then
                                        If CO_advTitaniumGP_TitaniumGP.CO_AmIDisconnected And CO_advTitaniumGP_TitaniumGP.CO_AmILocked Then

                                            ' If that form is already open, the whole method
                                            ' returns here. This command stays unprocessed, the
                                            ' rest of the queue is not dispatched, nothing is
                                            ' removed, and CO_SetTGPConnection is not called, so
                                            ' the same CloseGP is met again on the next pass.
                                            If Application.OpenForms.OfType(Of daltaDex.frmRemoteCommand).Any() Then
                                                Exit Sub
                                            End If

                                            ' The form is recreated when it is missing or has been
                                            ' disposed by closing, since a disposed form cannot be
                                            ' shown again.
                                            If CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand Is Nothing Then
                                                CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand = New daltaDex.frmRemoteCommand
                                            End If

                                            If CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand.IsDisposed Then
                                                CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand = New daltaDex.frmRemoteCommand
                                            End If

                                            CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand.TopMost = True
                                            CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand.fCommand = CO_sCommand
                                            CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand.fMessage = "TGP Remote IT Users Requesting to Close Dynamics GP. Do Not Continue Unless Your Manager Advises. Continueing will PREVENT Powering On SQL Servers."
                                            CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand.fRequestor = cmd.FromID

                                            CO_advTitaniumGP_TitaniumGP.CO_fRemoteCommand.Show()
                                        Else
                                            CO_advTitaniumGP_tgpFunctions.CO_CloseGP()
                                        End If
                                    End If

                                    If cmd.Command = "CloseSOP" Then
                                        CO_TGPRemote_Receive_CloseSOP(cmd)
                                    End If

                                    If cmd.Command = "SetDayClose" Then
                                        CO_SetDayClose(False)
                                    End If

                                    If cmd.Command = "TurnOnRemoteControl" Then
                                        CO_TGPRemote_TurnOn_RemoteControl()
                                    End If

                                    If cmd.Command = "GetWindowList" Then
                                        CO_TGPRemote_Receive_GetWindowList(cmd)
                                    End If

                                    If cmd.Command = "ReceiveWindowList" Then
                                        CO_TGPRemote_Receive_ReceiveWindowList(cmd)
                                    End If

                                    If cmd.Command = "CloseComments" Then
                                        CO_TGPRemote_Receive_CloseComments()
                                    End If

                                    If cmd.Command = "CloseJournalEntries" Then
                                        CO_TGPRemote_Receive_CloseJE(cmd)
                                    End If

                                    If cmd.Command = "GetMessages" Then
                                        ' The returned value is discarded; only what
                                        ' CO_GetMessages does when called matters here.
                                        Dim CO_rtn As Object = CO_advTitaniumGP_tgpFunctions.CO_GetMessages()
                                    End If

                                    If cmd.Command = "YesSessionListening" Then
                                        CO_TGPRemote_Receive_SessionListening(cmd)
                                    End If

                                    ' Set after the handlers run, including those that already set
                                    ' it, so the dispatched command becomes removable below.
                                    cmd.Processed = True
                                End If
                            End If

                            ' Changing a List(Of T) during a For Each over it makes the next
                            ' iteration step throw InvalidOperationException. If a handler added
                            ' or removed commands, the loop stops here and the remaining commands
                            ' wait for the next call.
                            If i <> CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList.Count Then
                                Exit For
                            End If
                        Next

                        ' Each pass removes only the first processed command and then restarts the
                        ' For Each, because removing during enumeration breaks it. The loop ends
                        ' when the list is empty or after 5000 passes. Example: three processed
                        ' and one unprocessed command take three removals; after that the
                        ' remaining passes find nothing to remove, and the unprocessed command
                        ' stays queued.
                        i = 0
                        While True
                            i = i + 1
                            For Each cmd As TGPCommand In CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList
                                If cmd.Processed Then
                                    CO_TGPCommand = cmd
                                    Dim CO_rtn1 As Boolean = CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList.Remove(CO_TGPCommand)
                                    Exit For
                                End If
                            Next

                            If CO_advTitaniumGP_TitaniumGP.CO_TGPCommandList.Count < 1 Or i > 5000 Then
                                Exit While
                            End If
                        End While

                        ' Runs after each completed pass, so the stored session state reflects
                        ' conditions after the commands have run.
                        Call CO_advTitaniumGP_TGPRemote.CO_SetTGPConnection()
                    Catch ex As Exception

                        CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("TGP", CO_sCmdToLog & " - " & ex.Message, "TGP Debug")
                        CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "CO_TGPCommandProcess " & My.Computer.Name.ToString, CO_xmlwriter.ToString, "Error: " & ex.Message)

                    End Try

                End If

            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Queues a CloseGP command addressed to this same session and IP, so the next
        ''' CO_TGPCommandProcess pass closes the client through the normal dispatch path. It also
        ''' disables the day-close timer so that timer fires no more until it is enabled again.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_Close_DynamicsGP()
            Dim CO_TGPCommand As New TGPCommand
            Dim CO_ex As Exception
            Try
                ' The fixed FromID is copied to ToID. Local dispatch looks only at Command,
                ' Processed and RowID.
                CO_TGPCommand.FromID = "6100"
                CO_TGPCommand.ToID = CO_TGPCommand.FromID
                CO_TGPCommand.FromIPAddress = CO_advTitaniumGP_tgpFunctions.CO_GetIPv4Address("")
                CO_TGPCommand.ToIPAddress = CO_TGPCommand.FromIPAddress
                CO_TGPCommand.FromSQLSessionID = Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim
                CO_TGPCommand.ToSQLSessionID = CO_TGPCommand.FromSQLSessionID
                CO_TGPCommand.IdleTime = CO_advTitaniumGP_TitaniumGP.CO_IdleTime
                CO_TGPCommand.CompanyID = Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim
                CO_TGPCommand.InterID = Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim
                CO_TGPCommand.Processed = False
                CO_TGPCommand.Message = ""
                CO_TGPCommand.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
                ' A non-null RowID and Processed set to False are both required before the command
                ' is dispatched.
                CO_TGPCommand.RowID = 1
                CO_TGPCommand.Command = "CloseGP"

                CO_TGPCommandListAdd(CO_TGPCommand)

                CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Enabled = False
            Catch ex As Exception
                CO_ex = ex
            End Try
        End Sub

        ''' <summary>
        ''' Finds unread, unprocessed 'ResetDayClose' messages in TGP_Messages, sent by the system
        ''' database user for the current company. For each target SQL session it rewrites that
        ''' session's Extra4 through CO_UpdateTGPConnection with the value SetDayClose. Errors stop
        ''' the loop and are kept in CO_ex only; this includes a session id that does not convert to
        ''' Integer.
        ''' </summary>
        Public Shared Sub CO_ResetDayCloseConfigAllUsers()
            Dim CO_TGPCommand As New TGPCommand
            Dim CO_sCmd As SqlClient.SqlCommand
            Dim CO_srdr As SqlClient.SqlDataReader
            Dim CO_sCmdText As String
            Dim CO_sIPAddress As String
            Dim CO_ex As Exception

            CO_sCmd = New SqlClient.SqlCommand

            CO_sIPAddress = CO_advTitaniumGP_tgpFunctions.CO_GetIPv4Address("")

            Try

                ' The aliases SQLSESSIONID and Address are what the reader reads below.
                ' SqlDataReader falls back to a case-insensitive name match, so "SQLSessionID"
                ' finds SQLSESSIONID.
                CO_sCmdText = "SELECT  [USER ID] SQLSESSIONID, [IPAddress] Address,[Application Name] APPNAME FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..TGP_Messages where [Message From User] = '" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "' and [Message Is Read] = 0 and [Message Is Processed] = 0 and Message = 'ResetDayClose' and CompanyId = '" & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim & "'"

                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

                CO_sCmd.CommandType = CommandType.Text
                CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sCmd.CommandText = CO_sCmdText
                CO_srdr = CO_sCmd.ExecuteReader()

                While CO_srdr.Read = True
                    CO_TGPCommand.FromID = "6100"
                    CO_TGPCommand.ToID = CO_TGPCommand.FromID
                    CO_TGPCommand.FromIPAddress = CO_sIPAddress
                    CO_TGPCommand.ToIPAddress = CO_srdr("Address")
                    CO_TGPCommand.FromSQLSessionID = Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim
                    CO_TGPCommand.ToSQLSessionID = CO_srdr("SQLSessionID")
                    CO_TGPCommand.IdleTime = CO_advTitaniumGP_TitaniumGP.CO_IdleTime
                    CO_TGPCommand.CompanyID = Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim
                    CO_TGPCommand.InterID = Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim
                    CO_TGPCommand.Processed = False
                    CO_TGPCommand.Message = ""
                    CO_TGPCommand.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
                    CO_TGPCommand.RowID = 1
                    CO_TGPCommand.Command = "SetDayClose"

                    ' The reader is still open on CO_sConn during this call, while
                    ' CO_UpdateTGPConnection runs its own reader and update on CO_sCon2. The
                    ' session id text is converted implicitly to that method's Integer parameter.
                    CO_UpdateTGPConnection(CO_srdr("SQLSessionID").ToString.Trim, "", "SetDayClose")
                End While
                CO_srdr.Close()

            Catch ex As Exception
                CO_ex = ex
            End Try
        End Sub

        ''' <summary>
        ''' If the comment window is open, waits half a second, lets queued window messages run,
        ''' then runs its OK button validation as if pressed and closes it. The log entry is written
        ''' whether or not the window was open. Errors are cleared and not reported.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_CloseComments()
            Try
                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopCommentEntry.SopCommentEntry.IsOpen Then
                    System.Threading.Thread.Sleep(500)
                    Application.DoEvents()

                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopCommentEntry.SopCommentEntry.OkButtonK.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopCommentEntry.SopCommentEntry.Close()
                End If

                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPREMOTE_CLOSECOMMENTS - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "Closing Comments for IT Reset", "Closing Comments for IT Reset")
            Catch
                Err.Clear()
            End Try
        End Sub

        ''' <summary>
        ''' Pumps pending messages, runs the command system's CloseAllWindows command, then logs.
        ''' CO_TGPCommandProcess runs that same command directly rather than calling this method.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_CloseAllWindows()
            Try
                Application.DoEvents()
                CO_advTitaniumGP_TitaniumGP.CO_tn_frmCommandSystem.Commands.CloseAllWindows.Run()
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPREMOTE_CLOSEALLWINDOWS - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "Close All windows for IT Reset", "CO_colDisconnect")
            Catch
                Err.Clear()
            End Try
        End Sub

        ''' <summary>
        ''' Closes the journal entry form if it is open, after the same half-second pause and
        ''' message pump used by the other close handlers. Unlike the comment and SOP handlers, no
        ''' OK or Save validation is run first.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_CloseJE(ByRef CO_cmd As TGPCommand)
            Try
                Threading.Thread.Sleep(500)
                Application.DoEvents()
                If CO_advTitaniumGP_TitaniumGP.CO_tn_frmJE.IsOpen Then
                    CO_advTitaniumGP_TitaniumGP.CO_tn_frmJE.Close()
                End If

                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPRemote_CloseJournalEntries - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "closing Journal Entry for IT Reset", "closing Journal Entry for IT Reset")

            Catch
                Err.Clear()
            End Try
        End Sub

        ''' <summary>
        ''' Acknowledges a YesSessionListening message by setting Processed on the command passed in
        ''' and logging; errors are cleared.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_SessionListening(ByRef CO_cmd As TGPCommand)
            Try

                Threading.Thread.Sleep(500)
                Application.DoEvents()

                CO_cmd.Processed = True
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPRemote_Receive_SessionListening - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "Session Listening", "Session Listening")
            Catch
                Err.Clear()
            End Try
        End Sub

        Public Shared Sub CO_TGPRemote_TurnOn_RemoteControl()
            Try
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Refreshes the tray menu entry whose text contains "TGP Remote Control". It shows Disable
        ''' with a green flag when remote control is loaded, or Enable with a white flag when it is
        ''' not. It then schedules the day-close timer through CO_SetDayClose with normal day
        ''' checking. Errors show a red message box with error code 450.
        ''' </summary>
        Public Shared Sub CO_TurnOnRemoteControl()
            Dim CO_sCmd As SqlClient.SqlCommand

            Dim CO_TSItem As System.Windows.Forms.ToolStripMenuItem

            Dim CO_tmpObj As Object

            CO_sCmd = New SqlClient.SqlCommand
            CO_TSItem = New System.Windows.Forms.ToolStripMenuItem()
            Dim CO_ex As Exception
            CO_ex = Nothing

            Try

                ' CO_advTitaniumGP_TitaniumGP.CO_NotificationMenu is the "MenuStrip" object.

                For Each CO_tmpObj In CO_advTitaniumGP_TitaniumGP.CO_NotificationMenu.Items

                    ' GetType Is compares exact types, so separators and any type derived from
                    ' ToolStripMenuItem are skipped.
                    If CO_tmpObj.GetType Is GetType(System.Windows.Forms.ToolStripMenuItem) Then
                        ' we want this one
                    Else
                        Continue For
                    End If

                    CO_TSItem = CType(CO_tmpObj, System.Windows.Forms.ToolStripMenuItem)

                    If CO_TSItem.Text.Contains("TGP Remote Control") Then

                        If CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlLoaded = True Then
                            CO_TSItem.Text = "Disable TGP Remote Control"
                            CO_TSItem.Image = My.Resources.tab_flag_green
                        Else
                            CO_TSItem.Text = "Enable TGP Remote Control"
                            CO_TSItem.Image = My.Resources.tab_flag_white
                        End If

                    End If

                Next

                CO_SetDayClose()

            Catch ex As Exception
                CO_ex = ex
                Dim result As Boolean
                result = CO_advTitaniumGP_TitaniumGP.CO_advMessage("There is a problem with the Remote Connection - Error Code 450" & vbCrLf & ex.Message, "TGP Debug", , , , System.Drawing.Color.Red, "Error Signal")

            End Try

        End Sub

        ''' <summary>
        ''' Refreshes the same tray menu entry, disables the day-close timer, deletes this
        ''' computer's qrySession row for the current user and SQL session, and then clears
        ''' CO_TGPRemoteControlLoaded. The menu text is chosen from the flag's value before it is
        ''' cleared. If the delete throws, the flag stays set.
        ''' </summary>
        Public Shared Sub CO_TurnOffRemoteControl()
            Dim CO_sCmdString As String
            Dim CO_ex As Exception

            Dim item As ToolStripItem

            Try

                ' Iterates the items as ToolStripItem, so any item whose text contains the phrase
                ' is updated, not only menu items.
                For Each item In CO_advTitaniumGP_TitaniumGP.CO_NotificationMenu.Items

                    If item.Text.Contains("TGP Remote Control") Then
                        If CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlLoaded = True Then
                            item.Text = "Disable TGP Remote Control"
                            item.Image = My.Resources.tab_flag_green
                        Else
                            item.Text = "Enable TGP Remote Control"
                            item.Image = My.Resources.tab_flag_white
                        End If
                    End If

                Next

                ' The tmrDayClose timer need to be off if the user turns off remote control
                CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Enabled = False

                ' Computer name and user id are quoted as strings, while the SQL session id is
                ' numeric and unquoted. The statement text is logged before it runs.
                CO_sCmdString = "delete from " & "qryTimeSavers" & "..qrySession where qryComputer= " & "'" & My.Computer.Name.ToString & "'" & " and qryUserID = " & "'" & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString & "'" & " and sql_session_id= " & Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString
                Call CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_sCmdString, "TGP Debug", "", "")
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
                Dim CO_sCmd As New SqlClient.SqlCommand(CO_sCmdString, CO_advTitaniumGP_TitaniumGP.CO_sConn)
                CO_sCmd.ExecuteNonQuery()
                CO_sCmd.Dispose()
                CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlLoaded = False

            Catch ex As Exception
                CO_ex = ex
            End Try

        End Sub

        ''' <summary>
        ''' When the feature flag is on, binds a UDP socket on every local address at
        ''' CO_TGPUserPort. For each datagram it decodes ASCII, passes the text through CO_DecData,
        ''' and queues the result with CO_GetRemoteControlDataUDP. Receive blocks indefinitely, so
        ''' this has to run on its own thread. It returns only after a socket or other error, which
        ''' is logged.
        ''' </summary>
        Public Shared Sub CO_TGPMessenger_serverThread()
            Dim iLocalEP As IPEndPoint
            Dim iUDPClient As UdpClient

            Dim iBufferArray() As Byte
            Dim iReceivedText As String

            Try

                If CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl Then

                Else
                    Exit Sub
                End If

                Try
                    iUDPClient = New UdpClient
                    iLocalEP = New IPEndPoint(System.Net.IPAddress.Any, CO_advTitaniumGP_TitaniumGP.CO_TGPUserPort)
                    iUDPClient = New UdpClient
                    ' ExclusiveAddressUse and ReuseAddress take effect only if set before Bind.
                    ' Together they allow another socket on this machine to bind the same port.
                    iUDPClient.ExclusiveAddressUse = False
                    iUDPClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)

                    iUDPClient.Client.Bind(iLocalEP)

                    While True

                        ' Receive blocks until a datagram arrives and writes the sender's endpoint
                        ' into iLocalEP. The socket is already bound, so this does not move the
                        ' listening port.
                        iBufferArray = iUDPClient.Receive(iLocalEP)

                        ' ASCII matches the encoding CO_TGPRemote_SendUDP uses for the payload;
                        ' any byte above 127 decodes as "?".
                        iReceivedText = System.Text.Encoding.ASCII.GetString(iBufferArray)
                        iReceivedText = CO_advTitaniumGP_tgpFunctions.CO_DecData(iReceivedText)
                        CO_GetRemoteControlDataUDP(iReceivedText)

                    End While
                Catch iSocketException As SocketException
                    CO_advTitaniumGP_TitaniumGP.CO_advLogging("error", "TGP Messenger ServerThread", "Socket Error", iSocketException.Message)
                Catch iException As Exception
                    CO_advTitaniumGP_TitaniumGP.CO_advLogging("error", "TGP Messenger ServerThread", "General Error", iException.Message)
                End Try
            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' For every process named "Dynamics", lists its visible, titled top-level windows and
        ''' reads visibility and placement state for those matching the title filters. It then marks
        ''' the command processed and logs. Errors are swallowed.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_GetWindowList(ByRef CO_cmd As TGPCommand)
            Dim CO_sWindowText As System.Text.StringBuilder
            Dim CO_bisVisible As Boolean
            Dim CO_sStatus As String
            Dim CO_openWindowCells As IDictionary(Of IntPtr, String)
            Dim CO_ex As Exception

            Try
                Threading.Thread.Sleep(500)
                Application.DoEvents()

                CO_bisVisible = False
                CO_sStatus = ""
                CO_sWindowText = New System.Text.StringBuilder

                For Each CO_gpProcess As Process In Process.GetProcessesByName("Dynamics")
                    ' First, get and populate the list of Windows.
                    CO_openWindowCells = CO_GetOpenWindowsFromPID(CO_gpProcess.Id)

                    For Each kvp As KeyValuePair(Of IntPtr, String) In CO_openWindowCells
                        ' Titles matching none of the three filters are skipped. The Contains test
                        ' uses the raw title, while the two exact comparisons trim it first.
                        If kvp.Value.Contains("Orion") Or kvp.Value.Trim = "Dynamics GP" Or kvp.Value.Trim = "MainControl" Then
                        Else
                            Continue For
                        End If

                        CO_bisVisible = CO_IsWindowVisible(kvp.Key)
                        CO_sStatus = CO_GetWindowStatus(kvp.Key)

                        Dim CO_tmp As Integer = CO_GetWindowText(kvp.Key, CO_sWindowText, CO_sWindowText.Length)
                    Next

                Next

                CO_cmd.Processed = True
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPRemote_GetWindowList - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "Get Window List", "Get Window List")

            Catch ex As Exception
                CO_ex = ex
                Err.Clear()
            End Try
        End Sub

        Public Shared Sub CO_TGPRemote_Receive_ReceiveWindowList(ByRef CO_cmd As TGPCommand)
            Dim CO_sMessage As String
            Dim CO_ex As Exception
            Try

                CO_sMessage = ""
                Threading.Thread.Sleep(500)
                Application.DoEvents()

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sMessage, "Open Windows Response", 3, , , , "TGP Remote ")

            Catch ex As Exception
                CO_ex = ex
                Err.Clear()
            End Try
        End Sub

        ''' <summary>
        ''' Closes SOP windows from subsidiary to parent. Each open subsidiary entry window gets its
        ''' OK or Save button validation run and is then closed; note windows are closed without
        ''' validation. Finally the main SOP entry and batch entry are saved where required and
        ''' closed. Any exception stops the sequence and shows a message box with its text.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_CloseSOP(ByRef CO_cmd As TGPCommand)
            Dim CO_GPOpen As Boolean
            Dim CO_strMess As String
            Dim CO_ex As Exception
            ' see if any SOP Windows are open
            CO_GPOpen = True
            CO_strMess = ""
            Try
                If Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinQuantityEntry.IvBinQuantityEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinQuantityEntry.IvBinQuantityEntry.OkButtonK.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinQuantityEntry.IvBinQuantityEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopSerialEntry.SopSerialEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopSerialEntry.SopSerialEntry.OkButtonK.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopSerialEntry.SopSerialEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopLotEntry.SopLotEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLotEntry.SopLotEntry.OkButtonK.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLotEntry.SopLotEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemTaxEntry.SopLineItemTaxEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemTaxEntry.SopLineItemTaxEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemTaxEntry.SopLineItemTaxEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemDistributionEntry.SopLineItemDistributionEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemDistributionEntry.SopLineItemDistributionEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemDistributionEntry.SopLineItemDistributionEntry.Close()
                End If

                ' This window is checked a second time, so if it is still open after the first
                ' Close it gets another validation and close.
                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemDistributionEntry.SopLineItemDistributionEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemDistributionEntry.SopLineItemDistributionEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopLineItemDistributionEntry.SopLineItemDistributionEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopMarkdownEntry.SopMarkdownEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopMarkdownEntry.SopMarkdownEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopMarkdownEntry.SopMarkdownEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopCommentEntry.SopCommentEntry.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopCommentEntry.SopCommentEntry.OkButtonK.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopCommentEntry.SopCommentEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopAddressEntry.SopAddressEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopAddressEntry.SopAddressEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopAddressEntry.SopAddressEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopItemDetail.SopItemDetail.IsOpen Then
                    CO_GPOpen = True
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopItemDetail.SopItemDetail.SaveButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopItemDetail.SopItemDetail.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopTaxScheduleEntry.SopTaxScheduleEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopTaxScheduleEntry.SopTaxScheduleEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopTaxScheduleEntry.SopTaxScheduleEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopSummaryTaxEntry.SopSummaryTaxEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopSummaryTaxEntry.SopSummaryTaxEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopSummaryTaxEntry.SopSummaryTaxEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopPaymentEntry.SopPaymentEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopPaymentEntry.SopPaymentEntry.OkButtonK.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopPaymentEntry.SopPaymentEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopEmailDetailEntry.EmailDetailEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopEmailDetailEntry.EmailDetailEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopEmailDetailEntry.EmailDetailEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopEntry.SopPaymentTermsEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopEntry.SopPaymentTermsEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopEntry.SopPaymentTermsEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopTradeDiscountEntry.SopTradeDiscountEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopTradeDiscountEntry.SopTradeDiscountEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopTradeDiscountEntry.SopTradeDiscountEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopDateEntry.SopDateEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopDateEntry.SopDateEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopDateEntry.SopDateEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.McExchangeRateEntry.McEuroExchangeRateEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.McExchangeRateEntry.McEuroExchangeRateEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.McExchangeRateEntry.McEuroExchangeRateEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.McExchangeRateEntry.McExchangeRateEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.McExchangeRateEntry.McExchangeRateEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.McExchangeRateEntry.McExchangeRateEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopDocumentDetailEntry.SopDocumentDetailEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopDocumentDetailEntry.SopDocumentDetailEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopDocumentDetailEntry.SopDocumentDetailEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopCustomerDetailEntry.SopCustomerDetailEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopCustomerDetailEntry.SopCustomerDetailEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopCustomerDetailEntry.SopCustomerDetailEntry.Close()
                End If
                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopUserDefinedFieldEntry.SopUserDefinedFieldEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopUserDefinedFieldEntry.SopUserDefinedFieldEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopUserDefinedFieldEntry.SopUserDefinedFieldEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopProcessHoldsEntry.SopProcessHoldsEntry.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopProcessHoldsEntry.SopProcessHoldsEntry.OkButton.RunValidate()
                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopProcessHoldsEntry.SopProcessHoldsEntry.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote1.FormNote1.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote1.FormNote1.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote2.FormNote2.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote2.FormNote2.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote3.FormNote3.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote3.FormNote3.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote4.FormNote4.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote4.FormNote4.Close()
                End If

                If Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote5.FormNote5.IsOpen Then
                    Microsoft.Dexterity.Applications.Dynamics.Forms.FormNote5.FormNote5.Close()
                End If

                ' SopEntry is handled after its subsidiary windows, so those are already closed
                ' when it saves and closes.
                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopEntry.SopEntry.IsOpen Then
                    If Microsoft.Dexterity.Applications.Dynamics.Forms.SopEntry.SopEntry.IsChanged Or CO_GPOpen Then
                        Microsoft.Dexterity.Applications.Dynamics.Forms.SopEntry.SopEntry.SaveButton.RunValidate()
                    End If

                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopEntry.SopEntry.Close()
                End If

                ' The batch window is saved only when IsChanged reports edits; it is closed either
                ' way.
                If Microsoft.Dexterity.Applications.Dynamics.Forms.SopBatchEntry.SopBatchEntry.IsOpen Then
                    If Microsoft.Dexterity.Applications.Dynamics.Forms.SopBatchEntry.SopBatchEntry.IsChanged Then
                        Microsoft.Dexterity.Applications.Dynamics.Forms.SopBatchEntry.SopBatchEntry.SaveButton.RunValidate()
                    End If

                    Microsoft.Dexterity.Applications.Dynamics.Forms.SopBatchEntry.SopBatchEntry.Close()
                End If

                CO_cmd.Processed = True

                Threading.Thread.Sleep(1000)

                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPREMOTE_CLOSESOP - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "Closing SOP for IT Reset", "Closing SOP for IT Reset")
            Catch ex As Exception
                CO_ex = ex
                CO_strMess = ex.Message

                Dim result As DialogResult = MessageBox.Show(CO_strMess, "Remote Control Response to CloseSOP")
                Err.Clear()
            End Try
        End Sub

        ''' <summary>
        ''' Answers a SendIAmAlive probe with YesIamListening addressed back to the sender. The
        ''' reply's To fields take the probe's From id, IP and SQL session id, and its From fields
        ''' describe this session. Sending goes through CO_TGPRemote_SendUDP, which adds the
        ''' remaining state fields and may decline to send.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_IAmAlive(ByRef CO_cmd As TGPCommand)

            Dim CO_TGPCommand As New TGPCommand
            Dim CO_sw As StringWriter
            Dim CO_ex As Exception

            Try
                CO_sw = New StringWriter

                CO_TGPCommand.FromID = Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim
                CO_TGPCommand.ToID = CO_cmd.FromID
                CO_TGPCommand.FromIPAddress = CO_advTitaniumGP_tgpFunctions.CO_GetIPv4Address("")
                CO_TGPCommand.ToIPAddress = CO_cmd.FromIPAddress
                CO_TGPCommand.FromSQLSessionID = Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim
                CO_TGPCommand.ToSQLSessionID = CO_cmd.FromSQLSessionID
                CO_TGPCommand.IdleTime = CO_advTitaniumGP_TitaniumGP.CO_IdleTime
                CO_TGPCommand.CompanyID = Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim
                CO_TGPCommand.InterID = Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim
                CO_TGPCommand.Processed = False
                CO_TGPCommand.Message = ""
                CO_TGPCommand.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
                CO_TGPCommand.RowID = 1
                CO_TGPCommand.Command = "YesIamListening"

                CO_TGPRemote_SendUDP(CO_TGPCommand)
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPREMOTE_RECEIVE_IAMALIVE - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "Received I Am Alive", "Received I Am Alive")

            Catch ex As Exception
                CO_ex = ex
                Err.Clear()
            End Try
            ' receive GOT the request is a computer alive

        End Sub

        ''' <summary>
        ''' Updates the activity grid on the config form from a YesIamListening reply, provided that
        ''' form exists and is not disposed. The first row whose column 1 equals the sender's SQL
        ''' session id and whose column 6 equals its FromID receives the connected image, the
        ''' Disconnect and CloseGP buttons, and the machine details from the reply. The command is
        ''' marked processed even when no row matches.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_Receive_YesListening(ByRef CO_cmd As TGPCommand)

            Dim CO_disconnectCell As New DataGridViewButtonCell
            Dim CO_closeGPCell As New DataGridViewButtonCell
            Dim CO_linkCell As New DataGridViewImageCell

            Dim CO_dgvr As DataGridViewRow
            Dim CO_ex As Exception
            Try

                If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig Is Nothing Then

                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.IsDisposed Then

                    Else
                        For Each CO_dgvr In CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.CO_dgvActivity.Rows

                            ' Rows with an empty key cell are skipped. Value.ToString on a null
                            ' cell in column 6 throws, and the catch then ends the whole update.
                            If Not String.IsNullOrEmpty(CStr(CO_dgvr.Cells(1).Value)) And Not String.IsNullOrEmpty(CO_dgvr.Cells(6).Value.ToString) Then
                                If CO_dgvr.Cells(1).Value = CO_cmd.FromSQLSessionID And CO_dgvr.Cells(6).Value = CO_cmd.FromID Then
                                    ' Each optional column is looked up by name only when present,
                                    ' so grids lacking some of these columns still get the rest.
                                    If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.CO_dgvActivity.Columns.Contains("CO_colLink") Then
                                        CO_linkCell = CType(CO_dgvr.Cells("CO_colLink"), DataGridViewImageCell)
                                        CO_linkCell.Value = My.Resources.Connected
                                        CO_linkCell.ImageLayout = DataGridViewImageCellLayout.Zoom
                                    End If

                                    If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.CO_dgvActivity.Columns.Contains("CO_colDisconnect") Then
                                        CO_disconnectCell = CType(CO_dgvr.Cells("CO_colDisconnect"), DataGridViewButtonCell)
                                        CO_dgvr.Cells("CO_colDisconnect").Value = "Disconnect"
                                        CO_disconnectCell.Value = "Disconnect"

                                        CO_disconnectCell.FlatStyle = FlatStyle.Flat
                                        CO_disconnectCell.UseColumnTextForButtonValue = True
                                    End If

                                    If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.CO_dgvActivity.Columns.Contains("CO_colCloseGP") Then
                                        CO_closeGPCell = CType(CO_dgvr.Cells("CO_colCloseGP"), DataGridViewButtonCell)
                                        CO_closeGPCell.Value = "CloseGP"
                                        CO_closeGPCell.ErrorText = ""
                                        CO_closeGPCell.FlatStyle = FlatStyle.Flat
                                    End If

                                    ' Idle time is written only into an empty cell, so a value
                                    ' already shown is kept on later replies.
                                    If CO_cmd.IdleTime.Trim <> "" And CO_dgvr.Cells("CO_colIdleTime").Value.ToString.Trim = "" Then
                                        CO_dgvr.Cells("CO_colIdleTime").Value = CO_cmd.IdleTime
                                    End If
                                    CO_dgvr.Cells("ComputerIP").Value = CO_cmd.IPAddress
                                    CO_dgvr.Cells("ComputerName").Value = CO_cmd.ComputerName
                                    CO_dgvr.Cells("RemoteSession").Value = CO_cmd.RemoteSession
                                    CO_dgvr.Cells("RemoteDisconnected").Value = CO_cmd.RemoteDisconnected

                                    ' SessionLocked and Version are copied only when present, so a
                                    ' reply without them leaves the existing cell text unchanged.
                                    If CO_cmd.SessionLocked Is Nothing Then
                                    Else
                                        CO_dgvr.Cells("SessionLocked").Value = CO_cmd.SessionLocked
                                    End If

                                    If CO_cmd.Version Is Nothing Then
                                    Else
                                        CO_dgvr.Cells("TGPVersion").Value = CO_cmd.Version
                                    End If

                                    Exit For
                                End If
                            End If

                        Next
                    End If

                End If

                CO_cmd.Processed = True
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "TGPREMOTE_RECEIVE_YESLISTENING - " & My.Computer.Name.ToString & " - " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim, "Received Yes Listening", "Received Yes Listening")
            Catch ex As Exception
                CO_ex = ex
                Err.Clear()
            End Try
        End Sub

        ''' <summary>
        ''' Sends one command by UDP when remote control is enabled and CO_ValidateTGPCommand
        ''' accepts it. It stamps the command with this machine's IP, idle time, company, timestamp
        ''' and session state, then serializes it to XML and prefixes "TGPCommand". The text is
        ''' passed through CO_EncData and sent as ASCII bytes, the form CO_TGPMessenger_serverThread
        ''' and CO_GetRemoteControlDataUDP read back. Send errors are logged with the XML.
        ''' </summary>
        Public Shared Sub CO_TGPRemote_SendUDP(ByRef CO_TGPCommand As TGPCommand)
            Dim CO_stringWriter As StringWriter
            Dim CO_sampleSerializer As XmlSerializer

            Dim CO_message() As Byte
            Dim CO_str As String
            Dim CO_strPort As String

            Dim CO_udpClient As UdpClient

            Dim CO_ex As Exception
            Try

                CO_stringWriter = New System.IO.StringWriter

                If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled Then
                    CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "Sending Commands " & My.Computer.Name, CO_TGPCommand.Command, "")
                    CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("TGP", "Sending Commands " & My.Computer.Name & " Command: " & CO_TGPCommand.Command, "TGP Debug")
                End If

                Try
                    If CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlEnabled Then
                        If CO_ValidateTGPCommand(CO_TGPCommand) Then

                            CO_TGPCommand.IPAddress = CO_advTitaniumGP_tgpFunctions.CO_GetIPv4Address("")
                            CO_TGPCommand.IdleTime = CO_advTitaniumGP_TitaniumGP.CO_IdleTime
                            CO_TGPCommand.CompanyID = Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim
                            CO_TGPCommand.InterID = Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim
                            CO_TGPCommand.TimeStamp = Date.Now.ToString & " " & Date.Now.Millisecond.ToString.Trim & " Milliseconds"
                            ' IIf returns Object, so each flag is stored as the string "True" or
                            ' "False"; the receiving grid copies that text into its cells.
                            CO_TGPCommand.RemoteSession = IIf(System.Windows.Forms.SystemInformation.TerminalServerSession, "True", "False")
                            CO_TGPCommand.RemoteDisconnected = IIf(CO_advTitaniumGP_TitaniumGP.CO_AmIDisconnected, "True", "False")
                            CO_TGPCommand.SessionLocked = IIf(CO_advTitaniumGP_TitaniumGP.CO_AmILocked, "True", "False")
                            CO_TGPCommand.ComputerName = My.Computer.Name.Trim

                            CO_sampleSerializer = New XmlSerializer(CO_TGPCommand.GetType)

                            CO_sampleSerializer.Serialize(CO_stringWriter, CO_TGPCommand)
                            CO_str = CO_TGPCommand.ToIPAddress

                            ' The target port is CO_mainPort plus the numeric value of the target
                            ' SQL session id, so sessions with different ids get different ports.
                            ' Example: session id "42" sends to CO_mainPort + 42, while a
                            ' non-numeric id gives Val 0 and the base port.
                            CO_strPort = (CO_mainPort + Val(CO_TGPCommand.ToSQLSessionID)).ToString.Trim

                            CO_udpClient = New UdpClient()

                            ' Connect on a UDP client only fixes the default destination. No
                            ' handshake takes place, so an unreachable target does not fail here.
                            CO_udpClient.Connect(CO_str, CInt(Val(CO_strPort)))
                            ' Sends a message to the host to which you have connected.
                            CO_message = System.Text.Encoding.ASCII.GetBytes(CO_advTitaniumGP_tgpFunctions.CO_EncData("TGPCommand" & CO_stringWriter.ToString))

                            CO_udpClient.Send(CO_message, CO_message.Length)
                            CO_udpClient.Close()

                            ' Marked processed after a successful send, so passing the same
                            ' command again is rejected by CO_ValidateTGPCommand. Because the
                            ' parameter is ByRef, the caller's variable sees the change.
                            CO_TGPCommand.Processed = True
                        End If
                    End If

                Catch ex As Exception
                    CO_ex = ex
                    CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP", "Error Sending UDP Command", CO_stringWriter.ToString, CO_ex.Message)

                    Err.Clear()
                End Try

            Catch
                Throw
            End Try
        End Sub

        Public Shared Sub CO_TGPRemote_Send_GetWindowList(ByRef CO_CmdToSend As TGPCommand)
            Dim CO_sCmd As SqlClient.SqlCommand
            Dim CO_ex As Exception

            Try
                CO_sCmd = New SqlClient.SqlCommand

                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

                CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                Try
                    If CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlEnabled Then
                    End If
                Catch ex As Exception
                    CO_ex = ex
                    Err.Clear()
                End Try
            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Rejects a command addressed to this same machine and SQL session, which would come back
        ''' to the sender, and a command already marked processed; anything else is accepted. Both
        ''' target fields must match for the first test, so the same session id on a different IP
        ''' passes.
        ''' </summary>
        Public Shared Function CO_ValidateTGPCommand(ByRef CO_TGPCommand As TGPCommand) As Boolean
            Dim CO_fTGPCommandIsGood As Boolean

            Try
                CO_fTGPCommandIsGood = True

                If CO_TGPCommand.ToIPAddress = CO_advTitaniumGP_tgpFunctions.CO_GetIPv4Address("") And CO_TGPCommand.ToSQLSessionID = Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim Then
                    CO_fTGPCommandIsGood = False
                End If

                If CO_TGPCommand.Processed Then
                    CO_fTGPCommandIsGood = False
                End If

                Return CO_fTGPCommandIsGood
            Catch
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Collects the direct children of a window: the first child from GetWindow with 5, then
        ''' each next sibling with 2, until a zero handle is returned. It returns Nothing when there
        ''' are no children, and on an error it returns the handles gathered so far.
        ''' </summary>
        Public Shared Function CO_GetWindows(ByVal CO_ParenthWnd As IntPtr) As IntPtr()
            Dim CO_hWndChild As IntPtr
            Dim CO_i As Integer
            Dim CO_hWnds() As IntPtr
            Dim CO_result() As IntPtr
            Dim CO_ex As Exception

            CO_hWnds = Nothing
            Try
                ' Get first window.
                CO_hWndChild = CO_GetWindow(CO_ParenthWnd, 5)

                While Not CO_hWndChild.Equals(IntPtr.Zero)
                    ' ReDim Preserve grows the array by one element per window, copying it each
                    ' time. For three children the array passes through sizes 1, 2 and 3.
                    ReDim Preserve CO_hWnds(CO_i)
                    CO_hWnds(CO_i) = CO_hWndChild

                    CO_hWndChild = CO_GetWindow(CO_hWndChild, 2)

                    CO_i = CO_i + 1
                End While

                CO_result = CO_hWnds
            Catch ex As Exception
                CO_ex = ex
                CO_result = CO_hWnds
            End Try

            Return CO_result
        End Function

        ''' <summary>
        ''' Returns a window's title. It returns Nothing for a handle that is not positive or a
        ''' window with no text, and an empty string if a call throws.
        ''' </summary>
        Public Shared Function CO_GetText(ByVal CO_hWnd As IntPtr) As String
            ' Allocate correct string length first.
            Dim CO_length As Integer
            Dim CO_Builder As StringBuilder
            Dim CO_ex As Exception

            Try
                ' ToInt32 throws OverflowException for a handle beyond the 32-bit range in a
                ' 64-bit process; that case is caught and returns "".
                If CO_hWnd.ToInt32 > 0 Then
                Else
                    Return Nothing
                End If

                CO_length = CO_GetWindowTextLength(CO_hWnd)

                If CO_length = 0 Then
                    Return Nothing
                End If

                ' One extra character of capacity leaves room for the terminating null, so a
                ' five-character title is read in full with capacity six.
                CO_Builder = New StringBuilder("", CO_length + 1)

                CO_GetWindowText(CO_hWnd, CO_Builder, CO_Builder.Capacity)

                Return CO_Builder.ToString()
            Catch ex As Exception
                CO_ex = ex
                Err.Clear()
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' EnumWindows callback. It records a window in CO_dictWindows only if the window is not
        ''' the shell window, is visible, has a title, and belongs to CO_currentProcessID. Returning
        ''' True continues the enumeration. On an error, such as adding a handle already in the
        ''' dictionary, it returns False and enumeration stops with what has been collected.
        ''' </summary>
        Private Shared Function CO_enumWindowsInternal(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Boolean
            Dim CO_ex As Exception
            'If first parameter is equal to the shell window, skipping
            Try
                If hWnd = CO_hShellWindow Then
                Else
                    ' is visible
                    If CO_IsWindowVisible(hWnd) = False Then
                        Return True
                    End If
                    Dim CO_length As Integer = CO_GetWindowTextLength(hWnd)

                    If CO_length = 0 Then
                        Return True
                    End If

                    Dim CO_pID As UInteger
                    ' The return value, the thread id, is ignored; only the process id written
                    ' into CO_pID is used.
                    CO_GetWindowThreadProcessId(hWnd, CO_pID)

                    If CO_pID <> CO_currentProcessID Then
                        Return True
                    End If

                    Dim CO_builder As New StringBuilder(CO_length)

                    ' Passing length+1 leaves room for the terminating null, so a title of exactly
                    ' CO_length characters is copied without being cut short.
                    CO_GetWindowText(hWnd, CO_builder, CO_length + 1)
                    CO_dictWindows.Add(hWnd, CO_builder.ToString())
                End If
                Return True
            Catch ex As Exception
                CO_ex = ex
                Err.Clear()
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Reads the window's placement and reports showCmd 2 as "S_SHOWMINIMIZED", 3 as
        ''' "S_SHOWMaximized" and 1 as "S_SHOWNORMAL". Any other value, or an error, gives an empty
        ''' string.
        ''' </summary>
        Public Shared Function CO_GetWindowStatus(ByVal CO_hWnd As IntPtr) As String
            Dim CO_tmpStatus As Integer
            Dim CO_result As String
            Dim CO_status As String
            Dim CO_ex As Exception

            Dim tWindowPlacement1 As WINDOWPLACEMENTa

            Try
                CO_result = ""

                ' this is needed for the showCmd Member.
                tWindowPlacement1.CO_length = Len(tWindowPlacement1)

                ' CType to Integer throws for a handle beyond 32 bits; the catch then returns "".
                CO_tmpStatus = CO_GetWindowPlacement(CType(CO_hWnd, Integer), tWindowPlacement1)

                If tWindowPlacement1.CO_showCmd = 2 Then
                    CO_result = "S_SHOWMINIMIZED"
                ElseIf tWindowPlacement1.CO_showCmd = 3 Then
                    CO_result = "S_SHOWMaximized"
                ElseIf tWindowPlacement1.CO_showCmd = 1 Then
                    CO_result = "S_SHOWNORMAL"
                End If
                CO_status = CO_result
            Catch ex As Exception
                CO_ex = ex
                CO_status = ""
            End Try

            Return CO_status
        End Function

        ''' <summary>
        ''' Clears the shared dictionary, stores the target process id for the callback, and
        ''' enumerates all top-level windows synchronously. The returned dictionary is the shared
        ''' instance and is overwritten by the next call. The delegate only needs to live for this
        ''' call, because EnumWindows does not return until enumeration ends.
        ''' </summary>
        Public Shared Function CO_GetOpenWindowsFromPID(ByVal processId As Int32) As IDictionary(Of IntPtr, String)
            Dim CO_ex As Exception
            Try
                CO_dictWindows.Clear()
                CO_currentProcessID = processId
                Dim CO_result As Boolean = CO_EnumWindows(New CO_EnumDelegate(AddressOf CO_enumWindowsInternal), 0)

                Return CO_dictWindows
            Catch ex As Exception
                CO_ex = ex
                Return CO_dictWindows
            End Try
        End Function

        ''' <summary>
        ''' Schedules CO_tmrDayClose for the configured close time today. The day-close days setting
        ''' is read as a string of flag characters: positions 0 to 6 are Monday to Sunday, position
        ''' 10 is the first business days of the month, and position 11 is the last business day. If
        ''' today qualifies, or bNoChecking is True, and the configured hour and minute are valid
        ''' and still ahead, the timer is restarted.
        ''' </summary>
        Public Shared Sub CO_SetDayClose(Optional ByVal bNoChecking As Boolean = False)
            Dim CO_sDayCloseDays As String = ""
            Dim CO_sDayCloseHour As String = ""
            Dim CO_sDayCloseMinutes As String = ""
            Dim CO_sDayCloseFirstDayOnly As String = ""
            Dim CO_sDBDCBD As String = ""

            Try
                CO_sDayCloseDays = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Day Close To Value", "FValue", "", "")
                CO_sDayCloseHour = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Day Close Hour Value", "FValue", "", "")
                CO_sDayCloseMinutes = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Day Close Minutes Value", "FValue", "", "")
                CO_sDayCloseFirstDayOnly = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Day Close First Day Only", "FValue", "", "")

                Try
                    ' Each one-character Substring is converted to Boolean for the comparison, so
                    ' "1" or any other non-zero digit counts as True and "0" as False. VB's Or
                    ' evaluates every operand, so the string needs at least twelve characters even
                    ' when bNoChecking is True. A shorter or empty value throws, the error is
                    ' logged, and the timer is left as it was.
                    If (bNoChecking Or (Today.DayOfWeek = DayOfWeek.Monday And CO_sDayCloseDays.Substring(0, 1) = True) Or (Today.DayOfWeek = DayOfWeek.Tuesday And CO_sDayCloseDays.Substring(1, 1) = True) Or (Today.DayOfWeek = DayOfWeek.Wednesday And CO_sDayCloseDays.Substring(2, 1) = True) Or (Today.DayOfWeek = DayOfWeek.Thursday And CO_sDayCloseDays.Substring(3, 1) = True) Or (Today.DayOfWeek = DayOfWeek.Friday And CO_sDayCloseDays.Substring(4, 1) = True) Or (Today.DayOfWeek = DayOfWeek.Saturday And CO_sDayCloseDays.Substring(5, 1) = True) Or (Today.DayOfWeek = DayOfWeek.Sunday And CO_sDayCloseDays.Substring(6, 1) = True) Or (CO_IsLastBusinessDay() And CO_sDayCloseDays.Substring(11, 1) = True) Or (CO_IsFirst3BusinessDays() And CO_sDayCloseDays.Substring(10, 1) = True)) Then

                        Dim CO_moment As Date
                        Dim CO_tsRemain As System.TimeSpan

                        ' Val returns 0 for non-numeric text, so an empty or invalid hour or
                        ' minute gives midnight. Midnight is already past, so the timer is
                        ' skipped.
                        If (((Val(CO_sDayCloseHour) >= 0 And Val(CO_sDayCloseHour) <= 23) And (Val(CO_sDayCloseMinutes) >= 0 And Val(CO_sDayCloseMinutes) <= 59))) Then
                            CO_moment = Today.AddHours(Val(CO_sDayCloseHour)).AddMinutes(Val(CO_sDayCloseMinutes))
                            CO_tsRemain = CO_moment - Now
                            ' Only a time still in the future restarts the timer. Once today's
                            ' close time has passed, the timer's state is left unchanged.
                            If CO_tsRemain.TotalSeconds > 0 Then
                                ' Disabling before changing Interval and then enabling again
                                ' restarts the countdown from now.
                                CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Enabled = False
                                If bNoChecking Then
                                    ' With bNoChecking the timer fires after a fixed 30000 * 120 =
                                    ' 3,600,000 ms, one hour, rather than at the configured time.
                                    ' The configured time must still be ahead for this branch to
                                    ' run.
                                    CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Interval = 30000 * 120
                                Else
                                    ' Otherwise the interval is the remaining time in
                                    ' milliseconds. Example: a close time of 17:30 with the time
                                    ' now 15:00 gives 9,000 seconds, an interval of 9,000,000.
                                    ' Anything under 24 hours stays well below Int32.MaxValue.
                                    CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Interval = CInt(CO_tsRemain.TotalSeconds * 1000)
                                End If
                                CO_advTitaniumGP_TitaniumGP.CO_tmrDayClose.Enabled = True
                            End If
                        End If
                    End If
                Catch ex As Exception
                    CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP Error", "CO_SetDayClose - ", "Setting Day Close Timer for This Computer " & My.Computer.Name.ToString.Trim, ex.Message)
                End Try

            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' True while today falls on or before the cutoff day of the current month. The cutoff is
        ''' the 3rd when the month starts on Monday or Saturday, the 2nd when it starts on Sunday,
        ''' and the 1st otherwise. Example: a month starting on Saturday has its cutoff on Monday
        ''' the 3rd, so the 1st to the 3rd qualify. Errors are logged and return False.
        ''' </summary>
        Public Shared Function CO_IsFirst3BusinessDays() As Boolean
            Dim CO_result As Boolean
            Dim CO_cutoffDay As Date
            Dim CO_firstOfMonth As Date
            Dim CO_ex As Exception

            Try
                CO_firstOfMonth = New DateTime(Today.Year, Today.Month, 1)

                If CO_firstOfMonth.DayOfWeek = DayOfWeek.Monday Then
                    CO_cutoffDay = CO_firstOfMonth.AddDays(2)
                ElseIf CO_firstOfMonth.DayOfWeek = DayOfWeek.Saturday Then
                    CO_cutoffDay = CO_firstOfMonth.AddDays(2)
                ElseIf CO_firstOfMonth.DayOfWeek = DayOfWeek.Sunday Then
                    CO_cutoffDay = CO_firstOfMonth.AddDays(1)
                Else
                    CO_cutoffDay = CO_firstOfMonth
                End If

                ' Month and year are compared as well, though the cutoff never leaves the current
                ' month since it is at most two days after the 1st.
                CO_result = Today.Day <= CO_cutoffDay.Day And Today.Month = CO_cutoffDay.Month And Today.Year = CO_cutoffDay.Year

            Catch ex As Exception
                CO_ex = ex
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP Error", "CO_SetDayClose - ", "", CO_ex.Message)
            End Try

            Return CO_result
        End Function

        ''' <summary>
        ''' True only when today is the last weekday of the month. A month ending on Sunday gives
        ''' the Friday two days earlier, one ending on Saturday gives the Friday one day earlier,
        ''' and otherwise the last day itself is used. Both values are midnight dates, so the
        ''' equality compares calendar days. Errors are logged and return False.
        ''' </summary>
        Public Shared Function CO_IsLastBusinessDay() As Boolean
            Dim CO_result As Boolean
            Dim CO_lastBusinessDay As Date
            Dim CO_lastOfMonth As Date
            Dim CO_ex As Exception

            Try

                CO_lastOfMonth = New DateTime(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month))

                If CO_lastOfMonth.DayOfWeek = DayOfWeek.Sunday Then
                    CO_lastBusinessDay = CO_lastOfMonth.AddDays(-2)
                ElseIf CO_lastOfMonth.DayOfWeek = DayOfWeek.Saturday Then
                    CO_lastBusinessDay = CO_lastOfMonth.AddDays(-1)
                Else
                    CO_lastBusinessDay = CO_lastOfMonth
                End If

                CO_result = CO_lastBusinessDay = Today

            Catch ex As Exception
                CO_ex = ex
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("TGP Error", "CO_SetDayClose - ", "", CO_ex.Message)
            End Try

            Return CO_result
        End Function

        ''' <summary>
        ''' Records this session's state in TGP_ExtraValues, but only when CO_TGPRemoteControlLoaded
        ''' is False. It first updates the row for the current SQL session. If no row was updated,
        ''' it deletes and inserts that row inside one transaction. Errors go to the debug window
        ''' only.
        ''' </summary>
        Public Shared Sub CO_SetTGPConnection()
            Dim CO_sCmd As SqlClient.SqlCommand
            Dim CO_sCmdString As String
            Dim CO_sText As String
            Dim CO_rowCount As Integer
            Dim CO_ex As Exception

            Try
                CO_sCmd = New SqlClient.SqlCommand
                CO_rowCount = 0
                CO_sCmdString = ""
                If CO_advTitaniumGP_TitaniumGP.CO_TGPRemoteControlLoaded Then

                Else
                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
                    CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    Try
                        CO_sCmdString = ""
                        CO_sText = ""
                        CO_sText = CO_sText & "update " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..TGP_ExtraValues set"
                        CO_sText = CO_sText & " EXTRAS_TYPE = @UserID"
                        CO_sText = CO_sText & ", Extra1 = @CompanyName"
                        CO_sText = CO_sText & ", Extra2 = @Computer"
                        CO_sText = CO_sText & ", Extra3 = @IPAddress"
                        CO_sText = CO_sText & ", Extra4 = @Extras"
                        ' Every value is bound as a parameter; only the database name is
                        ' concatenated into the statement.
                        CO_sText = CO_sText & " where SQL_Session_ID = @SessionID"

                        CO_sCmd.Parameters.AddWithValue("@UserID", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim)
                        CO_sCmd.Parameters.AddWithValue("@CompanyName", Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyName.Value.ToString.Trim)
                        CO_sCmd.Parameters.AddWithValue("@Computer", My.Computer.Name.Trim)
                        CO_sCmd.Parameters.AddWithValue("@IPAddress", CO_advTitaniumGP_tgpFunctions.CO_GetIPv4Address(""))
                        CO_sCmd.Parameters.AddWithValue("@Extras", CO_SetExtraValues("", ""))
                        CO_sCmd.Parameters.AddWithValue("@SessionID", Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim)

                        CO_sCmd.CommandText = CO_sText
                        CO_rowCount = CO_sCmd.ExecuteNonQuery()
                        ' Zero rows updated means no row exists for this session. The delete in
                        ' the same batch ensures the insert cannot add a second row for the
                        ' session id. The insert reuses the parameters already added but does not
                        ' write Extra1, so the company name is stored only when an existing row is
                        ' updated.
                        If CO_rowCount = 0 Then
                            ' did not find current entry so add it
                            CO_sText = " "
                            CO_sText = CO_sText & "begin tran;"
                            CO_sText = CO_sText & " delete from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..TGP_ExtraValues"
                            CO_sText = CO_sText & " where SQL_Session_ID = @SessionID;"
                            CO_sText = CO_sText & " insert into " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..TGP_ExtraValues (SQL_Session_ID, EXTRAS_TYPE, Extra2, Extra3, Extra4)"
                            CO_sText = CO_sText & " values(@SessionID, @UserID, @Computer, @IPAddress, @Extras);"
                            CO_sText = CO_sText & " commit tran"

                            CO_sCmd.CommandText = CO_sText
                            CO_rowCount = CO_sCmd.ExecuteNonQuery()
                        End If

                        CO_sCmd.Dispose()

                    Catch ex As Exception
                        CO_ex = ex
                        CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("TGP Error", ex.Message, "TGP Debug")
                    End Try
                End If

            Catch
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Builds the Extra4 status string as "key = value;" entries, most of them with a leading
        ''' comma. The entries cover the listening port, terminal server session, the disconnected
        ''' and locked flags, the assembly version under the key RemoteSession, UTC login time, SQL
        ''' session id, the two optional extras, three background and dialog flags, and idle time.
        ''' CO_UpdateTGPConnection later parses this text by splitting on ";" and "=".
        ''' </summary>
        Public Shared Function CO_SetExtraValues(Optional ByVal CO_Extra1 As String = "", Optional ByVal CO_Extra2 As String = "") As String
            Dim CO_results As String
            Try
                CO_results = ""

                CO_results = CO_results & ",PortNo = " & CO_advTitaniumGP_TitaniumGP.CO_TGPUserPort.ToString & ";"
                CO_results = CO_results & ",IsTerminalServerSession = " & System.Windows.Forms.SystemInformation.TerminalServerSession.ToString & ";"
                CO_results = CO_results & ",RemoteDisconnected = " & CO_advTitaniumGP_TitaniumGP.CO_AmIDisconnected.ToString & ";"
                CO_results = CO_results & ",SessionLocked = " & CO_advTitaniumGP_TitaniumGP.CO_AmILocked.ToString & ";"
                CO_results = CO_results & ",RemoteSession = " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString.Trim & ";"
                ' GetDateTimeFormats()(0) is the first standard pattern for the current culture,
                ' so the stored text depends on the machine's culture settings.
                CO_results = CO_results & ",LogIntoDBTime = " & Now.ToUniversalTime.GetDateTimeFormats()(0).ToString & ";"
                CO_results = CO_results & ",LogIntoDBID = " & Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString & ";"
                CO_results = CO_results & ",Extra1 = " & CO_Extra1 & ";"
                CO_results = CO_results & ",Extra2 = " & CO_Extra2 & ";"

                ' These three flag entries are written without the leading comma the other entries
                ' carry, so their keys differ in form from the rest.
                If Microsoft.Dexterity.Shell.DexGlobals.BackgroundProcessesPending <> 0 Then
                    CO_results = CO_results & "BackgroundProcessPending = True" & ";"
                Else
                    CO_results = CO_results & "BackgroundProcessPending = False" & ";"
                End If

                If Microsoft.Dexterity.Shell.DexGlobals.IsBackgroundProcessPending Then
                    CO_results = CO_results & "ExtendBackgroundProcess = True" & ";"
                Else
                    CO_results = CO_results & "ExtendBackgroundProcess = False" & ";"
                End If

                If Microsoft.Dexterity.Shell.DexGlobals.InCommonDialog Then
                    CO_results = CO_results & "In Common Dialog = True" & ";"
                Else
                    CO_results = CO_results & "In Common Dialog = false" & ";"
                End If

                CO_results = CO_results & ",IdleTime = " & CO_advTitaniumGP_TitaniumGP.CO_IdleTime & ";"

                Return CO_results
            Catch
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Rewrites one session's Extra4. It reads the current value, splits it on ";", keeps each
        ''' entry containing "=", replaces the value of any entry whose key equals the trimmed
        ''' TYPE_Cmd, and writes back "key=value;" entries in their original order. When the session
        ''' has no row, it returns without writing. Errors go to the debug window.
        ''' </summary>
        Public Shared Sub CO_UpdateTGPConnection(ByVal CO_SQLID As Integer, Optional ByVal TYPE_Cmd As String = "", Optional ByVal FValue_Cmd As String = "")

            Dim CO_listString As List(Of String)
            Dim CO_aryString() As String
            Dim CO_listId As List(Of String)

            Dim CO_sCmd As SqlClient.SqlCommand
            Dim CO_newExtras As String
            Dim CO_strExtras As String
            Dim CO_srdr As SqlClient.SqlDataReader

            Dim CO_sCmdString As String
            Dim CO_idx As Integer
            Dim CO_ex As Exception

            Try
                CO_sCmd = New SqlClient.SqlCommand
                CO_listString = New List(Of String)
                CO_listId = New List(Of String)
                CO_strExtras = ""
                CO_newExtras = ""

                ' Uses CO_sCon2 rather than CO_sConn and does not open it, so that connection must
                ' already be open when this is called.
                CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon2
                Try
                    CO_sCmdString = "select Extra4 from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..tgp_ExtraValues where SQL_Session_ID=" & CO_SQLID.ToString

                    CO_sCmd.CommandText = CO_sCmdString

                    CO_srdr = CO_sCmd.ExecuteReader

                    ' A missing row ends the method after the reader is closed, with no update.
                    If CO_srdr.Read = False Then
                        CO_srdr.Close()
                        Exit Sub
                    End If

                    CO_strExtras = CStr(CO_srdr("Extra4"))
                    ' The reader is closed before the split because the same command and
                    ' connection run the update next. A connection without multiple active result
                    ' sets cannot run another command while a reader is open on it.
                    CO_srdr.Close()

                    CO_aryString = CO_strExtras.Split(CChar(";"))

                    CO_listString.Clear()
                    CO_listId.Clear()

                    For Each CO_val As String In CO_aryString
                        If CO_val.Trim <> "" Then
                            If CO_val.Contains("=") Then
                                ' The key is the text before the first "=", kept untrimmed. For
                                ' the entry ",PortNo = 10" the key is ",PortNo " with its comma
                                ' and trailing space. A trimmed TYPE_Cmd therefore never equals a
                                ' key that ends in a space.
                                CO_listId.Add(CO_val.Split(CChar("="))(0))

                                If TYPE_Cmd.Trim = CO_val.Split(CChar("="))(0) Then
                                    CO_listString.Add(FValue_Cmd)
                                Else
                                    ' The kept value is the text between the first and second "=",
                                    ' so anything after a second "=" is dropped on rewrite.
                                    ' Example: "A=B=C" is written back as "A=B;".
                                    CO_listString.Add(CO_val.Split(CChar("="))(1))
                                End If
                            End If
                        End If
                    Next

                    CO_newExtras = ""

                    For CO_idx = 0 To CO_listId.Count - 1
                        ' Key and value keep their own spaces, so ",PortNo = 10" comes back as
                        ' ",PortNo = 10;" with its original spacing.
                        CO_newExtras = CO_newExtras & CO_listId(CO_idx) & "=" & CO_listString(CO_idx) & ";"
                    Next

                    CO_sCmdString = "update " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..TGP_ExtraValues set Extra4 = @Extra4 where SQL_Session_ID = @SessionID"

                    CO_sCmdString = CO_sCmdString & ";"

                    CO_sCmd.CommandText = CO_sCmdString
                    CO_sCmd.Parameters.AddWithValue("@Extra4", CO_newExtras)
                    ' The session id is bound as a parameter here, while the select above
                    ' concatenates the same Integer into its text.
                    CO_sCmd.Parameters.AddWithValue("@SessionID", CO_SQLID)
                    Dim CO_rowcount As Integer = CO_sCmd.ExecuteNonQuery

                    CO_sCmd.Dispose()

                Catch ex As Exception
                    CO_ex = ex
                    CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("TGP Error", ex.Message, "TGP Debug")
                End Try

            Catch
                Throw
            End Try
        End Sub

    End Class
End Namespace
