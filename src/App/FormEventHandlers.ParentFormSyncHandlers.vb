' Handles the opening of a set of screens, and each handler follows the same two steps. First it
' saves the opening window's parent form into a shared field on DictionaryAddIn. Then it looks up
' a setting keyed by the string at id 779973, a per-screen key and the client name. When that
' value equals the string at id 39355 and the paired form is not visible, it passes the same key
' and form to ScheduleDelayedExtend. Four bin-to-bin handlers skip the first step, and the
' handlers share state only through the DictionaryAddIn fields they read and write.
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class FormEventHandlers
        ''' <summary>
        ''' Runs when one of the watched screens opens. It records that screen's parent form, then
        ''' schedules the paired extended window if the per-screen setting is on. The other handlers of this file
        ''' follow the same pattern with their own key and window, so keep any change consistent
        ''' across them.
        ''' </summary>
        Public Shared Sub OnIvTransactionEntryOpenExtend(sender As Object, e As EventArgs)
            ' There are two ways this step can fail. If sender is not a Window, TryCast yields
            ' Nothing and reading Parent throws. If the parent is not a DictionaryForm, CType
            ' throws. Either way the empty Catch swallows the error and no assignment happens.
            ' ParentForm01 then keeps whatever an earlier open stored, and the setting check below
            ' still runs.
            Try
                DictionaryAddIn.ParentForm01 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            ' The key string is read again on every open rather than cached. Every handler here
            ' uses this same id, so only the second argument to LookupValue2 tells the screens
            ' apart.
            Dim settingKey As String = StringTable.ReadString(779973)
            ' VB's And evaluates both operands, so IsFormVisible is called even when the setting
            ' does not match. Scheduling happens only when the value equals the string at id 39355
            ' and ElasticForm01 is not showing, so reopening the screen while that form is up
            ' schedules nothing.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey20, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm01) Then
                ' The key used for the lookup is passed on together with its form, so the two
                ' calls stay paired. A new handler must keep its key and form matched in both
                ' places.
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey20, DictionaryAddIn.ElasticForm01)
            End If
        End Sub

        ''' <summary>
        ''' Same steps as OnIvTransactionEntryOpenExtend, using ScreenTitleSkipR and ElasticForm02.
        ''' </summary>
        Public Shared Sub OnIvTransactionLotNumbersOpenExtend(sender As Object, e As EventArgs)
            Try
                ' If the sender or its parent has the wrong type, ParentForm02 keeps its earlier
                ' value, as in the first handler.
                DictionaryAddIn.ParentForm02 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm02) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ElasticForm02)
            End If
        End Sub

        ''' <summary>
        ''' Stores into the named field IvTransactionSerialNumbersParentForm rather than a numbered
        ''' ParentForm slot, and pairs ScreenTitleSkipT with ElasticForm03.
        ''' </summary>
        Public Shared Sub OnIvTransactionSerialNumbersOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.IvTransactionSerialNumbersParentForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm03) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ElasticForm03)
            End If
        End Sub

        ''' <summary>
        ''' Pairs MessageKey21 with ElasticForm04 and writes ParentForm04; the steps are otherwise
        ''' those of the first handler.
        ''' </summary>
        Public Shared Sub OnIvTransactionInquiryOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm04 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey21, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm04) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey21, DictionaryAddIn.ElasticForm04)
            End If
        End Sub

        ''' <summary>
        ''' Same steps as OnIvTransactionEntryOpenExtend, keyed by ScreenTitleKey05 and paired with ElasticForm05.
        ''' </summary>
        Public Shared Sub OnIvTransactionInquiryLotsOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm05 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleKey05, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm05) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleKey05, DictionaryAddIn.ElasticForm05)
            End If
        End Sub

        ''' <summary>
        ''' Pairs ScreenTitleKey06 with ElasticForm06 and writes ParentForm06.
        ''' </summary>
        Public Shared Sub OnIvTransactionInquirySerialsOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm06 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleKey06, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm06) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleKey06, DictionaryAddIn.ElasticForm06)
            End If
        End Sub

        ''' <summary>
        ''' Pairs MessageKey22 with ElasticForm07 and writes ParentForm07.
        ''' </summary>
        Public Shared Sub OnIvTransferEntryOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm07 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey22, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm07) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey22, DictionaryAddIn.ElasticForm07)
            End If
        End Sub

        ''' <summary>
        ''' Pairs ScreenTitleSkipS with ElasticForm08 and writes ParentForm08.
        ''' </summary>
        Public Shared Sub OnIvTransferLotNumbersOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm08 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipS, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm08) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipS, DictionaryAddIn.ElasticForm08)
            End If
        End Sub

        ''' <summary>
        ''' Pairs ScreenTitleSkipU with ElasticForm09 and writes ParentForm09.
        ''' </summary>
        Public Shared Sub OnIvTransferSerialNumbersOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm09 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipU, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm09) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipU, DictionaryAddIn.ElasticForm09)
            End If
        End Sub

        ''' <summary>
        ''' From here the key suffixes do not follow form-number order: Ah goes with ElasticForm10,
        ''' Ad with 11, Ae with 12, Ai with 13, Af with 14 and Ag with 15. Check the pairing in each
        ''' handler rather than inferring it from the letters.
        ''' </summary>
        Public Shared Sub OnIvBinToBinTransferEntryOpenExtend(sender As Object, e As EventArgs)
            Try
                ' Writes a named field, IvBinToBinTransferEntryParentForm, instead of a numbered
                ' ParentForm slot.
                DictionaryAddIn.IvBinToBinTransferEntryParentForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm10) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ElasticForm10)
            End If
        End Sub

        ''' <summary>
        ''' This handler saves no parent form, so opening this screen changes no DictionaryAddIn
        ''' field. Only the setting check for ScreenTitleSkipAd and ElasticForm11 runs.
        ''' </summary>
        Public Shared Sub OnIvBinToBinLotEntryOpenExtend(sender As Object, e As EventArgs)
            Dim settingKey As String = StringTable.ReadString(779973)
            ' This uses the same gate as the other handlers: a matching setting value and a form
            ' that is not visible. Without the parent-form step, an unexpected sender cannot
            ' affect anything here.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm11) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ElasticForm11)
            End If
        End Sub

        ''' <summary>
        ''' Like OnIvBinToBinLotEntryOpenExtend, it stores no parent form and only checks the setting for
        ''' ScreenTitleSkipAe and ElasticForm12.
        ''' </summary>
        Public Shared Sub OnIvBinToBinSerialEntryOpenExtend(sender As Object, e As EventArgs)
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAe, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm12) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAe, DictionaryAddIn.ElasticForm12)
            End If
        End Sub

        ''' <summary>
        ''' Unlike the bin-to-bin lot and serial handlers around it, this one saves its parent form,
        ''' into ParentForm13. Any failure is swallowed just as in the first handler.
        ''' </summary>
        Public Shared Sub OnIvBinToBinTransferInquiryOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm13 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' Pairs ScreenTitleSkipAi with ElasticForm13, even though the next handlers use Af and
            ' Ag for forms 14 and 15.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAi, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm13) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAi, DictionaryAddIn.ElasticForm13)
            End If
        End Sub

        ''' <summary>
        ''' Like the lot-entry handler, this one stores no parent form and only checks
        ''' ScreenTitleSkipAf for ElasticForm14.
        ''' </summary>
        Public Shared Sub OnIvBinToBinLotInquiryOpenExtend(sender As Object, e As EventArgs)
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm14) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ElasticForm14)
            End If
        End Sub

        ''' <summary>
        ''' Stores no parent form either; it checks ScreenTitleSkipAg and schedules ElasticForm15
        ''' when that form is not visible.
        ''' </summary>
        Public Shared Sub OnIvBinToBinSerialInquiryOpenExtend(sender As Object, e As EventArgs)
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAg, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm15) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAg, DictionaryAddIn.ElasticForm15)
            End If
        End Sub

        ''' <summary>
        ''' Pairs ScreenTitleSkipBn with ElasticForm16 and writes ParentForm16, keeping the same
        ''' number for the parent field and the form.
        ''' </summary>
        Public Shared Sub OnIvSiteBinMntOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.ParentForm16 = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipBn, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm16) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipBn, DictionaryAddIn.ElasticForm16)
            End If
        End Sub

        ''' <summary>
        ''' This is the only handler here that pairs its screen with FifthGridForm instead of a
        ''' numbered ElasticForm. It keys the lookup by MessageKey17 and stores the parent in
        ''' IvItemMaintenanceParentForm.
        ''' </summary>
        Public Shared Sub OnIvItemMaintenanceOpenExtend(sender As Object, e As EventArgs)
            Try
                DictionaryAddIn.IvItemMaintenanceParentForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' Only FifthGridForm's visibility gates scheduling here, so whether any ElasticForm is
            ' showing has no effect on this screen.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey17, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FifthGridForm) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey17, DictionaryAddIn.FifthGridForm)
            End If
        End Sub
    End Class
End Namespace
