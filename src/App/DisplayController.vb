Namespace App

    ''' <summary>
    ''' App's name for the remote-command and day-close controller: the remote-control routines of
    ''' A's TGPRemote, which do this work for both add-ins, joined under the names App's callers use
    ''' (the session grid of the configuration window, the countdown window, the day-close and
    ''' day-change timers, the session-switch handler and the remote-control settings window).
    ''' </summary>
    Friend NotInheritable Class DisplayController
        Private Sub New()
        End Sub

        ''' <summary>Sends a command to the session the command names (its address and session id).</summary>
        Friend Shared Sub SendCommand(ByVal command As daltaDex.TGPCommand)
            A.CO_advTitaniumGP_TGPRemote.CO_TGPRemote_SendUDP(command)
        End Sub

        ''' <summary>A command for another session chosen in the session grid (disconnect): sent as SendCommand does.</summary>
        Friend Shared Sub QueueCommand(ByVal command As daltaDex.TGPCommand)
            A.CO_advTitaniumGP_TGPRemote.CO_TGPRemote_SendUDP(command)
        End Sub

        ''' <summary>Sets one value (name=value) in the stored settings of the session with this SQL session id.</summary>
        Friend Shared Sub SendSessionCommand(ByVal sqlSessionId As Integer, ByVal name As String, ByVal value As String)
            A.CO_advTitaniumGP_TGPRemote.CO_UpdateTGPConnection(sqlSessionId, name, value)
        End Sub

        ''' <summary>The user cancelled a pending command: this session's connection row is written again.</summary>
        Friend Shared Sub CancelCommand()
            A.CO_advTitaniumGP_TGPRemote.CO_SetTGPConnection()
        End Sub

        ''' <summary>
        ''' Logs the user off: closes all host windows, as the countdown's log-out command does, and
        ''' when closeHost is set also ends the host program.
        ''' </summary>
        Friend Shared Sub LogOff(ByVal closeHost As Boolean)
            DictionaryAddIn.GPCompanyInstance.Commands.CloseAllWindows.Run()
            If closeHost Then Application.Exit()
        End Sub

        ''' <summary>Runs the commands this session received (A's command list) and drops them once run.</summary>
        Friend Shared Sub ProcessCommands()
            A.CO_advTitaniumGP_TGPRemote.CO_TGPCommandProcess()
        End Sub

        ''' <summary>The day close is due (idle past its limit): this session sends itself the close command.</summary>
        Friend Shared Sub StartDayClose()
            A.CO_advTitaniumGP_TGPRemote.CO_TGPRemote_Receive_Close_DynamicsGP()
        End Sub

        ''' <summary>Sets the day-close timer again from the stored day-close settings.</summary>
        Friend Shared Sub ScheduleDayClose(ByVal skipChecks As Boolean)
            A.CO_advTitaniumGP_TGPRemote.CO_SetDayClose(skipChecks)
        End Sub

        ''' <summary>Remote control was switched back on (the remote-control settings window): the day-close timer is set again.</summary>
        Friend Shared Sub SetActive(ByVal skipChecks As Boolean)
            A.CO_advTitaniumGP_TGPRemote.CO_SetDayClose(skipChecks)
        End Sub

        ''' <summary>After a company change: reads the remote-control settings again.</summary>
        Friend Shared Sub ResetState()
            A.CO_advTitaniumGP_TGPRemote.CO_LoadTGPConfig()
        End Sub

        ''' <summary>The session was locked or remotely disconnected.</summary>
        Friend Shared Sub HandleRemoteDisconnect()
            A.CO_advTitaniumGP_TGPRemote.CO_GotRemoteDisconnected()
        End Sub

        ''' <summary>Shows the tray menu at the mouse.</summary>
        Friend Shared Sub ShowMenu()
            DictionaryAddIn.ShowMenuAtMouse(Nothing, EventArgs.Empty)
        End Sub
    End Class

End Namespace
