' A note window that shows one customer note row and saves the entered note as a new row in
' CO_CUSTMNTS_Notes_Header. The caller fills the public fields first; Load copies CO_KeyID and
' CO_sUser into the text boxes, then, for a nonzero CO_Record, overwrites them from the matching
' row. Save inserts a row built from those fields and the controls, whatever CO_Record holds. Both
' handlers show any exception in a message box and leave the connection open.
Imports System.Data.SqlClient


Namespace A
Public Class CO_advTitaniumGP_frmOneNote


    ''' <summary>
    ''' The caller must set CO_sConn before the form loads; Load queries the table only when
    ''' CO_Record is nonzero.
    ''' </summary>
    Public CO_sConn As SqlConnection, CO_Record As Integer = 0
    ''' <summary>
    ''' CO_KeyID and CO_sUser seed the text boxes on load and, trimmed, are what Save writes to
    ''' KEY_ID and INITIALS; the text boxes themselves are never read back.
    ''' </summary>
    Public CO_KeyID As String = "", CO_sUser As String = "", CO_Source As String = ""


    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmOneNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CO_sCmd As New SqlCommand, CO_sdr As SqlDataReader, CO_Ex As Exception

        Me.CO_txtKey.Text = CO_KeyID
        Me.CO_txtUser.Text = CO_sUser


        Try
            ' Only a nonzero record reads the table, so the query looks up an existing RECORD_ID.
            If CO_Record <> 0 Then
                If CO_sConn.State = ConnectionState.Closed Then CO_sConn.Open()
                ' If Open still leaves the connection closed, Load returns with only the caller's
                ' key and user shown and the edit controls not enabled.
                If CO_sConn.State = ConnectionState.Closed Then Exit Sub
                CO_sCmd.CommandText = "Select * From CO_CUSTMNTS_Notes_Header(nolock) Where RECORD_ID = " & CO_Record.ToString
                CO_sCmd.CommandType = CommandType.Text
                CO_sCmd.Connection = CO_sConn
                CO_sdr = CO_sCmd.ExecuteReader()

                ' Only the first matching row is read; with no match the boxes keep the caller's
                ' values, yet the controls below are still enabled.
                If CO_sdr.Read Then
                    If IsDBNull(CO_sdr.Item("KEY_ID")) = False Then Me.CO_txtKey.Text = CO_sdr.Item("KEY_ID")
                    If IsDBNull(CO_sdr.Item("Initials")) = False Then Me.CO_txtUser.Text = CO_sdr.Item("Initials")
                    ' A null column leaves the control at its designer default.
                    If IsDBNull(CO_sdr.Item("Create_Date")) = False Then Me.CO_dtNoteDate.Value = CO_sdr.Item("Create_Date")
                    ' A non-null Note fills CO_txtNotes.
                    If IsDBNull(CO_sdr.Item("Note")) = False Then Me.CO_txtNotes.Text = CO_sdr.Item("Note")
                    If IsDBNull(CO_sdr.Item("Initials")) = False Then Me.CO_txtUser.Text = CO_sdr.Item("Initials")
                    If IsDBNull(CO_sdr.Item("ALERT_REMINDER")) = False Then Me.CO_dtReminder.Value = CO_sdr.Item("ALERT_REMINDER")
                    If IsDBNull(CO_sdr.Item("ALERT_Required")) = False Then Me.CO_chkAlert.Checked = CO_sdr.Item("ALERT_Required")
                End If
                CO_sdr.Close()
                ' These controls are enabled only after a nonzero record lookup finishes without
                ' an exception.
                CO_txtNotes.Enabled = True
                CO_dtReminder.Enabled = True
                CO_chkAlert.Enabled = True
            End If
        Catch ex As Exception
            CO_Ex = ex
            MessageBox.Show(ex.Message)
        Finally
        End Try

    End Sub

    Private Sub CO_tsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_tsSave.Click
        Dim CO_Sql As String, CO_sCmd As New SqlCommand, iRows As Integer
        Dim CO_Ex As Exception

        Try
            If CO_sConn.State = ConnectionState.Closed Then CO_sConn.Open()
            If CO_sConn.State = ConnectionState.Closed Then Exit Sub


            ' Create_Date takes the note date picker's value, not the server's clock.
            CO_Sql = "Insert into CO_CUSTMNTS_Notes_Header (KEY_ID, Create_Date, INITIALS, ALERT_REMINDER,ALERT_REQUIRED,NOTE )" + vbCrLf + "Values" + vbCrLf + "("
            CO_Sql = CO_Sql + "@KeyID, "
            CO_Sql = CO_Sql + "@NoteDate, "
            CO_Sql = CO_Sql + "@User, "
            CO_Sql = CO_Sql + vbCrLf
            CO_Sql = CO_Sql + "@Reminder, "
            ' The alert flag is written into the SQL as a literal, so a checked box ends the text
            ' with "1, @Label)".
            CO_Sql = CO_Sql + If(Me.CO_chkAlert.Checked = True, "1", "0") + ", @Label)"

            CO_sCmd.CommandText = CO_Sql
            ' Parameter names must match the @KeyID, @NoteDate, @User, @Reminder and @Label
            ' placeholders; @Label fills the NOTE column.
            CO_sCmd.Parameters.AddWithValue("@KeyID", CO_KeyID.ToString.Trim)
            CO_sCmd.Parameters.AddWithValue("@NoteDate", Me.CO_dtNoteDate.Value)
            CO_sCmd.Parameters.AddWithValue("@Reminder", Me.CO_dtReminder.Value)
            CO_sCmd.Parameters.AddWithValue("@User", CO_sUser.Trim)
            CO_sCmd.Parameters.AddWithValue("@Label", CO_txtNotes.Text.ToString)
            CO_sCmd.CommandType = CommandType.Text
            CO_sCmd.Connection = CO_sConn
            ' The returned row count is not checked, so any insert that raises no exception is
            ' treated as a success.
            iRows = CO_sCmd.ExecuteNonQuery()

        Catch ex As Exception
            CO_Ex = ex
            MessageBox.Show(ex.Message)
            ' Returning here keeps the window open so the entered text is not lost.
            Exit Sub
        End Try

        ' This runs after the Try, so the window closes once the insert has succeeded.
        Me.Close()
    End Sub

    Private Sub CO_tsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_tsCancel.Click
        ' Nothing is written on cancel; any unsaved edits are discarded.
        Me.Close()

    End Sub


End Class
End Namespace
