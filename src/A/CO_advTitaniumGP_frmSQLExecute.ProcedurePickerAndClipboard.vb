' Drives the stored-procedure picker and the clipboard helpers of the SQL execute form. Typing in
' CO_txtSPName filters the rows of CO_ListAll into CO_ListView1. Enter, a list click or a tree
' selection then puts a name into that box and calls CO_SPName_Selected. The picture button, the
' name box, the script tab and Escape show, hide or toggle CO_tvSPs and CO_ListView1. Multi-line
' text pasted into parameter boxes is collapsed by CO_ParamPrep, and the shared CO_isSearching
' flag keeps one filter pass from starting while another is marked running.
Imports Microsoft.Dexterity.Bridge
Imports System.ServiceModel

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Copies every cell of the grid to the clipboard. It selects all cells first because
    ''' GetClipboardContent only returns the selected cells, and it leaves the clipboard untouched
    ''' when nothing comes back.
    ''' </summary>
    Private Sub CO_copyAlltoClipboard(ByVal sourceGrid As System.Windows.Forms.DataGridView)
        Dim dataObj As DataObject
        Dim ex As Exception
        Try

            sourceGrid.SelectAll()
            dataObj = sourceGrid.GetClipboardContent()

            If Not (dataObj Is Nothing) Then Clipboard.SetDataObject(dataObj)

        Catch ex
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Each click opens a new, non-modal library window; no existing instance is reused.
    ''' </summary>
    Private Sub CO_btnConfig_Click(ByVal ts As Object, ByVal e As System.EventArgs) Handles CO_btnConfig.Click

        Try
            Dim CO_ConfigWindow As New CO_advTitaniumGP_frmSQLLibrary()
            CO_ConfigWindow.Show()

        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' The sender must be a TextBox. On Ctrl+V the pending paste is processed with DoEvents first,
    ''' so that Lines reflects the pasted text before a multi-line value is collapsed.
    ''' </summary>
    Private Sub CO_txtStringParameter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim CO_ThisTextcontrol As TextBox
        Try
            CO_ThisTextcontrol = sender
            If (e.Modifiers = Keys.Control) Then
                If (e.KeyCode = Keys.V) Then

                    If (True) Then
                        Application.DoEvents()
                        Try
                            ' Errors from collapsing the text are swallowed, so the pasted text
                            ' stays as it is.
                            If CO_ThisTextcontrol.Lines.Count > 1 Then sender.Text = CO_ParamPrep(CO_ThisTextcontrol.Text)
                            e.Handled = True
                        Catch ex As Exception

                        End Try

                    End If

                End If

            End If

            If (e.Modifiers = Keys.Control) AndAlso (e.KeyCode = Keys.C) Then
                sender.Copy()
            End If
        Catch
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the whole text of the box with the clipboard text rather than inserting at the
    ''' caret. Multi-line text is then collapsed by CO_ParamPrep, and any error from that step is
    ''' ignored.
    ''' </summary>
    Private Sub CO_txt_OnPaste(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim CO_TB As daltaDex.advTextBox

        Try
            CO_TB = sender.Win32._Callback


            CO_TB.Text = Clipboard.GetText()

            Try
                If CO_TB.Lines.Count > 1 Then CO_TB.Text = CO_ParamPrep(CO_TB.Text)

            Catch ex As Exception

            End Try

        Catch
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Copies the full text of the control behind the sender, not just the selected part.
    ''' </summary>
    Private Sub CO_txt_OnCopy(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_ThisTextcontrol As TextBox
        Try
            CO_ThisTextcontrol = sender.Win32._Callback

            Clipboard.SetText(CO_ThisTextcontrol.Text)

        Catch
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' A scratch TextBox splits the value into lines. Single-line input is returned unchanged.
    ''' Otherwise, each non-blank line has its commas removed and its end trimmed, and is written
    ''' with a leading comma and a trailing space. Example: "A", newline, "B" becomes ",A ,B " and
    ''' then ",A ,B" after the trailing space is removed. Input whose lines are all blank gives "".
    ''' </summary>
    Public Function CO_ParamPrep(ByVal CO_Value As String) As String
        Dim CO_Value2 As String
        Dim CO_txt As TextBox
        CO_txt = New TextBox
        Try

            CO_txt.Text = CO_Value
            CO_Value2 = CO_Value

            If CO_txt.Lines.Count > 1 Then
                CO_Value2 = ""
                For Each CO_Line As String In CO_txt.Lines

                    If CO_Line.Trim <> "" Then
                        CO_Value2 += ","
                        CO_Value2 += CO_Line.Replace(",", "").TrimEnd & " "
                    End If
                Next
                If CO_Value2.EndsWith(" ") Then CO_Value2 = CO_Value2.Trim.Substring(0, Len(CO_Value2) - 1)
                If CO_Value2.EndsWith(",") Then CO_Value2 = CO_Value2.Trim.Substring(0, Len(CO_Value2) - 1)
                If CO_Value2.EndsWith(",") Then CO_Value2 = CO_Value2.Trim.Substring(0, Len(CO_Value2) - 1)

            End If
            Return CO_Value2

        Catch
            Throw

        End Try

    End Function


    ''' <summary>
    ''' Shows the chosen node's text in the name box, which also reruns the filter in TextChanged,
    ''' before the selection is handed on.
    ''' </summary>
    Private Sub CO_tvSPs_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CO_tvSPs.AfterSelect
        Try


            CO_txtSPName.Text = CO_tvSPs.SelectedNode.Text

            CO_SPName_Selected()

        Catch
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared CO_IgnoreDropDown flag whenever the tree gets focus.
    ''' </summary>
    Private Sub CO_tvSPs_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tvSPs.GotFocus

        Try


            CO_IgnoreDropDown = True
        Catch
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' When the tree is visible, it is resized to the form width minus 31 before being hidden. The
    ''' comparison assigns the opposite of the current visibility, so each click toggles the tree,
    ''' and the match list is hidden either way.
    ''' </summary>
    Private Sub CO_picShowSPs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picShowSPs.Click
        Try
            If CO_tvSPs.Visible = True Then CO_tvSPs.Width = Width - 31
            CO_tvSPs.Visible = CO_tvSPs.Visible = False
            CO_ListView1.Visible = False
        Catch
            Throw

        End Try
    End Sub

    Private Sub CO_picShowSPs_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picShowSPs.MouseHover

        Try
            ' The border appears on hover and is removed in MouseLeave, acting as a hover
            ' highlight.
            CO_picShowSPs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_picShowSPs_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picShowSPs.MouseLeave

        Try
            CO_picShowSPs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the tree in the same way as the picture button and hides the match list.
    ''' </summary>
    Private Sub CO_txtSPName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_txtSPName.Click

        Try
            CO_tvSPs.Visible = CO_tvSPs.Visible = False
            CO_ListView1.Visible = False
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Down moves focus into the match list and selects its first row, but only when the list is
    ''' shown and has rows. Any error in this handler is ignored.
    ''' </summary>
    Private Sub CO_txtSPName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_txtSPName.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then
                CO_SPName_Selected()


            End If
            If e.KeyCode = Keys.Down And CO_ListView1.Visible And CO_ListView1.Items.Count > 0 Then

                CO_ListView1.Select()
                CO_ListView1.Items(0).Focused = True
                CO_ListView1.Items(0).Selected = True

            End If
            If e.KeyCode = Keys.Escape Then
                CO_ListView1.Visible = False
                CO_tvSPs.Visible = False
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' A blank filter clears the list, columns included, and exits. Otherwise the tree is shown.
    ''' </summary>
    Private Sub CO_txtSPName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_txtSPName.TextChanged
        Dim i As Integer
        Dim item As ListViewItem
        Dim s As String
        Dim SPName As String
        Dim SPType As String

        Try
            If CO_txtSPName.Text.Trim = "" Then
                CO_ListView1.Clear()
                CO_ListView1.Visible = True
                Exit Sub
            Else
                CO_tvSPs.Visible = True
            End If
            ' While another pass is marked running, this waits 100, 500, 1000, 1500 and 2000 ms,
            ' checking the flag after each wait. If the flag is still set after about 5.1 seconds,
            ' this change is skipped.
            If CO_isSearching Then
                Threading.Thread.Sleep(100)
                If CO_isSearching Then
                    Threading.Thread.Sleep(500)
                    If CO_isSearching Then
                        Threading.Thread.Sleep(1000)
                        If CO_isSearching Then
                            Threading.Thread.Sleep(1500)
                            If CO_isSearching Then
                                Threading.Thread.Sleep(2000)
                                If CO_isSearching Then
                                    Exit Sub
                                End If

                            End If
                        End If

                    End If
                    End If
            End If
            CO_isSearching = True

            i = 0
            ' ListView.Clear also removes the columns, so they are added again on every pass. A
            ' width of 0 keeps the type column hidden.
            CO_ListView1.Clear()
            CO_ListView1.Visible = True
            CO_ListView1.Columns.Add("Stored Procedure Name")
            CO_ListView1.Columns.Add("Stored Procedure Type")
            CO_ListView1.Columns(0).Width = 295
            CO_ListView1.Columns(1).Width = 0

            For Each item In CO_ListAll.Items

                SPName = item.SubItems(0).Text
                SPType = item.SubItems(1).Text

                ' Name and type are joined before matching, so a filter can span both. With name
                ' "ABC" and type "P", the filter "cp" matches "ABCP".
                s = SPName.ToUpper & SPType.ToUpper

                If s.Contains(CO_txtSPName.Text.ToUpper.Trim) Then

                    i = i + 1

                    CO_ListView1.Items.Add(New ListViewItem(New String() {SPName, SPType}))

                End If

            Next
            CO_ListView1.Columns(0).Text = "Stored Procedure Name   " & i.ToString.Trim & "  found"
            CO_ListView1.View = View.Details

        Catch e0 As Exception

            MessageBox.Show("Search failed with the following error:  " & e0.Message, "Stored Procedure Search") 
        Finally
            ' The flag is cleared even when the search fails, so a later change is not blocked.
            CO_isSearching = False
        End Try

    End Sub

    ''' <summary>
    ''' Setting the text reruns the filter through TextChanged. A click with no selected row throws
    ''' on SelectedItems(0), and the empty Catch ignores it.
    ''' </summary>
    Private Sub CO_ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_ListView1.Click
        Try


            CO_txtSPName.Text = CO_ListView1.SelectedItems(0).SubItems(0).Text.ToString()

            CO_SPName_Selected()

        Catch


        End Try
    End Sub

    Private Sub CO_ListView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CO_ListView1.KeyPress
        Try


        Catch
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' The list is hidden and cleared after the handoff because setting the name text reruns
    ''' TextChanged, which fills and shows the list again.
    ''' </summary>
    Private Sub CO_ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_ListView1.KeyUp
        Try


            If e.KeyCode = Keys.Enter AndAlso CO_ListView1.SelectedItems.Count > 0 Then

                CO_txtSPName.Text = CO_ListView1.SelectedItems(0).SubItems(0).Text.ToString()

                CO_SPName_Selected()
                CO_ListView1.Visible = False
                CO_ListView1.Clear()
            End If

        Catch
            Throw

        End Try
    End Sub

    Private Sub CO_ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_ListView1.SelectedIndexChanged
        Try


        Catch
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Switching to the script tab hides both pickers.
    ''' </summary>
    Private Sub CO_tabScript_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tabScript.Click

        Try


            CO_tvSPs.Visible = False
            CO_ListView1.Visible = False


        Catch
            Throw

        End Try
    End Sub

End Class
End Namespace
