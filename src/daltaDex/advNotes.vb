' Hosts a notes grid and toolbar and turns user actions into three events for an owning component
' to handle. Clicking a row or pressing Enter raises NoteSelected with the row's Tag as the note
' id, while the new, open and refresh buttons raise NewNote or RefreshNotes inside a Try that
' shows any handler exception in a message box. The grid handlers only shape the display: entering
' a cell fills text columns and expands the row, leaving it restores the text and collapses the
' row to 21 pixels, and a manual resize of the current row becomes the next expanded height.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports App

Namespace daltaDex
Partial Class advNotes

    Public KeyID As String
    ''' <summary>
    ''' Copied into every NoteSelected raised from a grid click or an Enter key press.
    ''' </summary>
    Public Source As String
    Public SQLConnection As SqlConnection
    Public RowID As Integer
    Public Key1 As String = ""
    Public Key2 As String = ""

    ''' <summary>
    ''' Starts at 80 and is replaced whenever the current row changes to any height other than 21,
    ''' so a row the user drags taller sets the height for rows entered later.
    ''' </summary>
    Private expandedRowHeight As Integer = 80

    Public Sub New()
        InitializeComponent()
        Dim timeColumnStyle As New DataGridViewCellStyle
        ' Column 0 gets its own 8-point regular font, named by string 17123, in place of the grid
        ' default.
        timeColumnStyle.Font = New Font(StringTable.ReadString(17123), 8, FontStyle.Regular)
        dgvNotes.Columns.Item(0).DefaultCellStyle = timeColumnStyle
    End Sub

    Public Event NoteSelected As EventHandler(Of NoteSelectedEventArgs)
    Public Event NewNote As EventHandler(Of NewNoteEventArgs)
    Public Event RefreshNotes As EventHandler(Of RefreshNotesEventArgs)

    ''' <summary>
    ''' Unlike these helpers, the grid and button handlers raise events directly, passing the grid
    ''' or button as sender.
    ''' </summary>
    Protected Sub OnNoteSelected()
        RaiseEvent NoteSelected(Me, New NoteSelectedEventArgs())
    End Sub

    Protected Sub OnNewNote()
        RaiseEvent NewNote(Me, New NewNoteEventArgs())
    End Sub

    Protected Sub OnRefreshNotes()
        RaiseEvent RefreshNotes(Me, New RefreshNotesEventArgs())
    End Sub

    Private Sub dgvNotes_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotes.CellContentClick
        ' Index -1 is the header row, so clicking a header raises nothing.
        If e.RowIndex <> -1 Then
            Dim NoteId = dgvNotes.Rows(e.RowIndex).Tag
            ' A DBNull Tag is reported as id -1, because CInt cannot convert DBNull; a Tag of
            ' Nothing converts to 0.
            If IsDBNull(NoteId) Then
                NoteId = -1
            End If
            RaiseEvent NoteSelected(sender, New NoteSelectedEventArgs(CInt(NoteId), Source))
        End If
    End Sub

    Private Sub dgvNotes_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotes.CellEnter
        If Not dgvNotes.CurrentRow.Cells(StringTable.ReadString(16418)).Value Is Nothing Then
            ' The parts are joined with the separator from string 16995.
            dgvNotes.CurrentRow.Cells(StringTable.ReadString(16401)).Value = dgvNotes.CurrentRow.Cells(StringTable.ReadString(16418)).Value + StringTable.ReadString(16995) + dgvNotes.CurrentRow.Cells(StringTable.ReadString(16433)).Value + StringTable.ReadString(16995) + dgvNotes.CurrentRow.Cells(StringTable.ReadString(16442)).Value

            If Not dgvNotes.CurrentRow.Cells(StringTable.ReadString(16442)).Value Is Nothing Then
                ' Column 16442 must hold a value CDate can parse. Column 16390 then shows that
                ' date in two formats, joined by the same separator.
                Dim dValue As Date = CDate(dgvNotes.CurrentRow.Cells(StringTable.ReadString(16442)).Value)
                dgvNotes.CurrentRow.Cells(StringTable.ReadString(16390)).Value = dValue.ToString(StringTable.ReadString(17000)) + StringTable.ReadString(16995) + dValue.ToString(StringTable.ReadString(17011))
            End If
        End If

        ' The row expands even when no text was built.
        dgvNotes.CurrentRow.Height = expandedRowHeight
    End Sub

    Private Sub dgvNotes_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotes.CellLeave

        If Not dgvNotes.CurrentRow.Cells(StringTable.ReadString(16433)).Value Is Nothing Then
            ' This undoes the joined text from CellEnter, leaving only column 16433's value in the
            ' row.
            dgvNotes.CurrentRow.Cells(StringTable.ReadString(16401)).Value = dgvNotes.CurrentRow.Cells(StringTable.ReadString(16433)).Value
        End If

        ' 21 is the collapsed height, which RowHeightChanged ignores so the remembered expanded
        ' height survives.
        dgvNotes.CurrentRow.Height = 21
        ' Scrolls the collapsed row to the top of the visible area.
        dgvNotes.FirstDisplayedScrollingRowIndex = dgvNotes.CurrentRow.Index

    End Sub

    Private Sub dgvNotes_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvNotes.EditingControlShowing
        CType(e.Control, TextBox).Multiline = True
    End Sub

    Private Sub dgvNotes_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvNotes.KeyDown
        ' Enter on the current row has the same effect as clicking it.
        If e.KeyCode = Keys.Enter AndAlso dgvNotes.CurrentRow IsNot Nothing Then
            Dim NoteId = dgvNotes.Rows.Item(dgvNotes.CurrentRow.Index).Tag
            If IsDBNull(NoteId) Then
                NoteId = -1
            End If
            e.SuppressKeyPress = True
            RaiseEvent NoteSelected(sender, New NoteSelectedEventArgs(CInt(NoteId), Source))
            ' Moves focus from the grid to the control itself.
            Me.Focus()
        End If
    End Sub

    Private Sub dgvNotes_RowHeightChanged(sender As Object, e As DataGridViewRowEventArgs) Handles dgvNotes.RowHeightChanged
        If dgvNotes.CurrentRow.Height <> 21 Then
            expandedRowHeight = dgvNotes.CurrentRow.Height
        End If
    End Sub

    Private Sub tsbOpen_Click(sender As Object, e As EventArgs) Handles tsbOpen.Click
        Try
            RaiseEvent NewNote(sender, New NewNoteEventArgs())
        Catch ex As Exception

            DictionaryAddIn.ShowMessage(StringTable.ReadString(17022) + ex.Message.Trim, StringTable.ReadString(16978), 0, 0, String.Empty, Color.Empty, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Sub tsmi20Notes_Click(sender As Object, e As EventArgs) Handles tsmi20Notes.Click

        ' Checking an item unchecks the other two and sets the label. Unchecking leaves the label
        ' as it was, so none of the three may be checked.
        tsmi20Notes.Checked = Not tsmi20Notes.Checked
        If tsmi20Notes.Checked Then
            tsNoteLines.Text = StringTable.ReadString(16561)
            tsmi100Notes.Checked = False
            tsmiAllNotes.Checked = False
        End If


    End Sub

    Private Sub tsmi100Notes_Click(sender As Object, e As EventArgs) Handles tsmi100Notes.Click

        tsmi100Notes.Checked = Not tsmi100Notes.Checked
        If tsmi100Notes.Checked Then
            tsNoteLines.Text = StringTable.ReadString(16603)
            tsmi20Notes.Checked = False
            tsmiAllNotes.Checked = False
        End If


    End Sub

    Private Sub tsmiAllNotes_Click(sender As Object, e As EventArgs) Handles tsmiAllNotes.Click

        tsmiAllNotes.Checked = Not tsmiAllNotes.Checked
        If tsmiAllNotes.Checked Then
            tsNoteLines.Text = StringTable.ReadString(16647)
            tsmi20Notes.Checked = False
            tsmi100Notes.Checked = False
        End If


    End Sub

    Private Sub tsbNotes_New_Click(sender As Object, e As EventArgs) Handles tsbNotes_New.Click
        Try
            RaiseEvent NewNote(sender, New NewNoteEventArgs())
        Catch ex As Exception

            DictionaryAddIn.ShowMessage(StringTable.ReadString(17022) + ex.Message.Trim, StringTable.ReadString(16978), 0, 0, String.Empty, Color.Empty, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Sub tsbNotes_Refresh_Click(sender As Object, e As EventArgs) Handles tsbNotes_Refresh.Click
        Try
            RaiseEvent RefreshNotes(sender, New RefreshNotesEventArgs())
        Catch ex As Exception

            DictionaryAddIn.ShowMessage(StringTable.ReadString(17022) + ex.Message.Trim, StringTable.ReadString(16978), 0, 0, String.Empty, Color.Empty, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Sub dgvNotes_Resize(sender As Object, e As EventArgs) Handles dgvNotes.Resize
        If Not dgvNotes.Columns(StringTable.ReadString(16390)) Is Nothing Then
            ' Column 16401 fills the width left after column 16390 and a 25-pixel margin, e.g. a
            ' 400-pixel grid with a 150-pixel column gives 225.
            dgvNotes.Columns(StringTable.ReadString(16401)).Width = dgvNotes.Width - dgvNotes.Columns(StringTable.ReadString(16390)).Width - 25
        End If
    End Sub

    Private Sub toolStripNotes_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles toolStripNotes.ItemClicked

    End Sub

    Private Sub toolStripNotes_EnabledChanged(sender As Object, e As EventArgs) Handles toolStripNotes.EnabledChanged
        ' The label shows the toolbar's enabled state as True or False after the prefix from
        ' string 17083.
        ToolStripLabel1.Text = StringTable.ReadString(17083) + toolStripNotes.Enabled.ToString

    End Sub

    Private Sub advNotes_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        ' The prefix differs, but the label still reports the toolbar's state, not this control's.
        ToolStripLabel1.Text = StringTable.ReadString(17104) + toolStripNotes.Enabled.ToString
    End Sub

    Private Sub toolStripNotes_Click(sender As Object, e As EventArgs) Handles toolStripNotes.Click

    End Sub
End Class
End Namespace
