' Edits one row of SCH_USER_NOTE in a form whose caller fills the public fields before showing it.
' Load underlines the labels and fills the alert-user and category suggestions over
' DictionaryAddIn.FourthConnection. When _recordId is not -1, Load then reads the row over
' _connection into the controls. Change handlers set _isDirty, while Load, save and delete clear
' it; NoteEditForm_Closing reads it to offer a save, running tsSave_Click with _savingOnClose
' raised. Save inserts for id -1 and otherwise updates by KEY; delete only marks the row
' completed.
Imports System.Data.SqlClient
Imports System.ComponentModel
Namespace App
Friend Class NoteEditForm
    ''' <summary>
    ''' Supplied by the caller. Load, save and delete each open it when it is Closed, and leave
    ''' quietly if it is still not Open after that.
    ''' </summary>
    Public _connection As SqlConnection
    ''' <summary>
    ''' -1 marks a new note: Load skips the read and save builds an INSERT. Any other value is taken
    ''' as the row's KEY and written as digits into the load SELECT, the UPDATE and the delete
    ''' UPDATE.
    ''' </summary>
    Public _recordId As Integer = 0
    Public _sequenceNumber As Integer = 0
    Public _titleSuffix As String = ""
    Public _notesText As String = ""
    Public _recordKey As String = ""
    Public _userName As String = ""
    Public _categoryText As String = ""
    ''' <summary>
    ''' Set by every field change handler. It is cleared at the end of Load, after each save attempt
    ''' and after a confirmed delete; NoteEditForm_Closing offers to save only while it is True.
    ''' </summary>
    Public _isDirty As Boolean = False
    ''' <summary>
    ''' True only while NoteEditForm_Closing runs the save, so tsSave_Click skips its own Me.Close
    ''' on a form that is already closing.
    ''' </summary>
    Private _savingOnClose As Boolean = False

    Private Sub NoteEditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader = Nothing
        Dim sql As String = ""
        ' These caller values show at once and remain when no row is read, as for a new note; a
        ' loaded row overwrites them.
        txtKey.Text = _recordKey
        txtUser.Text = _userName

        Try

            'Set atrributes
            Me.Text = StringTable.ReadString(4092599) & _titleSuffix
            ' Each of the eight labels below loses its border and gets a child label one pixel
            ' high, docked to its bottom in light gray, which draws as an underline across the
            ' label. AutoSize is turned off so the designed width stays.
            Label1.BorderStyle = BorderStyle.None
            Label1.AutoSize = False
            Dim line1 As New Label

            With line1
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label1.Controls.Add(line1)
            Label2.BorderStyle = BorderStyle.None
            Label2.AutoSize = False
            Dim line2 As New Label

            With line2
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label2.Controls.Add(line2)
            Label4.BorderStyle = BorderStyle.None
            Label4.AutoSize = False
            Dim line4 As New Label

            With line4
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label4.Controls.Add(line4)
            Label5.BorderStyle = BorderStyle.None
            Label5.AutoSize = False
            Dim line5 As New Label

            With line5
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label5.Controls.Add(line5)
            Label6.BorderStyle = BorderStyle.None
            Label6.AutoSize = False
            Dim line6 As New Label

            With line6
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label6.Controls.Add(line6)
            Label7.BorderStyle = BorderStyle.None
            Label7.AutoSize = False
            Dim line7 As New Label

            With line7
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label7.Controls.Add(line7)
            Label8.BorderStyle = BorderStyle.None
            Label8.AutoSize = False
            Dim line8 As New Label

            With line8
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label8.Controls.Add(line8)
            Label9.BorderStyle = BorderStyle.None
            Label9.AutoSize = False
            Dim line9 As New Label

            With line9
                .Height = 1
                .Dock = DockStyle.Bottom
                .BackColor = Color.LightGray
            End With

            Label9.Controls.Add(line9)
            ' With ListItems as the source, suggestions come from the combo's Items, which
            ' LoadUserSuggestions fills besides returning its collection.
            cmbAlertUsers.AutoCompleteSource = AutoCompleteSource.ListItems
            ' Both loaders run inside Load's Try, so a failing query is reported under NOTES_LOAD
            ' and the record is not read.
            cmbAlertUsers.AutoCompleteCustomSource = LoadUserSuggestions()
            cmbAlertUsers.AutoCompleteMode = AutoCompleteMode.SuggestAppend

            txtCategory.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtCategory.AutoCompleteCustomSource = LoadCategorySuggestions()
            txtCategory.AutoCompleteMode = AutoCompleteMode.SuggestAppend

            'Load the record
            If _recordId <> -1 Then

                ' A connection that is neither Closed nor Open, such as Connecting or Broken, is
                ' not reopened. The check below then leaves Load, and the Finally still clears
                ' _isDirty.
                If _connection.State = System.Data.ConnectionState.Closed Then
                    _connection.Open()
                End If

                If _connection.State <> System.Data.ConnectionState.Open Then
                    Exit Sub
                End If

                sql &= "SELECT * FROM SCH_USER_NOTE "
                sql &= "LEFT OUTER JOIN SYC00500 ON SCH_USER_NOTE.USERID = SYC00500.USERID "
                sql &= "WHERE [KEY] = " & _recordId.ToString
                sql &= StringTable.ReadString(4093050)

                cmd.CommandText = sql

                cmd.CommandType = CommandType.Text
                cmd.Connection = _connection

                reader = cmd.ExecuteReader

                ' Only the first row is used. Each column is copied only when it is not DBNull, so
                ' a null column keeps the control's design-time value or the caller's value set
                ' above.
                If reader.Read Then

                    If Not IsDBNull(reader("KEY")) Then txtKey.Text = reader("KEY") + "/" + _recordId.ToString.Trim + StringTable.ReadString(12139)
                    If Not IsDBNull(reader("USERID")) Then txtUser.Text = reader("USERID")
                    If Not IsDBNull(reader("NoteDate")) Then dtNoteDate.Value = reader("NoteDate")
                    If Not IsDBNull(reader("Subject")) Then txtSubject.Text = reader("Subject")
                    If Not IsDBNull(reader("Note")) Then txtNotes.Text = reader("Note")
                    If Not IsDBNull(reader("USERID")) Then txtUser.Text = reader("USERID")
                    If Not IsDBNull(reader("Category")) Then txtCategory.Text = reader("Category")
                    If Not IsDBNull(reader("AlertOnDate")) Then dtDueAlertOn.Value = reader("AlertOnDate")
                    If Not IsDBNull(reader("AlertUser")) Then cmbAlertUsers.Text = reader("AlertUser")
                    ' Alert and Completed go straight into Checked, which works for values that
                    ' convert to Boolean, as a SQL bit column does.
                    If Not IsDBNull(reader("Alert")) Then chkAlert.Checked = reader("Alert")
                    If Not IsDBNull(reader("Completed")) Then chkCompleted.Checked = reader("Completed")

                End If

                ' The reader is closed here on success and again in Finally. A second Close on a
                ' SqlDataReader has no effect, and the one in Finally covers an exception thrown
                ' after ExecuteReader.
                reader.Close()
                txtNotes.Select()

            End If

        Catch ex As Exception
            ' The error is shown with ex.Message, and the form still opens with whatever controls
            ' were already filled.
            DictionaryAddIn.ShowMessage("ERROR: NOTES_LOAD" & vbCrLf & ex.Message, StringTable.ReadString(798204), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        Finally
            ' Filling the controls above raises the TextChanged, ValueChanged and CheckedChanged
            ' handlers, which set _isDirty. Resetting it here means a note that was only opened
            ' does not prompt on close. This also runs when the load fails, after the Catch has
            ' shown the error.
            If reader IsNot Nothing Then reader.Close()
            _isDirty = False
        End Try

    End Sub
    Function LoadUserSuggestions() As AutoCompleteStringCollection

        Dim data As New AutoCompleteStringCollection
        Dim i As Integer
        cmbAlertUsers.Items.Clear()
        ' Called before the command is built on DictionaryAddIn.FourthConnection, which both
        ' suggestion loaders use instead of _connection.
        Call DictionaryAddIn.EnsureConnected(False)
        Dim cmd As New SqlCommand("SELECT [NAME] FROM [SYC00300] where USERID in " _
        & "(select USERID from SYC00200 where GRPID = @GroupId)", DictionaryAddIn.FourthConnection)
        cmd.Parameters.AddWithValue("@GroupId", If(DictionaryAddIn.ServerName2, ""))
        Dim dr As SqlDataReader = cmd.ExecuteReader()

        Do While dr.Read()
            i = data.Add(dr(0).ToString)
            i = cmbAlertUsers.Items.Add(dr(0).ToString)
        Loop

        dr.Close()
        cmd.Dispose()
        Return data

    End Function
    ''' <summary>
    ''' Returns each distinct stored Category in sorted order. A NULL category comes back as an
    ''' empty string, since DBNull.ToString returns String.Empty.
    ''' </summary>
    Function LoadCategorySuggestions() As AutoCompleteStringCollection

        Dim data As New AutoCompleteStringCollection
        Dim i As Integer
        Call DictionaryAddIn.EnsureConnected(False)
        Dim cmd As New SqlCommand("SELECT DISTINCT [Category] FROM [SCH_USER_NOTE] order by category", DictionaryAddIn.FourthConnection)
        Dim dr As SqlDataReader = cmd.ExecuteReader()

        Do While dr.Read()
            i = data.Add(dr(0).ToString)
        Loop

        dr.Close()
        cmd.Dispose()
        Return data

    End Function
    ''' <summary>
    ''' Builds one statement, an INSERT for a new note or an UPDATE by KEY otherwise. It mixes
    ''' quoted literals escaped by EscapeSqlLiteral, StringTable fragments and plain numbers,
    ''' attaches four named parameters, and runs everything in a single ExecuteNonQuery.
    ''' </summary>
    Private Sub tsSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsSave.Click
        Dim cmd As New SqlCommand

        Try
            If _connection.State = ConnectionState.Closed Then _connection.Open()

            ' Exit Sub here still runs the Finally, so _isDirty is cleared, but it skips the
            ' Me.Close after the Try and the form stays open.
            If _connection.State <> System.Data.ConnectionState.Open Then
                Exit Sub
            End If

            Dim sql As String = ""

            If _recordId = -1 Then 'NEW Record

                sql = "INSERT INTO [SCH_USER_NOTE] ( " & _
                    "[KEY] " & _
                    ",[RecordType] " & _
                    ",[Object] " & _
                    ",[ObjectKey] " & _
                    ",[NoteDate] " & _
                    ",[UserID] " & _
                    ",[ModifedBy] " & _
                    ",[ModifiedDate] " & _
                    ",[NoteType] " & _
                    ",[Subject] " & _
                    ",[Note] " & _
                    ",[Category] " & _
                    ",[AlertOnDate] " & _
                    ",[AlertUser] " & _
                    ",[Alert] " & _
                    ",[Completed]" & _
                    ") VALUES ( "
                ' Text values are wrapped in single quotes with any embedded quotes doubled, and
                ' each is followed by a fragment read from StringTable.
                sql &= "'" & EscapeSqlLiteral(_titleSuffix.ToString.Trim) & StringTable.ReadString(794799)
                sql &= "'" & EscapeSqlLiteral(_recordKey.ToString.Trim) & StringTable.ReadString(794799)
                ' Dates are written in the sortable ISO 8601 form, which does not depend on the
                ' current culture and which the server parses the same way everywhere.
                sql &= "'" & dtNoteDate.Value.ToString("s") & StringTable.ReadString(794799)
                sql &= "'" & EscapeSqlLiteral(_userName.Trim) & StringTable.ReadString(794799)
                ' The note type is the first checked button in the order Note, Event, Meeting,
                ' Call, eMail. With none checked the literal is empty. The UPDATE branch uses the
                ' same chain for [Object].
                sql &= "'" & (If(rbNote.Checked, "Note", If(rbEvent.Checked, "Event", If(rbMeeting.Checked, "Meeting", If(rbCall.Checked, "Call", If(rbeMail.Checked, "eMail", "")))))) & StringTable.ReadString(827095)
                sql &= "'" & EscapeSqlLiteral(_notesText) & StringTable.ReadString(827095)
                sql &= StringTable.ReadString(4094324)
                sql &= StringTable.ReadString(4094347)
                sql &= StringTable.ReadString(4094366)
                sql &= "'" & dtDueAlertOn.Value.ToString("s") & StringTable.ReadString(794799)
                sql &= StringTable.ReadString(4094389)
                sql &= If(Me.chkAlert.Checked, "1", "0") & StringTable.ReadString(96368)
                sql &= StringTable.ReadString(3975928)
                sql &= StringTable.ReadString(3975928)
                ' The sequence number is appended as unquoted digits.
                sql &= _sequenceNumber.ToString
                sql &= StringTable.ReadString(12139)

            Else 'Existing record

                sql = ""
                sql &= "UPDATE [SCH_USER_NOTE] "
                sql &= "SET "
                sql &= "[Object] = '" & (If(rbNote.Checked, "Note", If(rbEvent.Checked, "Event", If(rbMeeting.Checked, "Meeting", If(rbCall.Checked, "Call", If(rbeMail.Checked, "eMail", "")))))) & "'"
                sql &= StringTable.ReadString(4094513)
                sql &= StringTable.ReadString(4094570)
                sql &= StringTable.ReadString(4094619)
                ' Dates use the same sortable "s" form as the INSERT, and the Alert and Completed
                ' flags go in as the literals 1 or 0.
                sql &= ",[AlertOnDate] = '" & dtDueAlertOn.Value.ToString("s") & "'"
                sql &= StringTable.ReadString(4094725)
                sql &= ",[Alert] = " & If(Me.chkAlert.Checked, "1", "0")
                sql &= ",[Completed] = " & If(Me.chkCompleted.Checked, "1", "0")
                sql &= "WHERE [KEY] = " & _recordId.ToString
            End If

            Dim p_Subject As System.Data.SqlClient.SqlParameter
            Dim p_Note As System.Data.SqlClient.SqlParameter
            Dim p_Category As System.Data.SqlClient.SqlParameter
            Dim p_AlertUser As System.Data.SqlClient.SqlParameter

            ' The four control values are bound as named parameters. AddWithValue infers NVarChar
            ' from each String value.
            p_Subject = cmd.Parameters.AddWithValue("@Subject", txtSubject.Text.ToString)
            p_Note = cmd.Parameters.AddWithValue("@Note", txtNotes.Text.ToString)
            p_Category = cmd.Parameters.AddWithValue("@Category", txtCategory.Text)
            p_AlertUser = cmd.Parameters.AddWithValue("@AlertUser", cmbAlertUsers.Text)

            cmd.CommandText = sql
            cmd.CommandType = CommandType.Text
            cmd.Connection = _connection

            Dim ret As Integer = cmd.ExecuteNonQuery

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("ERROR: NOTES_SAVE" & vbCrLf & ex.Message, StringTable.ReadString(798204), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        Finally
            ' Cleared even when the statement failed and its error was shown, so a close that
            ' follows does not ask to save again.
            _isDirty = False
        End Try

        ' From the toolbar, the form closes after the attempt whether or not it succeeded. When
        ' NoteEditForm_Closing started the save, the form is already closing, so this Close is
        ' skipped.
        If Not _savingOnClose Then Me.Close()

    End Sub
    Private Shared Function EscapeSqlLiteral(ByVal value As String) As String
        ' Doubles every single quote so the value stays inside a quoted SQL literal, and turns
        ' Nothing into an empty string; for example it's becomes it''s.
        Return If(value, "").Replace("'", "''")
    End Function
    Private Sub tsCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Passes the current category text, plus one trailing space, to CategorySelectForm. If the
    ''' returned selection trims to empty, txtCategory is left unchanged; otherwise the trimmed
    ''' selection replaces it.
    ''' </summary>
    Private Sub btnCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCategory.Click

        Dim categoryForm As New CategorySelectForm
        categoryForm.CategoryDatabase = "Note"
        categoryForm.SelectedCategories = ""
        categoryForm.SelectedCategories &= txtCategory.Text & " " & ""
        If categoryForm.ShowDialog() = DialogResult.OK Then
            If categoryForm.SelectedCategories.Trim <> "" Then
                txtCategory.Text = categoryForm.SelectedCategories.Trim
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles all five type buttons. Each button is first reset to regular text, then the sender
    ''' is drawn bold in olive, and only the picture matching a checked button is made visible.
    ''' </summary>
    Private Sub NoteType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNote.CheckedChanged, rbMeeting.CheckedChanged, rbEvent.CheckedChanged, rbCall.CheckedChanged, rbeMail.CheckedChanged
        Try
            rbNote.ForeColor = SystemColors.ControlText
            rbEvent.ForeColor = SystemColors.ControlText
            rbCall.ForeColor = SystemColors.ControlText
            rbeMail.ForeColor = SystemColors.ControlText
            rbMeeting.ForeColor = SystemColors.ControlText
            rbNote.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 8.25, System.Drawing.FontStyle.Regular)
            rbEvent.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 8.25, System.Drawing.FontStyle.Regular)
            rbCall.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 8.25, System.Drawing.FontStyle.Regular)
            rbeMail.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 8.25, System.Drawing.FontStyle.Regular)
            rbMeeting.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 8.25, System.Drawing.FontStyle.Regular)

            ' The assignment relies on every handled event coming from one of the five
            ' RadioButtons.
            Dim rb As RadioButton = sender
            rb.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 8.25, System.Drawing.FontStyle.Bold)
            rb.ForeColor = Color.OliveDrab

            picNote.Visible = False
            picEvent.Visible = False
            picCall.Visible = False
            piceMail.Visible = False
            picMeeting.Visible = False

            If rbNote.Checked Then picNote.Visible = True
            If rbEvent.Checked Then picEvent.Visible = True
            If rbCall.Checked Then picCall.Visible = True
            If rbeMail.Checked Then piceMail.Visible = True
            If rbMeeting.Checked Then picMeeting.Visible = True

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' CheckBox_CheckedChanged also handles chkCompleted.CheckedChanged and marks the form dirty.
    ''' This handler only shades the subject box olive with white text while the note is completed.
    ''' </summary>
    Private Sub chkCompleted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCompleted.CheckedChanged

        Try
            If chkCompleted.Checked = True Then
                txtSubject.BackColor = Color.OliveDrab
                txtSubject.ForeColor = Color.White

            Else
                txtSubject.BackColor = SystemColors.Window
                txtSubject.ForeColor = System.Drawing.SystemColors.ControlText

            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("ERROR: COMPLETED" & vbCrLf, StringTable.ReadString(4095026), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub
    ''' <summary>
    ''' Any edit to the four text boxes marks the form dirty, including the values Load writes; Load
    ''' clears the flag again when it finishes.
    ''' </summary>
    Private Sub Field_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubject.TextChanged, txtNotes.TextChanged, txtCategory.TextChanged, txtUser.TextChanged
        _isDirty = True

    End Sub
    Private Sub dtDueAlertOn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDueAlertOn.ValueChanged
        _isDirty = True
    End Sub
    Private Sub cmbAlertUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlertUsers.SelectedIndexChanged
        _isDirty = True
    End Sub
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAlert.CheckedChanged, chkCompleted.CheckedChanged
        _isDirty = True
    End Sub
    Private Sub NoteEditForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' When PromptLogin returns 6 the changes are saved before the form closes; any other
        ' result closes the form without saving.
        If _isDirty Then

            ' The result 6 equals DialogResult.Yes, the value tsDelete_Click compares against for
            ' the same prompt function.
            If DictionaryAddIn.PromptLogin("Would you like to save your changes?", StringTable.ReadString(798204), "", 4, 0, "", Nothing, StringTable.ReadString(12546), "", "", "") = 6 Then
                'Yes
                _savingOnClose = True
                tsSave_Click(sender, EventArgs.Empty)
                _savingOnClose = False

            Else
                e.Cancel = False

            End If

        End If

    End Sub
    Private Sub NoteEditForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub
    ''' <summary>
    ''' Escape closes the form through the same Closing handler, so unsaved edits still prompt.
    ''' </summary>
    Private Sub NoteEditForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        'Note: ESC = 27

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub
    ''' <summary>
    ''' The connection is checked before the user is asked. A connection that cannot be opened
    ''' leaves without any prompt, and the form stays open.
    ''' </summary>
    Private Sub tsDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsDelete.Click
        Dim cmd As New SqlCommand
        Dim sql As String = ""

        Try
            If _connection.State = System.Data.ConnectionState.Closed Then
                _connection.Open()
            End If

            If _connection.State <> System.Data.ConnectionState.Open Then
                Exit Sub
            End If

            ' Deleting never removes the row; it only sets Completed to 1. A declined prompt runs
            ' nothing and leaves the form open; a new note has no row, so Yes only closes the form.
            Dim answer As Integer = DictionaryAddIn.PromptLogin("Delete Note?", StringTable.ReadString(4095283), "", 4, 0, "", Nothing, StringTable.ReadString(12546), "", "", "")
            ' DialogResult.Yes has the value 6, the same result NoteEditForm_Closing treats as
            ' Yes.
            If _recordId <> -1 And answer = DialogResult.Yes Then

                sql = ""
                sql &= "UPDATE [SCH_USER_NOTE] "
                sql &= "SET "
                sql &= "Completed = 1 "
                sql &= "WHERE [KEY] = " & _recordId.ToString

            ElseIf answer <> DialogResult.Yes Then
                Exit Sub
            End If

            cmd.CommandText = sql
            cmd.CommandType = CommandType.Text
            cmd.Connection = _connection

            If sql <> "" Then cmd.ExecuteNonQuery()
            ' A confirmed delete drops the unsaved edits, so the close below asks nothing and a
            ' save cannot write Completed back to 0.
            _isDirty = False

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("ERROR: NOTES_DELETE" & vbCrLf & ex.Message, StringTable.ReadString(798204), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try

        ' This Close still passes through NoteEditForm_Closing; the save prompt appears only if
        ' fields were edited and the delete failed.
        Me.Close()

    End Sub

End Class
End Namespace
