' Date entry support for the windows, through shared event handlers that find the date text box
' behind a sender, normalise what is typed, and open a modal calendar. Each handler resolves its
' target the same way: it asks the sender's form (or parent) for the window details, gets the
' external form, and walks its nested Controls collections by the names held in those details. The
' Enter and Leave handlers work as a pair: Enter puts the CO_DATETIMENULL placeholder into an
' empty box, and Leave turns that placeholder back into an empty string or passes real input to
' CO_ProcessDate. The calendar hands its date in and out through the shared CO_ReturnDate value.
Namespace VelveTia
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    Public Shared Sub CO_tDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim mtbDate As TextBox
        Dim frmEntryScreen As Form
        Dim arWindowInfo As String() = Nothing
        Try
            arWindowInfo = New String(CO_WindowAndControlNamesReturned) {}
            arWindowInfo = sender.FindForm.GetParentFormDetails(CO_TGPWINDOWDETAILS)
            frmEntryScreen = CO_GetExtForm(arWindowInfo(CO_WINDOWFORMOBJECT))
            frmEntryScreen.TopMost = CType(CO_TopMost, Boolean)
            ' The path runs from the form, through the CO_WINDOWTABAREANAME container and the tab
            ' area named in the details, to the CO_WINDOWTABPAGE page and the text control named
            ' in the details. If the found control is not a TextBox, CType throws, and the empty
            ' Catch silently ends the handler.
            mtbDate = CType(frmEntryScreen.Controls(CO_WINDOWTABAREANAME).Controls(arWindowInfo(CO_WINDOWTABAREA)).Controls(CO_WINDOWTABPAGE).Controls(arWindowInfo(CO_WINDOWTABTEXTCONTROL)), TextBox)

            ' Only a blank or whitespace-only box gets the placeholder. Existing text is kept, and
            ' SelectAll lets the user type over it.
            If mtbDate.Text.Trim = "" Then
                mtbDate.Text = CO_DATETIMENULL
            End If
            mtbDate.SelectAll()
        Catch ex As Exception
        End Try


    End Sub

    Public Shared Sub CO_tDate_Leave(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

        Dim mtbDate As TextBox
        Dim frmEntryScreen As Form
        Dim arWindowInfo As String() = Nothing

        Try
            arWindowInfo = New String(CO_WindowAndControlNamesReturned) {}
            arWindowInfo = sender.FindForm.GetParentFormDetails(CO_TGPWINDOWDETAILS)
            frmEntryScreen = CO_GetExtForm(arWindowInfo(CO_WINDOWFORMOBJECT))
            frmEntryScreen.TopMost = CType(CO_TopMost, Boolean)
            mtbDate = CType(frmEntryScreen.Controls(CO_WINDOWTABAREANAME).Controls(arWindowInfo(CO_WINDOWTABAREA)).Controls(CO_WINDOWTABPAGE).Controls(arWindowInfo(CO_WINDOWTABTEXTCONTROL)), TextBox)

            ' This undoes what CO_tDate_Enter inserted, so a box that was never filled in is left
            ' empty.
            If mtbDate.Text.Trim = CO_DATETIMENULL Then
                mtbDate.Text = ""
            Else
                ' The text is read from sender, not from mtbDate, so the two are assumed to be the
                ' same control.
                mtbDate.Text = CO_ProcessDate(sender.Text)

            End If

        Catch ex As Exception
        End Try


    End Sub


    Public Shared Sub CO_OpenCalendar(ByVal sender As System.Object, _
     ByVal e As System.EventArgs)

        Dim mtbDate As TextBox
        Dim frmEntryScreen As Form
        Dim arWindowInfo As String()
        Dim fcalCalendar As Global.VelveTia.CO_advTitaniumGP_frmCalendar
        arWindowInfo = New String(CO_WindowAndControlNamesReturned) {}
        Try
            '-- Get parent window details
            arWindowInfo = sender.Parent.GetParentFormDetails(CO_TGPWINDOWDETAILS)
            frmEntryScreen = CO_GetExtForm(arWindowInfo(CO_WINDOWFORMOBJECT))
            '-- So the window stays on top
            frmEntryScreen.TopMost = CType(CO_TopMost, Boolean)
            ' Lookup failures here are not silent. They reach the Catch below, which shows a
            ' calendar error message.
            mtbDate = CType(frmEntryScreen.Controls(CO_WINDOWTABAREANAME).Controls(arWindowInfo(CO_WINDOWTABAREA)).Controls(CO_WINDOWTABPAGE).Controls(arWindowInfo(CO_WINDOWTABTEXTCONTROL)), TextBox)
            fcalCalendar = New Global.VelveTia.CO_advTitaniumGP_frmCalendar
            ' Window repositioning is switched off while the modal calendar is open. Both the
            ' normal path and the Catch switch it back on.
            CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = False
            ' The calendar is placed relative to the entry form's screen position plus the
            ' button's offset inside it.
            fcalCalendar.Left = CInt((frmEntryScreen.Left + sender.Left) - CO_CALENDARPOSITION)
            fcalCalendar.Top = CInt((frmEntryScreen.Top + sender.Top) + CO_CALENDARHEIGHTADJUSTMENT)
            '-- Pass the text value, which by default, gives you the current date
            CO_advTitaniumGP_TitaniumGP.CO_ReturnDate = mtbDate.Text
            '-- Show the modal window
            fcalCalendar.ShowDialog()
            ' ShowDialog blocks until the calendar closes, so CO_ReturnDate holds the calendar's
            ' result by the time it is read on the next lines.
            fcalCalendar.Dispose()
            '-- Once going back to the source window
            '-- Set the values of the text box that is pressed at the control panel
            mtbDate.Text = CO_advTitaniumGP_TitaniumGP.CO_ReturnDate
            '-- So you can move the window again
            CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = True
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = True
            ' The message's result is not acted on, so the handler ends the same way whichever
            ' button is pressed.
            If CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(CO_MESSAGECALENDARERROR, ex.Message), CO_INFORMATION, CO_CONTINUATIONMESSAGE, CO_CANCELMESSAGE, "", Nothing, CO_TGPSERVER) Then

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Normalises a typed date by appending the current year or CO_MONTHPREFIX when the length
    ''' calls for it, inserting dividers, and returning a short date string. Whatever strDate holds
    ''' when the Try ends is returned by the Finally block.
    ''' </summary>
    Public Shared Function CO_ProcessDate(ByVal ip_strStringToProcess As String) As String
        Dim strDate As String
        strDate = ""
        Try
            '-- The string appears as 06/09/1988
            '' add year if missing
            '' add separators if none
            '' process and return a short date
            strDate = Replace(ip_strStringToProcess.Trim, CO_DATETIMEALTDIVIDER, CO_DATETIMEDIVIDER, , , CompareMethod.Text)

            ' The length test uses the untrimmed input, while the later tests use the trimmed and
            ' divider-replaced strDate.
            If ip_strStringToProcess.Length < CO_DATETIMELENGTHMIN Then

                CO_ProcessDate = ""
                Exit Function
            Else

                If strDate.Length = CO_DAYMONTHLENGTHMAX Or strDate.Length = CO_DAYMONTHLENGTHMIN Then

                    ' Input whose length matches a day-and-month form gets the current four-digit
                    ' year from Today appended.
                    strDate = String.Concat(strDate, Year(Today()).ToString.Trim)
                End If

                If strDate.Length = CO_DAYLENGTHMIN Or strDate.Length = CO_DAYLENGTHMAX Then

                    strDate = String.Concat(CO_MONTHPREFIX, strDate)
                End If

                ' The string is rebuilt from three Mid slices taken at fixed start positions, with
                ' CO_DATETIMEDIVIDER placed between them.
                If strDate.Contains(CO_DATETIMEDIVIDER) = CO_ADDITIONINTEGER And strDate.Length = CO_DATETIMELENGTHMIN Then
                    Dim even As String() = New String(CO_STRINGARRAYDIMENSION) {}

                    even(CO_STRINGARRAYPOSITIONONENEW) = Mid(strDate, CO_DAYMONTHSTARTINGPOSITION, CO_DAYMONTHLENGTHMAX)
                    even(CO_STRINGARRAYPOSITIONTWONEW) = CO_DATETIMEDIVIDER
                    even(CO_STRINGARRAYPOSITIONTHREENEW) = Mid(strDate, CO_DAYSTARTINGPOSITION, CO_DAYMONTHLENGTHMAX)
                    even(CO_STRINGARRAYPOSITIONFOURNEW) = CO_DATETIMEDIVIDER
                    even(CO_STRINGARRAYPOSITIONFIVENEW) = Mid(strDate, CO_YEARSTARTINGPOSITION, CO_YEARLENGTH)
                    strDate = String.Concat(even)
                End If
                ' This is the same rebuild as above, applied to strings of length
                ' CO_ADDITIONYEARINTEGER, for example after a year was appended.
                If strDate.Contains(CO_DATETIMEDIVIDER) = CO_ADDITIONINTEGER And strDate.Length = CO_ADDITIONYEARINTEGER Then
                    Dim even As String() = New String(CO_STRINGARRAYDIMENSION) {}

                    even(CO_STRINGARRAYPOSITIONONENEW) = Mid(strDate, CO_DAYMONTHSTARTINGPOSITION, CO_DAYMONTHLENGTHMAX)
                    even(CO_STRINGARRAYPOSITIONTWONEW) = CO_DATETIMEDIVIDER
                    even(CO_STRINGARRAYPOSITIONTHREENEW) = Mid(strDate, CO_DAYSTARTINGPOSITION, CO_DAYMONTHLENGTHMAX)
                    even(CO_STRINGARRAYPOSITIONFOURNEW) = CO_DATETIMEDIVIDER
                    even(CO_STRINGARRAYPOSITIONFIVENEW) = Mid(strDate, CO_YEARSTARTINGPOSITION, CO_YEARLENGTH)

                    strDate = String.Concat(even)

                End If

                ' CDate and ToShortDateString both follow the current culture, so the result's
                ' format depends on the machine's regional settings. A string that fails IsDate is
                ' returned unchanged.
                If IsDate(strDate) Then
                    Dim dtProcessDate As System.DateTime = CDate(strDate)

                    strDate = dtProcessDate.ToShortDateString

                Else
                    ip_strStringToProcess = strDate
                End If
            End If
        Catch ex As Exception
        Finally
            CO_ProcessDate = strDate
        End Try
    End Function
    Public Shared Sub CO_DateResetDate(ByVal sender As System.Object, _
      ByVal e As System.EventArgs)

        Dim dtpControl As DateTimePicker
        Try
            dtpControl = CType(sender, DateTimePicker)
            ' When the picker still holds the CO_STARTDATENULL sentinel, it is moved to the
            ' current date and time. A sender that is not a DateTimePicker throws on the cast, and
            ' the exception is swallowed.
            If dtpControl.Value = CO_STARTDATENULL Then
                dtpControl.Value = Now
            End If
        Catch ex As Exception

        End Try


    End Sub

End Class
End Namespace
