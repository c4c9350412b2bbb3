' Builds tab pages at run time and fills a notes grid from the database. BuildGridTab and
' BuildNotesTab each add a panel that fills the given TabPage, place a results control named
' "dgvResults" in it with a small status label at the bottom, and report any exception through
' DictionaryAddIn.ShowMessage instead of rethrowing it. The grid tab wires its Refresh button and
' cell clicks to one of four handler pairs, chosen by the trimmed tab name. The notes tab wires
' its control's events, and its RefreshNotes event goes to LoadNotesGrid. LoadNotesGrid and
' ClearNotesGrid later find that control again by the names "pnlNotes" and "dgvResults" set here.
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class FormEventHandlers
        '=====================================================================
        ' Name  :   BuildGridTab
        ' Outputs:  none
        '=====================================================================
        Public Shared Sub BuildGridTab(ByVal TabName As String, ByVal MyTab As TabPage)
            ' Add the Results Panel.
            Dim MyPanel As New Panel

            Dim MySQL As SqlCommand = New SqlCommand
            Dim MySQL1 As SqlCommand = New SqlCommand
            Dim frmWidth As Integer = 220
            Dim lbwd As Integer
            Dim MyGrid As daltaDex.advDataGridView

            Dim MyTabLabel As Label

            Try
                ' The default of 220 is replaced by the value read for this tab name. If that read
                ' throws, control jumps to the Catch before anything is added to the tab.
                frmWidth = ReadNumericValue(TabName)
                lbwd = CInt(frmWidth - Int(frmWidth * 0.37))
                lbwd = CInt(Int(frmWidth * 0.3))

                MyTab.Controls.Add(MyPanel)

                MyPanel.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)
                MyPanel.Enabled = True
                MyPanel.Top = 0
                MyPanel.Left = 0
                ' The panel fills the tab, one pixel short in height, and its four-sided anchor
                ' makes it stretch with the tab.
                MyPanel.Width = MyTab.Width
                MyPanel.Height = MyTab.Height - 1
                MyPanel.AutoScroll = True
                MyPanel.VerticalScroll.Enabled = True
                MyPanel.HorizontalScroll.Enabled = False
                MyPanel.BorderStyle = BorderStyle.None
                MyPanel.Name = "pnlAuditTrail"
                MyPanel.BackgroundImage = ImageResources.AddressVal
                MyPanel.BackgroundImageLayout = ImageLayout.None

                ' Create the Refresh Button
                Dim btnREFRESH As New Button
                ' The new button still has its default width, so this puts its right edge 10
                ' pixels in from the panel's right edge. The Top|Right anchor keeps it there when
                ' the panel resizes.
                btnREFRESH.Left = MyPanel.Width - btnREFRESH.Width - 10
                btnREFRESH.Top = 10
                btnREFRESH.Text = "Refresh"
                btnREFRESH.Enabled = True
                btnREFRESH.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Right, AnchorStyles)

                ' Create the dgvResults Grid
                MyGrid = New daltaDex.advDataGridView

                ' dgvResults
                MyGrid.Name = "dgvResults"
                MyGrid.ReadOnly = True
                ' The grid starts 60 pixels down, below the Refresh button, and is 80 pixels
                ' shorter and 10 narrower than the panel. For example, a 300×400 panel gives a
                ' grid 290 wide spanning 60 to 380 vertically.
                MyGrid.Top = 60
                MyGrid.Height = MyPanel.Height - 80
                MyGrid.Width = MyPanel.Width - 10
                MyGrid.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)

                ' Attach the events for the Refresh Button and Grid Cell Click event based on the TabName
                Select Case TabName.Trim
                    Case DictionaryAddIn.MessageKey05
                        AddHandler btnREFRESH.Click, AddressOf LoadSuggestions
                        AddHandler MyGrid.CellContentClick, AddressOf ImportAddressFromCell
                    Case DictionaryAddIn.MessageKey02
                        AddHandler btnREFRESH.Click, AddressOf LoadAddressMaintenanceSuggestions
                        AddHandler MyGrid.CellContentClick, AddressOf HandleSuggestionCellClick
                    Case DictionaryAddIn.MessageKey51
                        AddHandler btnREFRESH.Click, AddressOf LoadCustomerAddressSuggestions
                        AddHandler MyGrid.CellContentClick, AddressOf OnSuggestionCellClick
                    Case DictionaryAddIn.MessageKey49
                        AddHandler btnREFRESH.Click, AddressOf LoadAddressSuggestions
                        AddHandler MyGrid.CellContentClick, AddressOf ApplySelectedSuggestion
                End Select

                MyPanel.Controls.Add(btnREFRESH)
                MyPanel.Controls.Add(MyGrid)

                MyTabLabel = New Label()
                MyTabLabel.Font = New Font(StringTable.ReadString(17123), 7, FontStyle.Regular)
                MyTabLabel.ForeColor = Color.Blue
                MyTabLabel.Text = "Current Company: "

                ' The label is 15 pixels narrower than the panel and starts 5 in, so it is centred
                ' with a small margin on each side.
                MyTabLabel.Width = MyPanel.Width - 15

                ' The new label's own default height is taken down by 2 pixels.
                MyTabLabel.Height = MyTabLabel.Height - 2
                MyTabLabel.TextAlign = ContentAlignment.MiddleCenter

                ' Placed 24 pixels above the panel's bottom edge and anchored to the bottom, so it
                ' stays under the grid when the tab resizes.
                MyTabLabel.Top = MyPanel.Height - 24
                MyTabLabel.Left = 5
                MyTabLabel.Anchor = CType(AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)

                MyPanel.Controls.Add(MyTabLabel)

            Catch ex As Exception
                ' Any failure above is shown to the user and not rethrown, so the tab can be left
                ' holding only the controls added before the failure.
                Dim blnResult As Boolean = DictionaryAddIn.ShowMessage("Error in scrCreateElasticTabs.  Error Description: " & ex.Message, StringTable.ReadString(798015), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try

        End Sub
        '=====================================================================
        ' Name  :   BuildNotesTab
        ' Outputs:  none
        '=====================================================================
        Public Shared Sub BuildNotesTab(ByVal TabName As String, ByVal MyTab As TabPage)
            ' Add the Results Panel.
            Dim MyPanel As New Panel

            Dim MySQL As SqlCommand = New SqlCommand
            Dim MySQL1 As SqlCommand = New SqlCommand
            Dim frmWidth As Integer = 220
            Dim lbwd As Integer
            Dim MyGrid As daltaDex.advNotes

            Dim MyTabLabel As Label

            Try
                frmWidth = ReadNumericValue(TabName)
                lbwd = CInt(frmWidth - Int(frmWidth * 0.37))
                lbwd = CInt(Int(frmWidth * 0.3))

                MyTab.Controls.Add(MyPanel)

                MyPanel.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)
                MyPanel.Enabled = True
                MyPanel.Top = 0
                MyPanel.Left = 0
                MyPanel.Width = MyTab.Width
                MyPanel.Height = MyTab.Height - 1
                MyPanel.AutoScroll = True
                MyPanel.VerticalScroll.Enabled = True
                MyPanel.HorizontalScroll.Enabled = False
                MyPanel.BorderStyle = BorderStyle.None
                MyPanel.Name = "pnlNotes"
                MyPanel.BackgroundImageLayout = ImageLayout.None


                ' Create a label for the Notes.
                Dim NoteLabel As New Label
                NoteLabel.BackColor = System.Drawing.Color.FromArgb(184, 173, 203)
                ' Docked to the top, the label spans the panel's full width whatever Size says;
                ' only the 75-pixel height takes effect.
                NoteLabel.Dock = DockStyle.Top
                NoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 54.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                NoteLabel.ForeColor = System.Drawing.Color.FromArgb(115, 100, 115)
                NoteLabel.Location = New System.Drawing.Point(3, 3)
                NoteLabel.Name = "Label1"
                NoteLabel.Size = New System.Drawing.Size(308, 75)
                NoteLabel.TabIndex = 0
                NoteLabel.Text = "Notes"
                NoteLabel.TextAlign = System.Drawing.ContentAlignment.TopRight

                ' Create the dgvResults Grid
                MyGrid = New daltaDex.advNotes

                ' dgvResults
                MyGrid.Source = TabName.Replace(StringTable.ReadString(108849), "")
                ' ClearNotesGrid and LoadNotesGrid both look up this control by the name
                ' "dgvResults" inside "pnlNotes", so renaming either control breaks them.
                MyGrid.Name = "dgvResults"
                ' The grid starts at 85, just below the 75-pixel docked header, and is 120 pixels
                ' shorter than the panel.
                MyGrid.Top = 85
                MyGrid.Height = MyPanel.Height - 120
                MyGrid.Width = MyPanel.Width - 10
                MyGrid.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)
                AddHandler MyGrid.NewNote, AddressOf notes_NewNote
                AddHandler MyGrid.NoteSelected, AddressOf notes_NoteSelected
                ' LoadNotesGrid finds this control and its form values by walking up from the
                ' event sender, so it depends on the nesting built here.
                AddHandler MyGrid.RefreshNotes, AddressOf LoadNotesGrid

                MyTabLabel = New Label()
                MyTabLabel.Font = New Font(StringTable.ReadString(17123), 7, FontStyle.Regular)
                MyTabLabel.ForeColor = Color.Blue
                ' Unlike the grid tab, the status text includes the tab name.
                MyTabLabel.Text = "Current Company: " & TabName

                MyTabLabel.Width = MyPanel.Width - 15

                MyTabLabel.Height = MyTabLabel.Height - 2
                MyTabLabel.TextAlign = ContentAlignment.MiddleCenter

                MyTabLabel.Top = MyPanel.Height - 24
                MyTabLabel.Left = 5
                MyTabLabel.Anchor = CType(AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)

                MyPanel.Controls.Add(NoteLabel)
                MyPanel.Controls.Add(MyGrid)
                MyPanel.Controls.Add(MyTabLabel)

            Catch ex As Exception
                ' As in BuildGridTab, errors are reported and swallowed, so a partly built notes
                ' tab can remain.
                Dim blnResult As Boolean = DictionaryAddIn.ShowMessage("Error in scrCreateElasticTabsForNotes.  Error Description: " & ex.Message, StringTable.ReadString(798204), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try

        End Sub
        '=====================================================================
        ' Name  :   ClearNotesGrid
        ' Inputs:   none
        ' Outputs:  none
        '=====================================================================
        Public Shared Sub ClearNotesGrid(ByVal MyForm As daltaDex.frmElastic)
            Try
                Dim CurrentNote As daltaDex.advNotes = New daltaDex.advNotes

                ' Each nested lookup is tested for Nothing before going deeper. If the outermost
                ' lookup fails, or "dgvResults" is missing or of another type, the exception is
                ' swallowed and nothing is cleared.
                If MyForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(4309)) IsNot Nothing Then
                    If MyForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(4309)).Controls("pnlNotes") IsNot Nothing Then
                        CType(MyForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(4309)).Controls("pnlNotes").Controls("dgvResults"), daltaDex.advNotes).dgvNotes.Rows.Clear()
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        '=====================================================================
        ' Name  :   LoadNotesGrid
        ' Inputs:   none
        ' Outputs:  none
        '=====================================================================
        Public Shared Sub LoadNotesGrid(sender As Object, e As EventArgs)
            Dim cmd As SqlCommand = New SqlCommand
            Dim dr As SqlDataReader = Nothing
            Dim CurrentNote As daltaDex.advNotes = New daltaDex.advNotes
            Dim CurrentNoteKey As String = ""
            Dim SearchString As String = ""
            Dim SortString As String = ""

            Try
                ' Values are read late-bound with CallByName. The search text and, below, the note
                ' key come from the control five Parent levels above the sender's member, while
                ' the notes control is the "dgvResults" child two levels up. A change in that
                ' nesting only fails at run time, inside the Catch.
                SearchString = CStr(CallByName(CallByName(CallByName(sender, StringTable.ReadString(798237), CallType.Get).Parent.Parent.Parent.Parent.Parent, StringTable.ReadString(798248), CallType.Get), StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(108849), ""))
                CurrentNote = CType(CallByName(CallByName(sender, StringTable.ReadString(798237), CallType.Get).Parent.Parent, StringTable.ReadString(798288), CallType.Get, "dgvResults"), daltaDex.advNotes)
                ' The key is stored on the notes control and copied to a local variable for
                ' building the query.
                CurrentNote.KeyID = CStr(CallByName(CallByName(sender, StringTable.ReadString(798237), CallType.Get).Parent.Parent.Parent.Parent.Parent, StringTable.ReadString(798305), CallType.Get))
                CurrentNoteKey = CurrentNote.KeyID

                cmd.CommandType = CommandType.Text
                ' The shared connection is neither opened nor closed here. ExecuteReader needs it
                ' already open.
                cmd.Connection = DictionaryAddIn.Connection

                ' The sort text depends on which key the note-count drop-down holds. The first
                ' match wins, and the third value is the default when neither key is present.
                If CurrentNote.tsddNotes_NoteCount.DropDownItems.ContainsKey(StringTable.ReadString(16940)) Then
                    SortString = StringTable.ReadString(798314)
                ElseIf CurrentNote.tsddNotes_NoteCount.DropDownItems.ContainsKey(StringTable.ReadString(16920)) Then
                    SortString = StringTable.ReadString(16920)
                Else
                    SortString = StringTable.ReadString(16902)
                End If

                ' Single quotes in the search text and key are doubled, so a quote inside them is
                ' read as part of the SQL string literal rather than ending it.
                cmd.CommandText = StringTable.ReadString(798337) + SortString + StringTable.ReadString(798360) + Replace(SearchString, "'", "''") + StringTable.ReadString(798465) + Replace(CurrentNoteKey, "'", "''") + StringTable.ReadString(798558)

                dr = cmd.ExecuteReader()
                ' Rows are cleared only after ExecuteReader returns. If the query throws, the
                ' Catch reports the error and leaves the previous rows on screen.
                CurrentNote.dgvNotes.Rows.Clear()
                ' Each reader row adds one grid row. The same source column fills two different
                ' cells.
                Do While dr.Read
                    Dim intRow As Integer = CurrentNote.dgvNotes.Rows.Add
                    ' CDate throws on a null date. The Catch then closes the reader and shows the
                    ' error, leaving the rows added so far on screen.
                    Dim dtNoteDate As DateTime = CDate(dr.Item(StringTable.ReadString(16442)))
                    CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16390)).Value = dtNoteDate.ToString(StringTable.ReadString(17000))
                    CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16401)).Value = dr.Item(StringTable.ReadString(4309))
                    CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16418)).Value = dr.Item(StringTable.ReadString(16418))
                    CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16433)).Value = dr.Item(StringTable.ReadString(4309))
                    CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(11060)).Value = dr.Item(StringTable.ReadString(11060))
                    CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16442)).Value = dr.Item(StringTable.ReadString(16442))
                    CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16459)).Value = dr.Item(StringTable.ReadString(16459))

                    ' The row's Tag carries a record value that no visible cell shows.
                    CurrentNote.dgvNotes.Rows(intRow).Tag = dr(StringTable.ReadString(11207))

                    ' A date later than now colours the cell red. The check below runs afterwards,
                    ' so a row that meets both rules ends up green.
                    If Not IsDBNull(dr.Item(StringTable.ReadString(798601))) Then
                        If dr.Item(StringTable.ReadString(798601)) > Now Then
                            CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16401)).Style.BackColor = Color.IndianRed
                        End If
                    End If
                    If Not IsDBNull(dr.Item(StringTable.ReadString(16459))) Then
                        ' Compared late-bound against 1, and only after the DBNull test, since
                        ' comparing DBNull would throw.
                        If dr.Item(StringTable.ReadString(16459)) = 1 Then
                            CurrentNote.dgvNotes.Rows(intRow).Cells(StringTable.ReadString(16401)).Style.BackColor = Color.LightGreen
                        End If
                    End If
                Loop
                ' The reader is closed only after every row is loaded; the connection stays open
                ' for other callers.
                dr.Close()

            Catch ex As Exception
                ' The reader may still be open when an error occurs mid-loop. It is closed here
                ' because an open reader on the shared connection blocks later commands on it.
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
                MessageBox.Show("Error in LoadNotesGrid.  Error Description: " & ex.Message)
            End Try

        End Sub
    End Class
End Namespace
