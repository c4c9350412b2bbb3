Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class DictionaryAddIn

    ''' <summary>
    ''' The host's call into the add-in. Wires the runtime events and the timers to their handlers,
    ''' then reads the session and runs the licence check (ResetConnections, then RunLoginCheck, which
    ''' sets the FlagBit flags and, for a licensed run, calls ApplyFeatureSettings to register the
    ''' menu items and handlers).
    ''' </summary>
    Public Sub Initialize() Implements IDexterityAddIn.Initialize
        Try
            StartTime = Now
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnUnhandledException
            AddHandler Microsoft.Win32.SystemEvents.SessionSwitch, AddressOf OnSessionSwitch
            AddHandler Dynamics.Forms.SwitchCompany.CloseAfterOriginal, AddressOf OnResetRequested

            AddHandler tmrDelayExtend.Tick, AddressOf FormEventHandlers.OnDelayExtendTick
            AddHandler tmrDelayDisplayRecord.Tick, AddressOf FormEventHandlers.OnDisplayTimerTick
            AddHandler tmrDayClose.Tick, AddressOf CheckDayClose
            AddHandler tmrDayChange.Tick, AddressOf UpdateDayChangeTimer
            AddHandler tmrTGPCheckUpdates.Tick, AddressOf OnUpdateCheckTick
            AddHandler tmrTGPCommand.Tick, AddressOf OnCommandTick
            AddHandler tmrTurnOn.Tick, AddressOf OnTurnOnTick

            ' The configuration item, on the company options and about windows before the licence check, as the other version has it
            ConfigurationMenuHandler = New EventHandler(AddressOf ShowWindowOnClick)
            SyCompanyOptions.AddMenuHandler(ConfigurationMenuHandler, StringTable.ReadString(107672))
            AboutBox.AddMenuHandler(ConfigurationMenuHandler, StringTable.ReadString(107672))

            Try
                ResetConnections()
            Catch ex As Exception
                WriteSessionLog(StringTable.ReadString(92019), StringTable.ReadString(95060), StringTable.ReadString(95093), ex.Message)
            End Try

        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(108998) & ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    ''' <summary>
    ''' Turns on the add-in's features once the licence check has passed (RunLoginCheck calls it):
    ''' runs each registration routine, which tests its own module and licence flags before it adds a
    ''' menu item or a handler.
    ''' </summary>
    Private Shared Sub ApplyFeatureSettings()
        InitializeAddIn()
        InitializeProjectAccountingHandlers()
        InitializeHumanResourcesHandlers()
        AttachFieldServiceHooks()
        AttachPrePaymentHooks()
        HookCustomerNotes()
        HookFixedAssets()
        HookAnalyticalAccounting()
        InitializeCoreToolHandlers()
        InitializeCoreWindowHandlers()
        If FlagsRoleAllowed Then
            tmrTGPCommand.Enabled = True
            tmrDayClose.Enabled = True
        End If
        tmrDayChange.Enabled = True
        tmrTGPCheckUpdates.Enabled = True
    End Sub

End Class
End Namespace
