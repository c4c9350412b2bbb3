' Shared event handlers for a filter grid, date text boxes and date pickers, mostly reading their
' inputs from the sender by late-bound property lookups whose names come from StringTable. The
' date handlers find their text box from a three-part String array on the sender: a form key for
' ResolveForm, a container name, then a text box name. SelectDateField and FormatDateField form a
' pair: one puts a placeholder into an empty box, and the other clears that placeholder or writes
' back normalized text. PickDateInDialog swaps text with a picker dialog through DictionaryAddIn's
' shared SelectedDateText field.
Imports TenTec.Windows.iGridLib

Namespace App
    Partial Friend Class FormEventHandlers

        Private Shared Sub AutoSizeColumns(ByVal grid As iGrid)
            ' Each column is fitted to its content first, so the later widening adds to the fitted
            ' width.
            For Each col As iGCol In grid.Cols
                col.AutoWidth()
            Next
            ' The grid needs at least three columns, or this index throws.
            grid.Cols(2).Width += 65
        End Sub

        Public Shared Sub InitializeFilterGrid(ByVal sender As Object, ByVal e As EventArgs)
            ' The inner lookup reads a property of the sender, and the outer lookup reads an
            ' indexed property on that result with one argument. The result must cast to iGrid.
            ExcelGridExporter.ExportGrid(CType(CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(798288), CallType.Get, StringTable.ReadString(801478)), iGrid))
        End Sub

        Public Shared Sub SetFilterGrid(ByVal sender As Object, ByVal e As EventArgs)
            ' Stores the same grid that InitializeFilterGrid exports into the shared
            ' FGridFilter.Grid, so later filter calls act on it.
            FGridFilter.Grid = CType(CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(798288), CallType.Get, StringTable.ReadString(801478)), iGrid)
        End Sub

        Public Shared Sub SelectDateField(ByVal sender As Object, ByVal e As EventArgs)
            Try
                Dim txt As TextBox
                Dim parts(2) As String
                ' The array needs at least three elements; a shorter one throws, and the empty
                ' Catch hides the error.
                parts = CType(CallByName(CallByName(sender, StringTable.ReadString(814273), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())
                Dim frm As daltaDex.frmElastic = ResolveForm(parts(0))
                frm.TopMost = False
                ' Walks the named control, then the control named parts(1), then its first child,
                ' then the box named parts(2).
                txt = CType(frm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox)
                If txt.Text.Trim() = "" Then
                    txt.Text = StringTable.ReadString(814327)
                End If
                txt.SelectAll()
            Catch ex As Exception
            End Try
        End Sub

        Public Shared Sub FormatDateField(ByVal sender As Object, ByVal e As EventArgs)
            Try
                Dim txt As TextBox
                Dim parts(2) As String
                parts = CType(CallByName(CallByName(sender, StringTable.ReadString(814273), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())
                Dim frm As daltaDex.frmElastic = ResolveForm(parts(0))
                frm.TopMost = False
                txt = CType(frm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox)
                ' Only the exact placeholder from SelectDateField is cleared; any other text is
                ' replaced by the normalized value of a sender property.
                If txt.Text.Trim() = StringTable.ReadString(814327) Then
                    txt.Text = ""
                Else
                    txt.Text = NormalizeDateText(CStr(CallByName(sender, StringTable.ReadString(793020), CallType.Get)))
                End If
            Catch ex As Exception
            End Try
        End Sub

        Public Shared Sub PickDateInDialog(ByVal sender As Object, ByVal e As EventArgs)
            Dim txt As TextBox
            Dim parts(2) As String
            Try
                parts = CType(CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())
                Dim frm As Form = ResolveForm(parts(0))
                frm.TopMost = False
                txt = CType(frm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox)
                Dim dlg As Form = New DatePickerForm()
                ' Events stay off while the dialog is open, and Finally turns them back on even if
                ' a step throws.
                DictionaryAddIn.EventsEnabled = False
                ' Places the dialog from the form's position plus the sender's coordinates,
                ' shifted 50 left and 52 down.
                dlg.Left = CInt(frm.Left + CallByName(sender, StringTable.ReadString(814347), CallType.Get) - 50)
                dlg.Top = CInt(frm.Top + CallByName(sender, StringTable.ReadString(791121), CallType.Get) + 52)
                DictionaryAddIn.SelectedDateText = txt.Text
                Dim result As DialogResult = dlg.ShowDialog()
                ' The shared text is copied back whatever the dialog result, so a cancelled dialog
                ' leaves whatever the dialog left there.
                txt.Text = DictionaryAddIn.SelectedDateText
                dlg.Dispose()
                DictionaryAddIn.EventsEnabled = True
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(StringTable.ReadString(814356) + ex.Message, StringTable.ReadString(814477), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Finally
                DictionaryAddIn.EventsEnabled = True
            End Try
        End Sub

        Public Shared Function NormalizeDateText(ByVal text As String) As String
            Dim dateText As String = ""
            Try
                dateText = Replace(text.Trim(), StringTable.ReadString(108101), StringTable.ReadString(114459), 1, -1, CompareMethod.Binary)
                ' For example, a four-character input such as 0315 gets the current year's digits
                ' appended. If neither table string occurs in it, it has eight characters and is
                ' split 2-2-4 below.
                If dateText.Length = 3 Or dateText.Length = 4 Then
                    dateText += Year(Today).ToString().Trim()
                End If
                ' Input shorter than six characters after the year step yields an empty string.
                If dateText.Length < 6 Then
                    dateText = ""
                    NormalizeDateText = ""
                    Exit Function
                End If
                If dateText.Length = 5 Or dateText.Length = 7 Then
                    dateText = StringTable.ReadString(13378) + dateText
                End If
                ' Only unseparated text of exactly eight or six characters is split; any other
                ' length reaches IsDate unchanged.
                If Not dateText.Contains(StringTable.ReadString(114459)) And dateText.Length = 8 Then
                    dateText = Mid(dateText, 1, 2) + StringTable.ReadString(114459) + Mid(dateText, 3, 2) + StringTable.ReadString(114459) + Mid(dateText, 5, 4)
                End If
                If Not dateText.Contains(StringTable.ReadString(114459)) And dateText.Length = 6 Then
                    dateText = Mid(dateText, 1, 2) + StringTable.ReadString(114459) + Mid(dateText, 3, 2) + StringTable.ReadString(114459) + Mid(dateText, 5, 2)
                End If
                If IsDate(dateText) Then
                    dateText = CDate(dateText).ToShortDateString()
                Else
                    text = dateText
                End If
            Catch ex As Exception
            Finally
                ' If a step throws, the value built so far is returned.
                NormalizeDateText = dateText
            End Try
        End Function

        Public Shared Sub ResetEmptyDatePicker(ByVal sender As Object, ByVal e As EventArgs)
            Try
                Dim picker As DateTimePicker = CType(sender, DateTimePicker)
                ' A picker still holding 1 January 1900 is moved to the current date and time. A
                ' sender that is not a DateTimePicker fails the cast, and the empty Catch ignores
                ' it.
                If picker.Value = #1/1/1900# Then
                    picker.Value = Now
                End If
            Catch ex As Exception
            End Try
        End Sub

    End Class
End Namespace
