' A dialog that shows the category codes held in a database's CategoryCodes table and lets the
' user tick, add or delete them. SelectedCategories is the shared state: the caller sets it before
' showing the form, RefreshLV reads it to tick matching rows, and btnOK_Click rewrites it from the
' ticked rows. Load calls RefreshLV, and a delete calls it again, so ticks always come back from
' SelectedCategories. After OK, the caller reads the result from SelectedCategories.
Imports System.Data.SqlClient
Namespace App
Friend Class CategorySelectForm

    ''' <summary>
    ''' Names the database used in the query text and in the write calls; the form replaces any
    ''' caller value with "TIC" on load.
    ''' </summary>
    Friend CategoryDatabase As String
    ''' <summary>
    ''' On entry, codes separated by commas or pipes; after OK, the ticked codes joined with ", ".
    ''' </summary>
    Friend SelectedCategories As String


    Private Sub lvCategories_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvCategories.KeyUp
        Try
            ' The exact type is compared, so a subclass of ListView would not pass this test.
            If sender.GetType Is GetType(ListView) Then
                Dim SelectedItem As ListViewItem
                With CType(sender, ListView)
                    If .SelectedItems.Count > 0 Then
                        ' Only the first selected row is acted on, even if several are selected.
                        SelectedItem = .SelectedItems.Item(0)
                        If e.KeyCode = Keys.Delete Then
                            ' Only a Yes answer goes on to delete; any other result leaves the
                            ' list unchanged.
                            Select Case DictionaryAddIn.PromptLogin("Do you wish to delete " & SelectedItem.Text & "?", "Category File", "", 4, 0, "", Nothing, , "", "", "")
                                Case DialogResult.Yes
                                    LookupHandlers.ExecuteGuardedWrite(SelectedItem.Text, CategoryDatabase & ".", "", SelectedItem.Text, False)
                                    LookupHandlers.ExecuteGuardedWrite(SelectedItem.Text, CategoryDatabase & "..", "", "", False)
                                    ' This runs only after a delete, and it re-ticks from
                                    ' SelectedCategories, so ticks changed since loading are replaced.
                                    RefreshLV()
                            End Select
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Selection Error: " & ex.Message, "Category File", 0, 0, "", Nothing)
        End Try
    End Sub

    Private Sub btnAddCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCategory.Click

        Dim LvwItem As New ListViewItem

        Try
            LvwItem.Text = txtCategory.Text
            LvwItem.SubItems.Add(txtDescription.Text)
            lvCategories.Items.Add(LvwItem)
            ' The row is added to the list before these writes, so if one throws, the row stays
            ' shown and the text boxes keep their text.
            LookupHandlers.ExecuteWrite(txtCategory.Text, CategoryDatabase & ".", "", txtCategory.Text, False)
            LookupHandlers.ExecuteWrite(txtCategory.Text, CategoryDatabase & "..", "", txtDescription.Text, False)
            txtCategory.Text = ""
            txtDescription.Text = ""
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Add Category Error: " & ex.Message, "Sales Category File", 0, 0, "", Nothing)
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim LvwItem As ListViewItem
        '-----------------------------------------------------------------
        ' This module closes the form
        '-----------------------------------------------------------------
        Try
            SelectedCategories = ""
            For Each LvwItem In Me.lvCategories.Items
                ' Rows whose text is blank or only pipes are skipped, so they add no empty entry.
                If LvwItem.Checked = True And LvwItem.Text.Trim.Replace("|", "") <> "" Then
                    SelectedCategories &= LvwItem.Text.Trim() & "|"
                End If
            Next

            ' For ticked rows "A1" and "B2" the string is "A1|B2|", which becomes "A1, B2, " here
            ' and then "A1, B2" after the trim below.
            SelectedCategories = SelectedCategories.Replace("  ", " ").Replace(" |", "|").Replace("| ", "|").Replace("||", "|").Replace("|", ", ")

            If SelectedCategories.EndsWith(", ") Then
                SelectedCategories = SelectedCategories.Substring(0, SelectedCategories.Length - 2)
            End If
            If SelectedCategories.EndsWith(",") Then
                SelectedCategories = SelectedCategories.Substring(0, SelectedCategories.Length - 1)
            End If
            ' Closing with OK tells the caller that SelectedCategories now holds the new
            ' selection.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            Call DictionaryAddIn.ShowMessage("Sale Category Error: " & ex.Message, CategoryDatabase & " Sale Categories", 0, 0, "", Nothing)
        End Try

    End Sub

    Private Sub CategorySelectForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Whatever the caller set, the form always works against "TIC".
        If CategoryDatabase <> "TIC" Then
            CategoryDatabase = "TIC"
        End If
        Call RefreshLV()

    End Sub

    Private Sub RefreshLV()

        Dim cmdReader As SqlClient.SqlDataReader
        Dim cmd As New SqlClient.SqlCommand
        Dim found As Boolean = False
        Dim LvwItem As New ListViewItem
        Try
            lvCategories.Items.Clear()
            ' If the database or the table is missing, the query returns no rows, and the list
            ' holds only the selected codes added below.
            cmd.CommandText = "IF DB_ID('" & CategoryDatabase & "') IS NOT NULL AND OBJECT_ID('" & CategoryDatabase & "..CategoryCodes') IS NOT NULL Select CategoryNo,CategoryDesc from " & CategoryDatabase & "..CategoryCodes Order by CategoryNo"
            cmd.CommandType = CommandType.Text
            Call DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.AuxConnection
            cmdReader = cmd.ExecuteReader()
            While cmdReader.Read
                ' Column 0, the code, becomes the row text, and column 1, the description, becomes
                ' its first subitem.
                lvCategories.Items.Add(cmdReader.Item(0)).SubItems.Add(cmdReader.Item(1))
            End While
            cmdReader.Close()
            ' For " a1, b2 ,c3" this gives "a1|b2|c3", and the next step adds a trailing pipe.
            SelectedCategories = SelectedCategories.Trim.Replace(",", "|").Replace("  ", " ").Replace(" |", "|").Replace("| ", "|").Replace("||", "|")
            If Not SelectedCategories.EndsWith("|") Then
                SelectedCategories &= "|"
            End If
            found = False
            ' Because of the trailing pipe, the last element is empty, and the blank checks below
            ' skip it.
            Dim CategoryArray() As String = SelectedCategories.Split("|"c)
            For Each categoryCode As String In CategoryArray
                For Each LvwItem In Me.lvCategories.Items
                    ' Ticks an item when the entry, ignoring case and spaces, equals the item's
                    ' code.
                    If categoryCode.Trim() <> "" And categoryCode.ToUpper.Trim = LvwItem.Text.ToUpper.Trim Then
                        LvwItem.Checked = True
                        found = True
                    End If
                Next
                ' A selected code that is not in the table is added as a ticked row, so it is kept
                ' when OK rebuilds the selection.
                If categoryCode.Trim() <> "" And found = False Then
                    lvCategories.Items.Add(categoryCode).Checked = True
                End If
                found = False
            Next

        Catch ex As Exception
            Call DictionaryAddIn.ShowMessage("Refresh Error: " & ex.Message, "Refresh Categories", 0, 0, "", Nothing)
        End Try

    End Sub

End Class
End Namespace
