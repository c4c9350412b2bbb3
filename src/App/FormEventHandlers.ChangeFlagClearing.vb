' Resets the unsaved-changes state of add-in windows after an event fires on one of them.
' ClearSenderWindowChangedFlags reads a name from the event sender by late binding and strips a
' fixed substring from it. It matches the result against keys held on DictionaryAddIn, each tied
' to one proxy window or form whose IsChanged it sets to False. The same name is then passed, in a
' fixed order, to helper steps for customer notes, analytical accounting, tabs and panels, each
' run only when its DictionaryAddIn enable flag is True. All state read or written lives in shared
' members of DictionaryAddIn, and the handler keeps none of its own.
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class FormEventHandlers
        ''' <summary>
        ''' Has the standard event-handler signature so it can be attached directly to window or
        ''' form events, and e is never read. Only sender matters, and it must expose the chain of
        ''' properties walked below.
        ''' </summary>
        Public Shared Sub ClearSenderWindowChangedFlags(sender As System.Object,
            e As System.EventArgs)

            ' One Try covers every step, so an exception in the key match or in an enabled helper
            ' ends the method at that point. The event source never sees the error, but any
            ' helpers after the failing step do not run for that event.
            Try
                ' Follows the same property name, read from the string table, four times in a row
                ' through CallByName, then reads a second property on the object reached and
                ' converts it with CStr. A third table string is removed wherever it occurs, and
                ' what remains is the key used by the Select below and by all helpers. If an
                ' object in the chain is Nothing or lacks the property, CallByName throws and the
                ' handler leaves through the Catch with nothing cleared.
                Dim CurWindow As String = Replace(CStr(CallByName(CallByName(CallByName(CallByName(CallByName(sender,
                    StringTable.ReadString(114215), CallType.Get),
                    StringTable.ReadString(114215), CallType.Get),
                    StringTable.ReadString(114215), CallType.Get),
                    StringTable.ReadString(114215), CallType.Get),
                    StringTable.ReadString(793020), CallType.Get)),
                    StringTable.ReadString(110276), "")
                ' Select Case runs only the first Case whose key equals CurWindow. If two
                ' DictionaryAddIn keys ever hold the same text, only the earlier proxy is cleared.
                ' A key that matches no Case clears nothing here, yet the enabled helpers below
                ' still run with it.
                Select Case CurWindow
                    Case DictionaryAddIn.MessageKey01
                        ' Each branch casts a shared DictionaryAddIn member to WindowProxy before
                        ' writing IsChanged. If that member holds some other type, CType throws
                        ' InvalidCastException and the Catch then also skips the helpers.
                        CType(DictionaryAddIn.ProxyWindow01, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey11
                        CType(DictionaryAddIn.ProxyWindow02, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice42
                        CType(DictionaryAddIn.ProxyWindow03, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice44
                        CType(DictionaryAddIn.ProxyWindow04, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey48
                        CType(DictionaryAddIn.ProxyWindow05, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleIndexC
                        CType(DictionaryAddIn.ProxyWindow06, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey05
                        CType(DictionaryAddIn.ProxyWindow07, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey03
                        CType(DictionaryAddIn.ProxyWindow08, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey16
                        CType(DictionaryAddIn.ProxyWindow09, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleProcB
                        CType(DictionaryAddIn.ProxyWindow10, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleProcC
                        CType(DictionaryAddIn.ProxyWindow11, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey50
                        CType(DictionaryAddIn.ProxyWindow12, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey09
                        CType(DictionaryAddIn.ProxyWindow13, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey02
                        CType(DictionaryAddIn.ProxyWindow14, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey40
                        CType(DictionaryAddIn.ProxyWindow15, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey10
                        ' Proxy members are not all numbered in sequence: this branch and several
                        ' others point at named windows, so pairings must be checked by member
                        ' name rather than by counting.
                        CType(DictionaryAddIn.PaUprEmployeeMntWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey08
                        CType(DictionaryAddIn.ProxyWindow17, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey07
                        CType(DictionaryAddIn.ProxyWindow18, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey04
                        CType(DictionaryAddIn.ProxyWindow19, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey39
                        CType(DictionaryAddIn.ProxyWindow20, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey41
                        CType(DictionaryAddIn.ProxyWindow21, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey42
                        CType(DictionaryAddIn.EntryWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.AlternateWindowName
                        CType(DictionaryAddIn.ProxyWindow23, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey43
                        CType(DictionaryAddIn.ProxyWindow24, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice50
                        CType(DictionaryAddIn.ProxyWindow25, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey51
                        CType(DictionaryAddIn.ProxyWindow26, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey49
                        CType(DictionaryAddIn.ProxyWindow27, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey33
                        CType(DictionaryAddIn.ProxyWindow28, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAt
                        CType(DictionaryAddIn.ProxyWindow29, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey32
                        CType(DictionaryAddIn.ProxyWindow30, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey35
                        CType(DictionaryAddIn.ProxyWindow31, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey52
                        ' The only branch that casts to FormProxy instead of WindowProxy, so the
                        ' member it reads must stay a form proxy for this cast to succeed.
                        CType(DictionaryAddIn.ProxyForm32, FormProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey36
                        CType(DictionaryAddIn.ProxyWindow33, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAq
                        CType(DictionaryAddIn.PaPopInvoiceEntryWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAr
                        CType(DictionaryAddIn.ProxyWindow35, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey17
                        CType(DictionaryAddIn.ProxyWindow36, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey46
                        CType(DictionaryAddIn.ProxyWindow37, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey29
                        CType(DictionaryAddIn.ProxyWindow38, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey30
                        CType(DictionaryAddIn.ProxyWindow39, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey31
                        CType(DictionaryAddIn.ProxyWindow40, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey15
                        CType(DictionaryAddIn.ProxyWindow41, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey19
                        CType(DictionaryAddIn.ProxyWindow42, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice32
                        CType(DictionaryAddIn.ProxyWindow43, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice33
                        CType(DictionaryAddIn.ProxyWindow44, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey44
                        CType(DictionaryAddIn.ProxyWindow45, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey45
                        CType(DictionaryAddIn.ProxyWindow46, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey23
                        CType(DictionaryAddIn.ProxyWindow47, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey24
                        CType(DictionaryAddIn.PayablesDistributionWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice18
                        CType(DictionaryAddIn.ProxyWindow49, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey06
                        CType(DictionaryAddIn.ProxyWindow50, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey18
                        CType(DictionaryAddIn.ProxyWindow51, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey20
                        CType(DictionaryAddIn.ProxyWindow52, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey22
                        CType(DictionaryAddIn.ProxyWindow53, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAh
                        CType(DictionaryAddIn.ProxyWindow54, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipBn
                        CType(DictionaryAddIn.ProxyWindow55, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey47
                        CType(DictionaryAddIn.ProxyWindow56, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.ScreenTitleMain
                        CType(DictionaryAddIn.ProxyWindow57, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey37
                        CType(DictionaryAddIn.RmaEntryDropDownWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey38
                        CType(DictionaryAddIn.RtvMaintenanceWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice53
                        CType(DictionaryAddIn.RtvReceivingMultiUserWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice54
                        CType(DictionaryAddIn.RtvShippingMultiUserWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.Choice55
                        CType(DictionaryAddIn.RtvClosingMultiUserWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey12
                        CType(DictionaryAddIn.TransferEntryWindow, WindowProxy).IsChanged = False
                    Case DictionaryAddIn.MessageKey13
                        ' Last pairing; keys added after this point must be unique among all Cases
                        ' above or they will never be reached.
                        CType(DictionaryAddIn.SerialMaintenanceWindow, WindowProxy).IsChanged = False
                End Select

                ' The optional steps receive the stripped key rather than the sender, so each must
                ' compare against the same form of name as the Select above. A flag of False skips
                ' its step entirely, leaving the flags that step would reset untouched.
                If DictionaryAddIn.CustomerNotesEnabled Then
                    ' Runs first among the optional steps; if it throws, the analytical
                    ' accounting, tab and panel steps are skipped for this event.
                    ClearChangedFlag(CurWindow)
                End If

                If DictionaryAddIn.AnalyticalAccountingEnabled Then
                    ClearAnalyticalAccountingChangedFlag(CurWindow)
                End If

                ' Tabs are handled before panels, so an exception escaping the tab step ends the
                ' handler before panel flags are cleared.
                If DictionaryAddIn.TabsEnabled Then
                    ClearChangedFlagsForTabs(CurWindow)
                End If

                ' Last step; it runs only when no earlier step in this Try has thrown.
                If DictionaryAddIn.PanelsEnabled Then
                    ClearChangedFlagsForPanels(CurWindow)
                End If
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Clears the changed flag for the optional module's window when its key matches. Any other
        ''' key does nothing. Errors are caught here, so a failure does not stop the later tab and
        ''' panel steps in ClearSenderWindowChangedFlags.
        ''' </summary>
        Public Shared Sub ClearAnalyticalAccountingChangedFlag(screenName As String)

            Try
                ' screenName is the stripped key built by ClearSenderWindowChangedFlags. A window
                ' can therefore be reset both in the caller's Select and here, if the same text is
                ' used for its key in both places.
                Select Case screenName
                    Case DictionaryAddIn.Choice06
                        ' Writes through a WindowProxy cast of a shared DictionaryAddIn member, as
                        ' the caller's branches do. The member must hold a window proxy, or the
                        ' cast throws and the Catch below absorbs it.
                        CType(DictionaryAddIn.DimensionCodeWindow, WindowProxy).IsChanged = False

                End Select
            Catch ex As Exception

            End Try
        End Sub
    End Class
End Namespace
