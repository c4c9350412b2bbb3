' Event handlers that keep the add-in's shared form references up to date and open the matching
' extra windows, with all state held in shared members of DictionaryAddIn. The three Save handlers
' store the sender form, call ShowElasticWindow with a key and a grid form, then pass key values
' read from the entry windows to OpenSpecs for that grid form. The nine field handlers store the
' parent of the sender window, then read a per-client setting and call ScheduleDelayedExtend only
' when it matches a fixed string and the target form is not visible. Every handler catches
' failures from its first step and writes them to the session log instead of rethrowing.
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class FormEventHandlers

        Public Shared Sub SaveSopHeaderDetails(sender As Object, e As EventArgs)
            Try
                ' The sender is stored before ShowElasticWindow and OpenSpecs run, so the shared
                ' field already holds this form by the time they are called. A sender that is not
                ' a DictionaryForm throws here, and nothing after it in the Try runs.
                DictionaryAddIn.SopEntry = CType(sender, DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.MessageKey42, DictionaryAddIn.SixthGridForm)
                ' Both table names are set on the grid form before OpenSpecs, so that call sees
                ' them already assigned.
                DictionaryAddIn.SixthGridForm.GPTable1 = StringTable.ReadString(780111)
                DictionaryAddIn.SixthGridForm.GPTable2 = StringTable.ReadString(780128)
                ' Arguments are positional and all strings. The seventh comes from
                ' ReadRecordValue, keyed by the document type converted with CInt and the document
                ' number. A SopTypeDatabase value of "3" becomes the integer 3, while a
                ' non-numeric value makes CInt throw before OpenSpecs is called, and that error is
                ' logged below. The trailing "" fills the last slot.
                OpenSpecs(DictionaryAddIn.SixthGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CInt(DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString()), DictionaryAddIn.EntryWindow.SopNumber.Value.ToString())), "")
            Catch ex As Exception
                ' The error is logged and the handler returns normally, so the caller never sees
                ' the exception.
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780145), "", ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' The serial-number handler follows the same steps as SaveSopHeaderDetails but uses the
        ''' serial form pair, and it sets no table names.
        ''' </summary>
        Public Shared Sub SaveSerialNumberEntry(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.SerialEntryForm = CType(sender, DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.SerialEntryKey, DictionaryAddIn.SerialGridForm)
                ' The item comes from SerialLotEntryWindow and the serial from SerialNumberWindow,
                ' while the last three positions are passed as empty strings.
                OpenSpecs(DictionaryAddIn.SerialGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.SerialLotEntryWindow.ItemNumber.Value.ToString(), DictionaryAddIn.SerialNumberWindow.SerialNumber.Value.ToString(), "", "", "")
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780186), "", ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' The lot-number handler matches the serial handler except that it passes extra keys for
        ''' the lot row.
        ''' </summary>
        Public Shared Sub SaveLotNumberEntry(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.LotEntryForm = CType(sender, DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.LotEntryKey, DictionaryAddIn.LotGridForm)
                ' Lot number and lot sequence are read from the selected scroll row of
                ' SerialLotEntryWindow, and the line sequence from the entry window's line scroll.
                ' Only the final position is left empty.
                OpenSpecs(DictionaryAddIn.LotGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.SerialLotEntryWindow.ItemNumber.Value.ToString(), DictionaryAddIn.SerialLotEntryWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.SerialLotEntryWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), "")
            Catch ex As Exception
                ' This reuses the same log message id as SaveSerialNumberEntry.
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780186), "", ex.Message)
            End Try
        End Sub

        Public Shared Sub CaptureParentFormOne(sender As Object, e As EventArgs)
            Try
                ' TryCast yields Nothing when the sender is not a Window, so reading Parent
                ' throws. A parent that is not a DictionaryForm makes CType throw. In both cases
                ' the exception is logged, FieldOneParentForm keeps its earlier value, and
                ' execution continues to the setting check.
                DictionaryAddIn.FieldOneParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780223), "", ex.Message)
            End Try
            ' The setting lookup below is outside the Try, so an exception from LookupValue2 or
            ' IsFormVisible reaches the caller instead of the session log.
            Dim settingKey As String = StringTable.ReadString(779973)
            ' `And` evaluates both operands, so IsFormVisible runs even when the setting does not
            ' match. The extend is scheduled only when the client's value for key Choice42 equals
            ' the fixed string and FieldOneElastic is hidden, which prevents scheduling it again
            ' while it is showing.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice42, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldOneElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice42, DictionaryAddIn.FieldOneElastic)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern as CaptureParentFormOne, using the FieldTwo parent field, key MessageKey48
        ''' and FieldTwoElastic.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldTwo(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldTwoParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780268), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey48, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldTwoElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey48, DictionaryAddIn.FieldTwoElastic)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern, using the FieldThree parent field, key ScreenTitleIndexC and
        ''' FieldThreeElastic.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldThree(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldThreeParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780301), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleIndexC, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldThreeElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleIndexC, DictionaryAddIn.FieldThreeElastic)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern, using the FieldFour parent field, key Choice03 and FieldFourElastic.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldFour(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldFourParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780354), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice03, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldFourElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice03, DictionaryAddIn.FieldFourElastic)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern, using the FieldFive parent field, key Choice04 and FieldFiveElastic.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldFive(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldFiveParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780391), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice04, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldFiveElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice04, DictionaryAddIn.FieldFiveElastic)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern, using the FieldSix parent field, key Choice05 and FieldSixElastic.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldSix(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldSixParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780434), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice05, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldSixElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice05, DictionaryAddIn.FieldSixElastic)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern, using the FieldSeven parent field, key Choice44 and FieldSevenElastic.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldSeven(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldSevenParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780479), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice44, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldSevenElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice44, DictionaryAddIn.FieldSevenElastic)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern, but both the visibility test and the scheduled extend use SecondGridForm
        ''' rather than a FieldEight form.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldEight(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldEightParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(779793), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' SecondGridForm is both the form tested for visibility and the form handed to
            ' ScheduleDelayedExtend, so the extend is skipped whenever that grid is already shown.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey02, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.SecondGridForm) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey02, DictionaryAddIn.SecondGridForm)
            End If
        End Sub

        ''' <summary>
        ''' Same pattern, using the FieldNine parent field, key MessageKey04 and FieldNineElastic.
        ''' </summary>
        Public Shared Sub ValidateWindowFieldNine(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.FieldNineParentForm = CType(CObj(TryCast(sender, Window).Parent), DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780526), "", ex.Message)
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey04, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FieldNineElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey04, DictionaryAddIn.FieldNineElastic)
            End If
        End Sub

    End Class
End Namespace
