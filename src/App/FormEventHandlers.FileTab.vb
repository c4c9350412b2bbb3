' Builds a file-attachment tab on a window's tab page and provides the grid event handlers that
' the wider form wires up. BuildFileTab creates a container panel, places an advFiles control in
' it, and routes every advFiles event to a shared handler. It then restores the user's stored
' column order and appends extra columns read from the database, and it adds an oversized header
' label behind the control. The grid handlers cover Ctrl+C copying, loading detail rows into a
' grid's InnerGrid when the clicked cell text starts with "INSERITO", column sizing, and switching
' between merged and normal layouts. All of them read connections, flags and identifiers from the
' shared DictionaryAddIn state.
Imports System.Data
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class FormEventHandlers

        ''
        Public Shared Sub BuildFileTab(ByVal windowName As String, ByVal page As TabPage)
            '' Inizio Gestione Files

            Dim container As Panel = New Panel
            ''
            Dim selected_cols As Array
            ''

            Try

                ' The tab is built only when FlagBit0 is set; otherwise the method returns and the
                ' page stays empty.
                If Not DictionaryAddIn.FlagBit0 Then Exit Sub

                ' The 220 is replaced by ReadNumericValue before it is used. For 220, listHeight =
                ' 220 - Int(81.4) = 139 and infoHeight = Int(66.0) = 66.
                Dim nVal As Integer = 220

                '
                nVal = ReadNumericValue(windowName)
                Dim listHeight As Integer = CInt(nVal - Int(nVal * 0.37))
                Dim infoHeight As Integer = CInt(Int(nVal * 0.3))
                '

                '
                Dim originalWidth As Integer = page.Width
                ''
                container.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
                container.Enabled = True
                container.Top = 0
                container.Left = 0
                container.Width = page.Width
                ' The container is one pixel shorter than the page, and scrolling is switched off
                ' so the anchored children resize instead of scrolling.
                container.Height = page.Height - 1
                container.AutoScroll = False
                container.VerticalScroll.Enabled = False
                container.HorizontalScroll.Enabled = False
                container.BorderStyle = BorderStyle.None
                container.Name = "pnlContainer"


                ' The container is added to the page before its children, so later sizing is done
                ' against a parented panel.
                page.Controls.Add(container)
                ' The control's Tag is "<window>_TabPage", and the scanner button gets the same
                ' Tag, so both carry one identifier for the window.
                Dim filesControl As New daltaDex.advFiles
                ''
                filesControl.Tag = windowName & "_TabPage"
                filesControl.btnScanner.Tag = filesControl.Tag
                ''
                filesControl.GPWindowName = windowName
                filesControl.GPTarget = ""
                filesControl.AllowDrop = True
                filesControl.SQLScript = ""
                filesControl.MainForm = True
                ' Each advFiles event is routed to a shared handler of this class, so one set of
                ' handlers serves every window that builds this tab.
                AddHandler filesControl.advAddFile, AddressOf SaveFileToDatabase
                AddHandler filesControl.advRenameFile, AddressOf RenameSelectedItems
                AddHandler filesControl.advDeleteFile, AddressOf DeleteSelectedItems
                AddHandler filesControl.advSaveAs, AddressOf SaveAttachment
                AddHandler filesControl.advCategory, AddressOf EditSelectedItems
                AddHandler filesControl.advOpenFile, AddressOf OpenAttachment
                AddHandler filesControl.advFileInfo, AddressOf ShowFirstItemDetails
                AddHandler filesControl.advFillWindow, AddressOf BringPanelToFront
                AddHandler filesControl.advDontFillWindow, AddressOf AnchorControlOnLoad
                ' The scanner event is wired only when scanning is enabled, so with UseScanner off
                ' the scanner button raises nothing here.
                If DictionaryAddIn.UseScanner Then
                    AddHandler filesControl.advScanner, AddressOf OpenFileView
                End If
                ''
                filesControl.Left = 1
                ' The header label below runs from y = -20 to 67 (87 pixels tall), so the control
                ' starts at 68, just under it. Width leaves 15 pixels and height 70 pixels of
                ' margin.
                filesControl.Top = 68
                filesControl.Width = container.Width - 15
                filesControl.Height = container.Height - 70
                filesControl.Visible = True
                filesControl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                ''
                ''Read Stored Column Order
                ''
                Dim sKey = "FieldsOrder"
                ' The stored value is keyed by "FieldsOrder", the window name and the client name.
                ' It is a comma-separated list of "column-displayIndex" pairs. For example,
                ' "0-2,1-0" moves column 0 to display position 2 and column 1 to position 0.
                Dim stFieldsOrder As String = LookupHandlers.LookupValue2(sKey, windowName, DictionaryAddIn.ClientName, "", False, False)

                ' An empty or blank stored value leaves the control's default column order.
                If stFieldsOrder.Trim <> "" Then
                    selected_cols = stFieldsOrder.Split(",")
                    Dim stC1 As String
                    Dim stC2 As String
                    For Each stSplit As String In selected_cols
                        ' An entry without a "-" makes index (1) throw, and the outer Catch then
                        ' stops the rest of the build. Pairs with a non-numeric side are simply
                        ' skipped.
                        stC1 = stSplit.Split("-")(0)
                        stC2 = stSplit.Split("-")(1)
                        If IsNumeric(stC1) And IsNumeric(stC2) Then
                            ' This runs before the extra database columns are added, so only the
                            ' control's built-in columns exist yet. An index beyond them throws
                            ' into the outer Catch.
                            filesControl.nListView.Columns(CInt(stC1)).DisplayIndex = CInt(stC2)
                        End If
                    Next
                End If

                ' Extra columns come from rows of ZLandeNoCategory tagged with the DocType
                ' 'ZADVRECORDFIELDS'. They are read on FourthConnection, which must already be
                ' open because the command does not open it.
                Dim command As New SqlCommand
                Dim rdr As SqlDataReader
                command.CommandText =
                                           "SELECT Campo FROM dbo.ZLandeNoCategory " _
                                         & "WHERE DocType = 'ZADVRECORDFIELDS'"
                command.Connection = DictionaryAddIn.FourthConnection
                command.CommandType = CommandType.Text
                rdr = command.ExecuteReader
                Try
                    Do While rdr.Read()
                        ' Each returned Campo value becomes a new column header, appended after
                        ' the built-in columns. HasExtraFields becomes True as soon as one row
                        ' exists.
                        filesControl.nListView.Columns.Add(rdr.Item(0))
                        filesControl.HasExtraFields = True
                    Loop
                Finally
                    ' The reader is closed in Finally, so the shared connection is released even
                    ' when adding a column throws.
                    rdr.Close()
                End Try
                ''
                container.Controls.Add(filesControl)
                ''
                Dim lblAxT As New Label
                ''
                lblAxT.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                ''
                lblAxT.BackColor = Color.FromArgb(184, 173, 203)
                ' The 60-point bold text and the negative location push the text partly outside
                ' the label. With TopRight alignment it shows as a large, clipped mark at the
                ' upper right of the tab.
                lblAxT.Font = New Font("Verdana", 60.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lblAxT.ForeColor = Color.FromArgb(115, 100, 115)
                lblAxT.Location = New Point(-16, -20)
                lblAxT.Name = "lblAxT"
                lblAxT.Size = New Size(container.Width, 87)
                lblAxT.TabIndex = 2
                lblAxT.Text = "Fi"
                lblAxT.TextAlign = ContentAlignment.TopRight
                lblAxT.AutoSize = False
                lblAxT.SendToBack()
                container.Controls.Add(lblAxT)
                ''
                container.Top = 0
                container.Left = 0
                container.Width = page.Width
                container.Height = page.Height - 1
                ''
                page.Width = originalWidth
                ''
            Catch ex As Exception
                ' Any failure shows the exception text in a message. Controls already added to the
                ' page stay there, so the tab can be left partly built.
                Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(801757) & ex.Message, StringTable.ReadString(801824), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try


        End Sub

        ''' <summary>
        ''' Only Ctrl alone triggers the copy, so Ctrl+Shift+C is ignored. It copies the grid that
        ''' raised the key.
        ''' </summary>
        Private Shared Sub OnGridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            ''
            Dim grid As TenTec.Windows.iGridLib.iGrid = CType(sender, TenTec.Windows.iGridLib.iGrid)
            ''
            If e.KeyCode = Keys.C Then
                If e.Modifiers = Keys.Control Then
                    ' A new ClipboardHelper is created per keypress, bound to the grid that raised
                    ' the event.
                    Dim helper As New ClipboardHelper(grid)
                    helper.CopySelectedCellsToClipboard()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Clicks are ignored unless grid interaction is enabled in DictionaryAddIn.
        ''' </summary>
        Private Shared Sub OnCellClickLoadGrid(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGCellClickEventArgs)
            If Not DictionaryAddIn.GridEnabled Then Exit Sub
            Dim clickedGrid As TenTec.Windows.iGridLib.iGrid = CType(sender, TenTec.Windows.iGridLib.iGrid)
            ''
            Dim cell As TenTec.Windows.iGridLib.iGCell = clickedGrid.Rows(e.RowIndex).Cells(e.ColIndex)
            ' InnerGrid is resolved on the sender at run time, so the sender's type must expose
            ' such a member. The lookup is outside the Try, so a failure propagates to the caller.
            Dim innerGrid As TenTec.Windows.iGridLib.iGrid = CType(sender.InnerGrid, TenTec.Windows.iGridLib.iGrid)
            Dim clickedRow As TenTec.Windows.iGridLib.iGRow = clickedGrid.Rows(e.RowIndex)
            ' The trimmed text must be longer than 9 characters, and the untrimmed text must begin
            ' with "INSERITO". A bare "INSERITO" (8 characters) or text with leading spaces is
            ' ignored.
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim.Length > 9 Then
                If cell.Value.ToString.Substring(0, 8) = "INSERITO" Then
                    DictionaryAddIn.EnsureConnected(False)
                    Dim secondaryStatus = LookupHandlers.LoadSecondaryStatus()
                    ''
                    Dim sqlText As String = "SELECT i.[Sequenza],a.[Titolo],a.[Descrizione],i.[Comand] FROM dbo.ZLandeNoAccount a, dbo.ZLandeNoAccountInfo i " _
                                                  & "WHERE a.[DataBase] = @advdb AND a.[Company] = @company AND a.[ContabId] = @contab " _
                                                  & "AND a.SubContabId = ' ' AND a.[Azienda] =@azienda AND a.[ID] = i.[IDAccount] " _
                                                  & "AND i.[Sequenza]=@IDRec " _
                                                  & "ORDER BY i.[Sequenza]"
                    ' Four placeholders are replaced by text taken from DictionaryAddIn, with
                    ' @advdb and @company both receiving ServerName2. Only @IDRec is left as a
                    ' real SQL parameter.
                    sqlText = sqlText.Replace("@advdb", "" & DictionaryAddIn.ServerName2 & "") _
                                     .Replace("@company", "" & DictionaryAddIn.ServerName2 & "") _
                                     .Replace("@contab", "" & DictionaryAddIn.Space2 & "") _
                                     .Replace("@azienda", "" & DictionaryAddIn.Tab2 & "")

                    Dim command As SqlCommand = New SqlCommand(sqlText, DictionaryAddIn.Connection)
                    ''
                    If sqlText.Contains("@IDRec") Then
                        ' For this query text the condition holds, so @IDRec is always bound to
                        ' the clicked row's "id" cell.
                        Dim param As SqlParameter = command.Parameters.AddWithValue("@IDRec", clickedRow.Cells("id").Value)
                    End If
                    ''
                    Dim ds As DataSet = New DataSet
                    Dim sqlDat As SqlDataAdapter = New SqlDataAdapter(command)
                    ''
                    innerGrid.Cols.Clear()
                    innerGrid.Rows.Clear()
                    Try
                        ds.Clear()
                        ' Fill opens the connection itself if it is closed and leaves it as it
                        ' found it.
                        Dim Count As Integer = sqlDat.Fill(ds)
                        '' Errore di caricamento a causa delle righe vuote in griglia con le formule. Assegnato il BackGround Image a Nothing
                        innerGrid.BeginUpdate()
                        innerGrid.BackgroundImage = Nothing
                        ' FillWithData builds the columns from the DataTable, so the column set
                        ' follows the four selected fields.
                        innerGrid.FillWithData(ds.Tables(0))
                        innerGrid.AutoResizeCols = True
                        ' After the fill, each column is auto-sized individually to its new
                        ' content.
                        For Each col As TenTec.Windows.iGridLib.iGCol In innerGrid.Cols
                            col.AutoWidth()
                        Next
                        innerGrid.EndUpdate()
                        innerGrid.Visible = True
                        innerGrid.Select()
                    Catch ex As Exception
                        ' Load errors are reported under the caption "GPGrid_CellClick" and are
                        ' not rethrown, so the click handler always returns normally.
                        Dim shown As Boolean = DictionaryAddIn.ShowMessage(ex.Message & vbCrLf, "GPGrid_CellClick", 0, 0, "", Nothing, StringTable.ReadString(12546))
                    End Try

                End If
            End If

        End Sub

        ''' <summary>
        ''' Only iGrid senders are configured. The first AutoWidth uses header and cell text, then
        ''' the mode switches to cells only for the per-column pass below.
        ''' </summary>
        Private Shared Sub ConfigureGridColumns(sender As Object, e As EventArgs)
            If sender.GetType Is GetType(TenTec.Windows.iGridLib.iGrid) Then
                Dim grid As TenTec.Windows.iGridLib.iGrid = CType(sender, TenTec.Windows.iGridLib.iGrid)
                ''
                grid.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.HeaderAndCells
                grid.Cols.AutoWidth()
                ' Typing filters rows rather than jumping to them, and extended multi-row
                ' selection is enabled.
                grid.SearchAsType.Mode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
                grid.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.MultiExtended
                grid.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.Cells
                ''
                For columnIndex As Integer = 0 To grid.Cols.Count - 1
                    grid.Cols(columnIndex).AutoWidth()
                    ' Auto-sized widths are capped at 350 pixels, so a column measured at 420 ends
                    ' up at 350. Each column also gets a minimum width of 50.
                    If grid.Cols(columnIndex).Width > 350 Then
                        grid.Cols(columnIndex).Width = 350
                    End If
                    grid.Cols(columnIndex).MinWidth = 50
                Next
            End If
        End Sub

        ''' <summary>
        ''' This is an instance counterpart of OnCellClickLoadGrid with the same query and grid
        ''' steps. It has no GridEnabled check and does not clear the DataSet before filling.
        ''' </summary>
        Private Sub OnCellClickReloadGrid(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGCellClickEventArgs)
            Dim clickedGrid As TenTec.Windows.iGridLib.iGrid = CType(sender, TenTec.Windows.iGridLib.iGrid)
            ''
            Dim cell As TenTec.Windows.iGridLib.iGCell = clickedGrid.Rows(e.RowIndex).Cells(e.ColIndex)
            Dim innerGrid As TenTec.Windows.iGridLib.iGrid = CType(sender.InnerGrid, TenTec.Windows.iGridLib.iGrid)
            Dim clickedRow As TenTec.Windows.iGridLib.iGRow = clickedGrid.Rows(e.RowIndex)
            ' The same filter as the shared handler applies: the text must be more than 9
            ' characters after trimming and start with "INSERITO".
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim.Length > 9 Then
                If cell.Value.ToString.Substring(0, 8) = "INSERITO" Then
                    DictionaryAddIn.EnsureConnected(False)
                    Dim secondaryStatus = LookupHandlers.LoadSecondaryStatus()
                    ''
                    Dim sqlText As String = "SELECT i.[Sequenza],a.[Titolo],a.[Descrizione],i.[Comand] FROM dbo.ZLandeNoAccount a, dbo.ZLandeNoAccountInfo i " _
                                                  & "WHERE a.[DataBase] = @advdb AND a.[Company] = @company AND a.[ContabId] = @contab " _
                                                  & "AND a.SubContabId = ' ' AND a.[Azienda] =@azienda AND a.[ID] = i.[IDAccount] " _
                                                  & "AND i.[Sequenza]=@IDRec " _
                                                  & "ORDER BY i.[Sequenza]"
                    sqlText = sqlText.Replace("@advdb", "" & DictionaryAddIn.ServerName2 & "") _
                                     .Replace("@company", "" & DictionaryAddIn.ServerName2 & "") _
                                     .Replace("@contab", "" & DictionaryAddIn.Space2 & "") _
                                     .Replace("@azienda", "" & DictionaryAddIn.Tab2 & "")

                    Dim command As SqlCommand = New SqlCommand(sqlText, DictionaryAddIn.Connection)
                    ''
                    If sqlText.Contains("@IDRec") Then
                        Dim param As SqlParameter = command.Parameters.AddWithValue("@IDRec", clickedRow.Cells("id").Value)
                    End If
                    ''
                    Dim ds As DataSet = New DataSet
                    Dim sqlDat As SqlDataAdapter = New SqlDataAdapter(command)
                    ''
                    innerGrid.Cols.Clear()
                    innerGrid.Rows.Clear()
                    Try
                        Dim Count As Integer = sqlDat.Fill(ds)
                        innerGrid.BeginUpdate()
                        innerGrid.BackgroundImage = Nothing
                        innerGrid.FillWithData(ds.Tables(0))
                        innerGrid.AutoResizeCols = True
                        For Each col As TenTec.Windows.iGridLib.iGCol In innerGrid.Cols
                            col.AutoWidth()
                        Next
                        innerGrid.EndUpdate()
                        innerGrid.Visible = True
                        innerGrid.Select()
                    Catch ex As Exception
                        DictionaryAddIn.ShowMessage(ex.Message & vbCrLf, "GPGrid_CellClick", 0, 0, "", Nothing, StringTable.ReadString(12546))
                    End Try

                End If
            End If
        End Sub

        ''' <summary>
        ''' AllowEditing is set on the sender by late binding, so any sender exposing that property
        ''' is made read-only.
        ''' </summary>
        Private Shared Sub DisableControl(sender As Object, e As EventArgs)
            sender.AllowEditing = False
        End Sub

        ''' <summary>
        ''' Each call toggles the grid between two layouts, decided by whether any cells are
        ''' currently merged. Calling it twice returns the grid to its starting layout.
        ''' </summary>
        Private Shared Sub ApplyMergedCellLayout(ByVal grid As TenTec.Windows.iGridLib.iGrid)


            ''
            Dim mergeStyle As New TenTec.Windows.iGridLib.iGCellStyle

            Try

                ''
                If grid.MergedCells.Count = 0 Then
                    ''
                    grid.GroupBox.Visible = False
                    ' In merge mode the group box and even-row shading are dropped and MERGED_COL
                    ' is shown. Then SEQUENZA, NOMECAMPO and MERGED_COL are merged with a fresh
                    ' default style.
                    grid.BackColorEvenRows = Nothing
                    grid.Cols("MERGED_COL").Visible = True
                    Dim mergedColumns(2) As String
                    mergedColumns(0) = "SEQUENZA"
                    mergedColumns(1) = "NOMECAMPO"
                    mergedColumns(2) = "MERGED_COL"
                    grid.MergeCellsInCols(mergedColumns, mergeStyle)
                    grid.Cols(0).CellStyle.FitContentsInViewport = CType(2, TenTec.Windows.iGridLib.iGCellFitContentsInViewport)
                    Dim stMerged As String = ""
                    ' Members are accessed by names from the string table through CallByName. When
                    ' a row's member is among the merged cells, its text becomes the current group
                    ' key. Rows whose text equals the key receive 22, and all others receive 44.
                    For Each row As Object In grid.Rows
                        If grid.MergedCells.Contains(CType(CallByName(row, StringTable.ReadString(798861), CallType.Get, 1), TenTec.Windows.iGridLib.iGCell)) Then
                            stMerged = CallByName(row, StringTable.ReadString(798861), CallType.Get, 1).Text
                        End If
                        If CallByName(row, StringTable.ReadString(798861), CallType.Get, 1).Text = stMerged Then
                            CallByName(row, StringTable.ReadString(791108), CallType.Let, 22)
                        Else
                            CallByName(row, StringTable.ReadString(791108), CallType.Let, 44)
                        End If
                    Next
                Else
                    ' In normal mode the group box, even-row colour and hidden MERGED_COL are
                    ' restored, all cells are unmerged, and each row's height is recalculated.
                    grid.GroupBox.Visible = True
                    grid.BackColorEvenRows = SystemColors.InactiveBorder
                    grid.Cols("MERGED_COL").Visible = False
                    grid.UnmergeAllCells()
                    For Each row As TenTec.Windows.iGridLib.iGRow In grid.Rows
                        row.AutoHeight()
                    Next
                End If
                ''
                AutoWidthColumns(grid)

            Catch ex As Exception
                ' Column widths are recalculated in both branches. Any failure in the toggle is
                ' reported as a message rather than thrown.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(807039) & ex.Message, StringTable.ReadString(807080), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try


        End Sub

    End Class
End Namespace
