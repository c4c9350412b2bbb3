' Fills a form control with values from SQL scripts stored on the control itself and returns the
' value the control should hold. A single shared function dispatches on the control's exact
' runtime type: text boxes, check boxes, multi-column combo boxes and tree views each supply a
' different mix of main, autocomplete and default-value scripts. Every script runs on
' DictionaryAddIn.FourthConnection after EnsureConnected, with up to six caller values bound as
' parameters. Query errors are caught and shown in a message, and when the later single-value or
' default-value queries load a value the hosting frmElastic is flagged as having unsaved changes.
Imports System.Data.SqlClient
Imports daltaDex
Namespace App
    Partial Friend Class FormEventHandlers


        ''' <summary>
        ''' Each keyN only switches its valueN on or off: when keyN is blank, or the script's
        ''' uppercased text lacks the matching marker from StringTable, no parameter is added for
        ''' it, and the key text itself is never sent. The result is built in newValue and returned
        ''' from the Finally block, so the caller gets a value even when a query fails. Type checks
        ''' use GetType() Is, so a subclass of these controls matches no branch, runs no query and
        ''' gets an empty string back.
        ''' </summary>
        Public Shared Function PopulateControlFromSql(targetControl As Control, key1 As String, value1 As String, key2 As String, value2 As String, key3 As String, value3 As String, key4 As String, value4 As String, key5 As String, value5 As String, key6 As String, value6 As String) As String

            ' Created up front so textControl is never Nothing. The Catch reports sqlScript,
            ' the main script read from whichever control type matched.
            Dim textControl As New advTextBox
            Dim treeControl As New advTreeView

            Dim sqlScript As String = ""
            Dim defaultValue As String = ""
            Dim defaultValueScript As String = ""
            Dim currentText As String = ""
            Dim autoCompleteScript As String = ""
            Dim comboControl As advMultiColumnComboBox
            Dim comboItem As advMultiColumnComboBoxItem

            ' Set only where a query actually wrote a value; it decides in the Finally block
            ' whether the hosting form is flagged as changed.
            Dim changed As Boolean = False

            ' Return value; each script block below may overwrite it, so the last block that reads
            ' a row decides the result.
            Dim newValue As String = ""
            comboControl = Nothing
            comboItem = Nothing


            ' Type tests compare exact runtime types; the text box settings are read here, before
            ' any query runs.
            If targetControl.GetType() Is GetType(advTextBox) Then
                textControl = CType(targetControl, advTextBox)
                ' A text box's configured default seeds the return value and stands unless the shown
                ' text of a text box with no script or a later query overwrites newValue.
                If textControl.DefaultValue <> "" Then newValue = textControl.DefaultValue
                sqlScript = textControl.SQLScript
                autoCompleteScript = textControl.AutoCompleteScript
            End If
            If autoCompleteScript Is Nothing Then autoCompleteScript = ""
            ' A check box supplies only a main script; it has no default value, default-value
            ' script or autocomplete script.
            If targetControl.GetType() Is GetType(advCheckBox) Then
                cCheckBox = CType(targetControl, advCheckBox)
                sqlScript = cCheckBox.SQLScript
            End If

            ' The combo box is the only type that supplies defaultValue and defaultValueScript,
            ' both used after its list is built.
            If targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                comboControl = CType(targetControl, advMultiColumnComboBox)
                sqlScript = comboControl.SQLScript
                autoCompleteScript = comboControl.AutoCompleteScript
                defaultValue = comboControl.DefaultValue
                defaultValueScript = comboControl.DefaultValueSQLScript
            End If

            ' The tree view uses its SecondaryText as the main script, so the query blocks below
            ' still run for it; they write no tree nodes, only newValue and changed.
            If targetControl.GetType() Is GetType(advTreeView) Then
                treeControl = CType(targetControl, advTreeView)
                sqlScript = treeControl.SecondaryText
                ' Called outside the Try, so an exception from filling the tree is not caught by
                ' the message handler below and leaves this function.
                PopulateTreeFromQuery(treeControl, value1, value2, value3, value4, value5, value6)
            End If


            '///get the old value first
            If targetControl.GetType() Is GetType(advTextBox) Then
                If textControl.ShowAsReadOnly Then
                    defaultValue = defaultValue
                End If

                ' A typed value wins only for a plain text box: not read-only, with neither an
                ' autocomplete nor a main script. Example: Text "  abc ", DefaultValue "N/A" and
                ' no scripts give newValue "abc"; the same box with a main script keeps "N/A"
                ' until a query replaces it.
                If textControl.Text.Trim <> "" And Not textControl.ShowAsReadOnly And textControl.AutoCompleteScript = "" And Trim(sqlScript) = "" Then
                    newValue = textControl.Text.Trim
                End If
            End If
            If targetControl.GetType() Is GetType(advCheckBox) Then
                PopulateControlFromSql = ""
            End If
            ' For a combo box the current Text is the fallback result, kept only if no script row
            ' replaces it.
            If targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                If comboControl.Text.Trim <> "" Then newValue = comboControl.Text.Trim
            End If
            ' Normalised here because the checks below call Trim and ToUpper on these strings.
            If sqlScript Is Nothing Then sqlScript = ""
            If defaultValue Is Nothing Then defaultValue = ""
            If defaultValueScript Is Nothing Then defaultValueScript = ""

            Try
                If sqlScript.Trim <> "" Then
                    DictionaryAddIn.EnsureConnected(False)
                    Dim command As SqlCommand
                    command = New SqlCommand
                    command.Connection = DictionaryAddIn.FourthConnection
                    command.CommandType = CommandType.Text
                    command.CommandText = sqlScript
                    ' Example: key1 "Customer" and value1 "42", with the marker present in the
                    ' script, add one parameter carrying "42"; with key1 blank no parameter is
                    ' added even if the script references it, and SQL Server then raises an error
                    ' that the Catch shows. Values go through AddWithValue, so they are never
                    ' pasted into the SQL text.
                    If key1.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821563)) Then Dim param1 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821419), value1)
                    If key2.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821574)) Then Dim param2 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821430), value2)
                    If key3.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821585)) Then Dim param3 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821441), value3)
                    If key4.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821596)) Then command.Parameters.AddWithValue(StringTable.ReadString(821452), value4)
                    If key5.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821607)) Then Dim param5 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821463), value5)
                    If key6.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821618)) Then Dim param6 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821474), value6)
                    ' The Using block closes this reader even when reading throws.
                    Using reader As SqlDataReader = command.ExecuteReader
                    ' The combo's list is rebuilt from scratch on each call, and a blank first
                    ' item is added so index 0 can stand for no choice.
                    If targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                        comboControl = CType(targetControl, advMultiColumnComboBox)
                        comboControl.Items.Clear()
                        comboControl.Items.Add(New advMultiColumnComboBoxItem("", "", "", ""))
                    End If
                    ' Each row first sets newValue from column 0 (empty for NULL); the type
                    ' branches below then decide whether to stop or keep reading.
                    While reader.Read
                        If reader.HasRows Then
                            If IsDBNull(reader(0)) Then
                                newValue = ""
                            Else
                                newValue = CType(reader(0), String)
                                If reader.FieldCount > 1 Then
                                    Dim secondColumn As String = reader(1).ToString
                                End If
                            End If
                        End If
                        ' A text box with no autocomplete script and a check box both take only
                        ' the first row: the value-loaded handler is raised once and the loop
                        ' ends.
                        If targetControl.GetType() Is GetType(advTextBox) And textControl.AutoCompleteScript = "" Then
                            Dim args As New EventArgs
                            OnControlValueLoaded(textControl, args)
                            Exit While
                        ElseIf targetControl.GetType() Is GetType(advCheckBox) Then
                            Dim args As New EventArgs
                            OnControlValueLoaded(cCheckBox, args)
                            Exit While
                        ElseIf targetControl.GetType() Is GetType(advTextBox) Then
                            If Not IsDBNull(reader(0)) Then textControl.AutoCompleteCustomSource.Add(reader(0))
                        End If
                        ' Every row becomes one combo item; with two or more columns, column 0 and
                        ' column 1 fill the first two item fields. Example: rows ("A","Alpha") and
                        ' ("B","Beta") give the items blank, A/Alpha, B/Beta.
                        If targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                            If reader.FieldCount > 1 Then
                                If comboControl.Items.Count = 0 Then
                                    comboControl.Items.Add(New advMultiColumnComboBoxItem("", "", "", ""))
                                End If
                                comboItem = New advMultiColumnComboBoxItem(reader(0).ToString.Trim, reader(1).ToString.Trim, "", "")
                            ElseIf Not reader(0) Is Nothing Then
                                If comboControl.Items.Count = 0 Then
                                    Dim blankIndex As Integer = comboControl.Items.Add(New advMultiColumnComboBoxItem("", "", "", ""))
                                End If
                                comboItem = New advMultiColumnComboBoxItem(reader(0).ToString.Trim, "", "", "")
                            Else
                                If comboControl.Items.Count = 0 Then comboControl.Items.Add(New advMultiColumnComboBoxItem("", "", "", ""))
                                comboItem = New advMultiColumnComboBoxItem("", "", "", "")
                            End If
                            Dim itemIndex As Integer = comboControl.Items.Add(comboItem)
                            ' Cleared per row, so once any row is read the combo's earlier Text no
                            ' longer counts and the result comes from the blocks below.
                            newValue = ""
                        End If
                    End While
                    reader.Close()
                    End Using
                End If
                ' Text box autocomplete: the list is replaced with every non-NULL column 0 of this
                ' script's rows; newValue is not touched here.
                If autoCompleteScript.Trim <> "" And targetControl.GetType() Is GetType(advTextBox) Then
                    DictionaryAddIn.EnsureConnected(False)
                    Dim command As SqlCommand
                    command = New SqlCommand
                    command.Connection = DictionaryAddIn.FourthConnection
                    command.CommandType = CommandType.Text
                    command.CommandText = autoCompleteScript
                    If key1.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821563)) Then Dim param1 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821419), value1)
                    If key2.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821574)) Then command.Parameters.AddWithValue(StringTable.ReadString(821430), value2)
                    If key3.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821585)) Then command.Parameters.AddWithValue(StringTable.ReadString(821441), value3)
                    If key4.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821596)) Then Dim param4 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821452), value4)
                    If key5.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821607)) Then command.Parameters.AddWithValue(StringTable.ReadString(821463), value5)
                    If key6.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821618)) Then Dim param6 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821474), value6)

                    Dim reader As SqlDataReader = command.ExecuteReader
                    textControl.AutoCompleteCustomSource.Clear()
                    While reader.Read
                        Dim hasRows = reader.HasRows
                        If targetControl.GetType() Is GetType(advTextBox) Then
                            If Not IsDBNull(reader(0)) Then
                                Dim addedIndex As Integer = textControl.AutoCompleteCustomSource.Add(reader(0))
                            End If
                        End If
                    End While
                    reader.Close()
                End If
                ' Combo autocomplete: the list is replaced as for the text box, but each row also
                ' overwrites newValue, so the last row's column 0 (empty for NULL) becomes the
                ' pending result.
                If autoCompleteScript.Trim <> "" And targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                    DictionaryAddIn.EnsureConnected(False)
                    Dim command As SqlCommand
                    command = New SqlCommand
                    command.Connection = DictionaryAddIn.FourthConnection
                    command.CommandType = CommandType.Text
                    command.CommandText = autoCompleteScript
                    If key1.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821563)) Then Dim param1 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821419), value1)
                    If key2.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821574)) Then Dim param2 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821430), value2)
                    If key3.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821585)) Then Dim param3 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821441), value3)
                    If key4.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821596)) Then command.Parameters.AddWithValue(StringTable.ReadString(821452), value4)
                    If key5.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821607)) Then Dim param5 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821463), value5)
                    If key6.Trim <> "" And autoCompleteScript.ToUpper.Contains(StringTable.ReadString(821618)) Then command.Parameters.AddWithValue(StringTable.ReadString(821474), value6)
                    Dim reader As SqlDataReader = command.ExecuteReader
                    comboControl.AutoCompleteCustomSource.Clear()
                    While reader.Read
                        If reader.HasRows Then
                            If IsDBNull(reader(0)) Then
                                newValue = ""
                            Else
                                newValue = CType(reader(0), String)
                            End If
                        End If
                        If Not IsDBNull(reader(0)) Then
                            Dim addedIndex As Integer = comboControl.AutoCompleteCustomSource.Add(CType(reader(0), String))
                        End If
                    End While
                    reader.Close()
                End If
                ' Selection runs after the lists are built: index 0, the blank item when the main
                ' script ran, is chosen first, then any item matching defaultValue.
                If Not comboControl Is Nothing Then
                    If comboControl.Items.Count > 0 Then comboControl.SelectedIndex = 0
                    If defaultValue.Trim <> "" Then
                        For index As Integer = 0 To comboControl.Items.Count - 1
                            ' The compared property is read late-bound by a name from StringTable.
                            ' The loop does not stop at a match, so with duplicates the last match
                            ' is selected. Example: defaultValue "B" with items blank, A, B, where
                            ' item 2's property reads "B", selects index 2 and sets newValue to
                            ' "B".
                            If CallByName(comboControl.Items(index), StringTable.ReadString(16315), CallType.Get) = defaultValue Then
                                comboControl.SelectedIndex = index
                                comboControl.SelectedItem = CType(comboControl.Items(index), advMultiColumnComboBoxItem)
                                newValue = defaultValue
                            End If
                        Next
                    End If
                End If
                ' currentText decides whether the single-value query below runs; it stays empty
                ' for a tree view and for an unchecked check box, so those always query again.
                If targetControl.GetType() Is GetType(advTextBox) Then currentText = textControl.Text
                ' A checked box yields the text of True; an unchecked one leaves currentText
                ' empty.
                If targetControl.GetType() Is GetType(advCheckBox) AndAlso cCheckBox.Checked Then currentText = cCheckBox.Checked.ToString
                If targetControl.GetType() Is GetType(advMultiColumnComboBox) Then currentText = comboControl.Text
                If targetControl.Name = StringTable.ReadString(825971) Then
                End If
                ' Runs the main script again, reading only the first row, to fill a control that
                ' is still blank; combo boxes are excluded because their main script already
                ' supplied the list. For a text box this repeats the first loop's query when its
                ' text is still empty at this point.
                If sqlScript.Trim <> "" And currentText.Trim = "" And Not targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                    DictionaryAddIn.EnsureConnected(False)
                    Dim command As SqlCommand
                    command = New SqlCommand
                    command.Connection = DictionaryAddIn.FourthConnection
                    command.CommandType = CommandType.Text
                    command.CommandText = sqlScript
                    If key1.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821563)) Then command.Parameters.AddWithValue(StringTable.ReadString(821419), value1)
                    If key2.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821574)) Then Dim param2 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821430), value2)
                    If key3.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821585)) Then Dim param3 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821441), value3)
                    If key4.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821596)) Then command.Parameters.AddWithValue(StringTable.ReadString(821452), value4)
                    If key5.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821607)) Then Dim param5 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821463), value5)
                    If key6.Trim <> "" And sqlScript.ToUpper.Contains(StringTable.ReadString(821618)) Then command.Parameters.AddWithValue(StringTable.ReadString(821474), value6)
                    Dim reader As SqlDataReader = command.ExecuteReader
                    ' Only a non-NULL first column counts as a loaded value and sets changed; a
                    ' NULL leaves newValue empty without flagging the form.
                    If reader.Read Then
                        If reader.HasRows Then
                            If IsDBNull(reader(0)) Then
                                newValue = ""
                            Else
                                newValue = reader(0).ToString.Trim
                                changed = True
                            End If
                        End If
                        ' A text box's Text is not assigned here; the value leaves only through
                        ' the return value, alongside the raised handler.
                        If targetControl.GetType() Is GetType(advTextBox) Then
                            Dim args As New EventArgs
                            OnControlValueLoaded(textControl, args)
                        ElseIf targetControl.GetType() Is GetType(advCheckBox) Then
                            Dim args As New EventArgs
                            OnControlValueLoaded(cCheckBox, args)
                            ' A check box is ticked only when the value equals the StringTable
                            ' text; any other value leaves Checked as it was rather than clearing
                            ' it.
                            If newValue = StringTable.ReadString(13381) Then
                                cCheckBox.Checked = True
                                changed = True
                            End If
                        End If
                        If targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                            comboControl.Text = newValue
                            newValue = ""
                            changed = True
                        End If
                    End If
                    reader.Close()
                End If
                ' Only a combo box sets defaultValueScript, so this block serves combo boxes; it
                ' runs after selection by defaultValue, so a returned row overrides the displayed
                ' Text.
                If defaultValueScript.Trim <> "" Then
                    DictionaryAddIn.EnsureConnected(False)
                    Dim command As SqlCommand
                    command = New SqlCommand
                    command.Connection = DictionaryAddIn.FourthConnection
                    command.CommandType = CommandType.Text
                    command.CommandText = defaultValueScript
                    If key1.Trim <> "" And defaultValueScript.ToUpper.Contains(StringTable.ReadString(821563)) Then Dim param1 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821419), value1)
                    If key2.Trim <> "" And defaultValueScript.ToUpper.Contains(StringTable.ReadString(821574)) Then Dim param2 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821430), value2)
                    If key3.Trim <> "" And defaultValueScript.ToUpper.Contains(StringTable.ReadString(821585)) Then Dim param3 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821441), value3)
                    If key4.Trim <> "" And defaultValueScript.ToUpper.Contains(StringTable.ReadString(821596)) Then Dim param4 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821452), value4)
                    If key5.Trim <> "" And defaultValueScript.ToUpper.Contains(StringTable.ReadString(821607)) Then Dim param5 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821463), value5)
                    If key6.Trim <> "" And defaultValueScript.ToUpper.Contains(StringTable.ReadString(821618)) Then Dim param6 As SqlParameter = command.Parameters.AddWithValue(StringTable.ReadString(821474), value6)
                    Dim reader As SqlDataReader = command.ExecuteReader
                    If reader.Read Then
                        If reader.HasRows Then
                            If IsDBNull(reader(0)) Then
                                newValue = ""
                            Else
                                newValue = reader(0).ToString.Trim
                                changed = True
                            End If
                        End If

                        ' The default lands in the combo's Text and the return value is cleared,
                        ' so a combo filled this way returns an empty string; changed is set even
                        ' when the row held NULL.
                        If targetControl.GetType() Is GetType(advMultiColumnComboBox) Then
                            comboControl.Text = newValue
                            newValue = ""
                            changed = True
                        End If
                    End If
                    reader.Close()
                End If
            Catch ex As Exception
                ' The error is shown and not rethrown, so the function still returns whatever
                ' newValue held when the failure happened, even if the autocomplete or
                ' default-value script was the one that failed.
                Dim messageResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(825986) + ex.Message + StringTable.ReadString(16995) + sqlScript, StringTable.ReadString(821680), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Finally
                ' Assigning the function name in Finally makes this the result on both the success
                ' and the error path.
                PopulateControlFromSql = newValue

                If changed = True Then
                    ' The control must sit exactly four Parent levels below a frmElastic; another
                    ' nesting makes this cast fail, and because it runs in Finally that exception
                    ' leaves the function.
                    CType(targetControl.Parent.Parent.Parent.Parent, frmElastic).HasUnsavedChanges = True
                End If

            End Try

        End Function

    End Class
End Namespace
