Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Each call replaces the pending record and re-arms the timer, so only the last record queued
    ''' before the pause is read.
    ''' </summary>
    Public Shared Sub QueueRecordDisplay(RecID As String, ByRef frmElastic As daltaDex.frmElastic)
        Try
            If DictionaryAddIn.IsStopping Then
                Exit Sub
            End If
            'this operation takes a lot of time if we read the record each time the user hit the down arrow to go to the next row in the grid
            'let's give a delay so the user can enter more than one character for example when search/filter by some codes
            'also when the user enter quickly many codes backspace and correct, we don't like to be reading every time (reading profile item for a code that is being corrected)
            DictionaryAddIn.mRecordToRead = RecID
            ' Wait 150 ms without a new call before reading.
            DictionaryAddIn.tmrDelayDisplayRecord.Interval = 150
            DictionaryAddIn.tmrDelayDisplayRecord.Enabled = True
            Exit Sub
        Catch ex As Exception
        End Try
        Exit Sub
    End Sub

    Public Shared Sub OnDisplayTimerTick(sender As Object, e As EventArgs)
        'this timer is used to delay displaying the record
        'in some cases, the user may enter/down arrow quickly and it take time to go to the database to load the item/customer/salesperson etc each time
        'just to display to the user for a moment
        'let's use a delay so it read when the user stop scrolling or Typing the text in the search box
        If DictionaryAddIn.IsStopping Then
            Exit Sub
        End If

        ' Parked at 3000000 ms (50 minutes) and disabled so this tick fires once per queued
        ' record; the next queue call sets 150 again.
        DictionaryAddIn.tmrDelayDisplayRecord.Interval = 3000000
        DictionaryAddIn.tmrDelayDisplayRecord.Enabled = False
        ' The key must have this marker removed, or it matches no case below.
        DictionaryAddIn.mRecordToRead = Replace(DictionaryAddIn.mRecordToRead, StringTable.ReadString(110276), "")

        Try

            ' A key that matches neither case does nothing, and errors are swallowed.
            Select Case DictionaryAddIn.mRecordToRead

                Case DictionaryAddIn.MessageKey42
                    ' Without both a type and a number there is no document to read, so the panel
                    ' is cleared instead of keeping the previous line's profile.
                    If DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString.Trim() <> "" And DictionaryAddIn.EntryWindow.SopNumber.Value.ToString.Trim() <> "" Then
                        OpenSpecs(DictionaryAddIn.ItemProfileForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString, DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString, CStr(LookupHandlers.ReadRecordValue(CInt(DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString()), DictionaryAddIn.EntryWindow.SopNumber.Value.ToString())), "")
                    Else
                        ClearForm(DictionaryAddIn.ItemProfileForm)
                    End If
                    Exit Select

                Case DictionaryAddIn.mLotQtyAvailTz
                    OpenSpecs(DictionaryAddIn.LotQtyAvailForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString, DictionaryAddIn.SerialLotWindow.ItemNumber.Value.ToString(), DictionaryAddIn.SerialLotWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.SerialLotWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), "")
                    Exit Select

            End Select

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
