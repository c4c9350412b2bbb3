Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports TenTec.Windows.iGridLib

Namespace App
Partial Friend Class DbSearchForm
    Inherits System.Windows.Forms.Form

    Private Sub RunPreviewQuery()

        'Updates the Web Browser with the newly Generated SQLView T-SQL
        Dim sqlCommand As New SqlCommand
        Try
            If _isPreviewEnabled = True Then

                With sqlCommand
                    .Connection = DictionaryAddIn.Connection
                    .CommandType = CommandType.Text
                    .CommandText = TxtSQL.Replace("[PDE]", DictionaryAddIn.ServerName2)

                    .Parameters.AddWithValue("@SearchString", _searchText)
                    Dim ppRowsToSelect As SqlParameter = .Parameters.AddWithValue("@RowsToSelect", _rowCount)
                    .Parameters.AddWithValue("@RTRIM", chkIncRTRIM.Checked)
                    Dim ppIncValues As SqlParameter = .Parameters.AddWithValue("@IncludeValues", chkIncValues.Checked)
                    Dim ppIncSpaces As SqlParameter = .Parameters.AddWithValue("@IncSpaceValues", chkIncSpaces.Checked)
                    Dim ppIncAccounts As SqlParameter = .Parameters.AddWithValue("@IncludeAccounts", chkIncAccounts.Checked)
                    Dim ppIncNotes As SqlParameter = .Parameters.AddWithValue("@IncludeNotes", chkIncNotes.Checked)
                    Dim ppIncDateTimeToDate As SqlParameter = .Parameters.AddWithValue("@dtTOdt", chkIncDateTimeToDate.Checked)

                    Dim sqlReaderSQLView As SqlDataReader = .ExecuteReader()
                    If sqlReaderSQLView.Read() Then
                        webSQLView.SuspendLayout()
                        _lastSearch = sqlReaderSQLView.Item(0).ToString()
                        webSQLView.DocumentText = New SqlHighlighter().ToHighlightedHtml(_lastSearch)

                        webSQLView.ResumeLayout()
                        SplitContainer1.SplitterDistance = SplitContainer1.Height - 10
                    End If
                    sqlReaderSQLView.Close()
                End With
            End If


        Catch ex As Exception
            Dim bretval As Boolean = DictionaryAddIn.ShowMessage(ex.Message, "T-SQL", 0, 0, "")
        End Try

    End Sub

    Private Sub OnTabSelected(sender As Object, e As EventArgs)
        Dim tabctrl As TabControl = CType(sender, TabControl)
        Try

            If tabctrl.SelectedTab.Name = "tabSearchGrid" Then
                lblTGPRMessage.Text = "You can type in any column search words or number to reduce the viewable results"
            End If

            If tabctrl.SelectedTab.Name = "tabSQLViewSelect" Then
                lblTGPRMessage.Text = "TGP T-SQL View (Generate, Show, Recreate, Copy)"
            End If

            If tabctrl.SelectedTab.Name = "tabSetup" Then
                lblTGPRMessage.Text = "Initialize (Connection must be first point clicked upon)"
            End If

            If tabctrl.SelectedTab.Name = "tabSQLViewGrid" Then

                lblTGPRMessage.Text = "SQLView Search Results from the SQL Statement"

            End If

            If tabctrl.SelectedTab.Name = "tabOptions" Then
                lblTGPRMessage.Text = "Options (Grid manipulation, creating & dropping views)"
            End If


        Catch ex As Exception
            Dim bretval As Boolean = DictionaryAddIn.ShowMessage("Error: " & ex.Message, "", 0, 0, "")
        End Try
    End Sub

    Private Sub OnPreviewClick(sender As Object, e As EventArgs) Handles btnSQLRecreate.Click
        RunPreviewQuery()
    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs) Handles chkIncSpaces.CheckedChanged, chkIncValues.CheckedChanged, chkIncRTRIM.CheckedChanged, chkIncAccounts.CheckedChanged, chkIncDateTimeToDate.CheckedChanged, chkIncNotes.CheckedChanged
        RunPreviewQuery()
    End Sub

    Private Sub OnTimerTick2(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()

        ApplySearchFilter()
    End Sub

    Private Sub ApplyEditorCommands(sender As Object, e As EventArgs) Handles btnCopySQLClipboard.Click

        Try
            webSQLView.SuspendLayout()
            webSQLView.Document.ExecCommand("SelectAll", False, Nothing)
            webSQLView.Document.ExecCommand("Copy", False, Nothing)
            webSQLView.Document.ExecCommand("Paste", False, Nothing)
            webSQLView.ResumeLayout()


        Catch ex As Exception
            webSQLView.ResumeLayout()
            Dim bretval As Boolean = DictionaryAddIn.ShowMessage("Error: " & ex.Message, "", 0, 0, "", Color.Red)
        End Try
    End Sub

    Private Sub RunSearch(sender As Object, e As EventArgs) Handles btnExecSelect.Click

        Try
            Dim command As New SqlCommand
            Dim dataReader As SqlDataReader
            Dim sqlReaderString As String
            Dim dtSelect As New DataTable

            command = New SqlCommand
            command.Connection = DictionaryAddIn.Connection
            command.CommandType = CommandType.Text
            With IGridResults
                'Reset the previous datasource
                If .Rows.Count > 0 Then
                    .Cols.Clear()
                    .Rows.Clear()
                    If SplitContainer1.Height <= 55 Then

                    Else
                        SplitContainer1.SplitterDistance = SplitContainer1.Height - 5
                    End If

                Else
                    If Not IsNumeric(txtRowsSelect.Text) Then
                        txtRowsSelect.Text = "0"
                    End If
                    'Get the current data from the SQL Browser
                    sqlReaderString = webSQLView.Document.Body.InnerText

                    'change input parameter of @RowsToSelect into "SELECT TOP @RowsToSelect" at the start
                    sqlReaderString = sqlReaderString.Replace("SELECT", "SELECT TOP " & txtRowsSelect.Text & If(sqlReaderString.Contains("DECLARE @search"), " RTRIM(CONVERT(VARCHAR,GETDATE(),100)CONVERT(VARCHAR,GETDATE(),100)FormType_Id" & vbCrLf, If(sqlReaderString.Contains("DECLARE @T"), "FV.HasValues,", "")))

                    If lblDatabase.Text = "PDL" Then
                        sqlReaderString = sqlReaderString.Replace("tempdb..", "tempdb.." & DictionaryAddIn.ServerName2 & "..")

                    End If
                    command.CommandText = sqlReaderString

                    dataReader = command.ExecuteReader()

                    'Load the DataReader for the SQL Data Select into the IGrid 
                    dtSelect.Load(dataReader)

                    'Fill the iGrid with the sqlSelect table datasource created above 
                    IGridResults.FillWithData(dtSelect)
                    command = Nothing
                    SplitContainer1.SplitterDistance = CInt(SplitContainer1.Height / 2)
                    IGridResults.Cols.AutoWidth()
                    IGridResults.SearchAsType.Mode = iGSearchAsTypeMode.Filter
                    IGridResults.SelectionMode = iGSelectionMode.MultiExtended
                    IGridResults.AutoWidthColMode = iGAutoWidthColMode.HeaderAndCells
                    IGridResults.Cols(0).CellStyle.BackColor = SystemColors.ControlLight

                    IGridResults.Header.Height = 65
                    For i As Integer = 0 To IGridResults.Cols.Count - 1
                        IGridResults.Cols(i).AutoWidth()
                        IGridResults.Cols(i).MaxWidth = 350
                        IGridResults.Cols(i).MinWidth = 50
                    Next


                    IGridResults.Header.Cells(0, 0).Value = ""
                    IGridResults.Cols(0).CellStyle.TextAlign = iGContentAlignment.MiddleCenter

                End If
            End With
        Catch ex As Exception
            Dim bretval As Boolean = DictionaryAddIn.ShowMessage("Error: " & ex.Message, "", 0, 0, "", Color.Red)
        End Try

    End Sub

    Private Sub ShowGridPanel()

        Try
            ShowPanel("Grid")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowInitializePanel()

        Try
            ShowPanel("Initialize")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowPanel(Optional ByVal mpanel As String = "Grid")

        'Reset all tables, and show appropriate grid depending on action taken (statement or all rows)
        Try
            Me.SuspendLayout()
            pnlInitialize.Visible = False
            pnlSQL.Visible = False
            pnlGrid.Visible = False

            pnlInitialize.Dock = DockStyle.Fill
            pnlSQL.Dock = DockStyle.Fill
            pnlGrid.Dock = DockStyle.Fill

            pnlInitialize.Location = New Point(1, 148)
            pnlSQL.Location = New Point(1, 148)
            pnlGrid.Location = New Point(1, 148)

            pnlInitialize.SendToBack()
            pnlSQL.SendToBack()
            pnlGrid.SendToBack()


            Select Case mpanel
                Case "Grid"

                    'pnlGrid
                    pnlInitialize.Visible = False
                    pnlSQL.Visible = False
                    pnlGrid.Visible = True
                    pnlGrid.BringToFront()

                Case "Initialize"

                    'InitializeVar
                    pnlInitialize.Visible = True
                    pnlInitialize.BringToFront()

                    'pnlSQL 
                    pnlSQL.Visible = False

                    'pnlGrid
                    pnlGrid.Visible = False


                Case "SQLView"

                    pnlInitialize.Visible = False

                    pnlSQL.Visible = True
                    pnlSQL.BringToFront()

                    'pnlGrid
                    pnlGrid.Visible = False
                Case Else
                    'Use Grid for all other options

                    pnlInitialize.Visible = False
                    pnlSQL.Visible = False
                    pnlGrid.Visible = True
                    pnlGrid.BringToFront()

            End Select

        Catch ex As Exception
            Dim bretval As Boolean = DictionaryAddIn.ShowMessage("Error: " & ex.Message, "", 0, 0, "", Color.Red)
        Finally
            Me.ResumeLayout()
        End Try

    End Sub

    Private Sub OnInitializeClick(sender As Object, e As EventArgs) Handles btnTGPResourcesSetup.Click
        ShowInitializePanel()

    End Sub


    Private Sub OnResultsGridLoad(sender As Object, e As EventArgs) Handles btnExportExcel.Click
        ExcelGridExporter.ExportGrid(IGridResults)

    End Sub

    Private Sub OnTgprGridLoad(sender As Object, e As EventArgs)
        ExcelGridExporter.ExportGrid(IGridTGPResources)

    End Sub

    Private Sub OnSearchToggle(sender As Object, e As EventArgs)
        SearchColumns()
    End Sub

    Private Sub UpdateSearchOptions()
        If radSearchColumns.Checked Then
            chkAll.Enabled = False
            chkFormFields.Enabled = False
            chkForms.Enabled = False
            chkTableFields.Enabled = False
            chkTables.Enabled = False
            chkValues.Enabled = False
            chkAll.Visible = False
            chkFormFields.Visible = False
            chkForms.Visible = False
            chkTableFields.Visible = False
            chkTables.Visible = False
            chkValues.Visible = False
            lblIncludeInSearch.Visible = False
            Return
        End If
        chkAll.Enabled = True
        chkFormFields.Enabled = True
        chkForms.Enabled = True
        chkTableFields.Enabled = True
        chkTables.Enabled = True
        chkValues.Enabled = True
        chkAll.Visible = True
        chkFormFields.Visible = True
        chkForms.Visible = True
        chkTableFields.Visible = True
        chkTables.Visible = True
        chkValues.Visible = True
        lblIncludeInSearch.Visible = True
    End Sub

    Private Sub OnSearchModeChanged(sender As Object, e As EventArgs) Handles radSearchColumns.CheckedChanged, radSearchTables.CheckedChanged

        Try
            ClearSearchResults()

            If radSearchTables.Checked = True Then
                radSearchTables.Font = New Font(radSearchTables.Font.FontFamily, 10, FontStyle.Bold)
                radSearchColumns.Font = New Font(radSearchTables.Font.FontFamily, 8.25, FontStyle.Regular)

            Else
                radSearchTables.Font = New Font(radSearchTables.Font.FontFamily, 8.25, FontStyle.Regular)
                radSearchColumns.Font = New Font(radSearchTables.Font.FontFamily, 10, FontStyle.Bold)

            End If
            txtSearchGrid.Text = ""
            txtSearchGrid.Enabled = True
            picSearch.Enabled = True
            UpdateSearchOptions()
        Catch ex As Exception
            Dim bretval As Boolean = DictionaryAddIn.ShowMessage("Error: " & ex.Message, "", 0, 0, "", Color.Red)

        End Try

    End Sub

    Private Sub OnLabelEnter(sender As Object, e As EventArgs) Handles Label10.MouseHover
        Dim lbl As Label = CType(sender, Label)

        lbl.Font = New Font(lbl.Font.FontFamily, 8.25, FontStyle.Regular)
        lbl.ForeColor = Color.Blue

    End Sub

    Private Sub OnLabelLeave(sender As Object, e As EventArgs) Handles Label10.MouseLeave
        Dim lbl As Label = CType(sender, Label)

        lbl.Font = New Font(lbl.Font.FontFamily, 8.25, FontStyle.Regular)

        lbl.ForeColor = SystemColors.ControlText
    End Sub

    Private Sub OnSearchTextCleared(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged, chkValues.CheckedChanged, chkFormFields.CheckedChanged, chkForms.CheckedChanged, chkTableFields.CheckedChanged, chkTables.CheckedChanged
        picSearch.Enabled = False
    End Sub

    Private Sub OnPreviewAndShowSql(sender As Object, e As EventArgs) Handles btnShowSQL.Click
        RunPreviewQuery()
        ShowPanel("SQLView")
    End Sub

    Private Sub SaveSearchLog(ByVal sender As Object, ByVal e As EventArgs) Handles btnCreateView.Click
        ' The USE below moves the shared connection to the view's database, so it is moved back
        ' to this one when done.
        Dim companyDb As String = DictionaryAddIn.Connection.Database

        Try
            Dim sqlCommand As New SqlCommand

            If DictionaryAddIn.PromptLogin("Do you want to Create TGPResources Following Script in the database?" & vbCrLf.ToString() & " " & _lastSearch, "", "", 3, 16, "", Color.Gold, "No", "", "", "") = vbYes Then
                DictionaryAddIn.WriteSessionLog("Create TempView", "", _lastSearch, "")

                With sqlCommand
                    'Drop the view first if it exists
                    .CommandType = CommandType.Text
                    .Connection = DictionaryAddIn.Connection

                    .CommandText = "USE " & _previousSql.Replace("tempdb..", "") & vbCrLf & "DROP VIEW IF EXISTS dbo.TempView"

                    Dim intRETVAL As Integer = .ExecuteNonQuery()
                    'The session is already on the target database after the drop; CREATE VIEW must start its own batch
                    .CommandText = "CREATE OR ALTER VIEW dbo.TempView AS " & _lastSearch

                    .ExecuteNonQuery()
                    Dim bRETVAL As Boolean = DictionaryAddIn.ShowMessage("The Following Script in the database was successfully created (TGPRessources)", "", 0, 0, "", Color.LimeGreen)

                End With
            End If
        Catch ex As Exception
            Dim bretval As Boolean = DictionaryAddIn.ShowMessage("Error: The following script could not be executed: " & _previousSql.Replace("tempdb..", "") & " " & ex.Message, "", 0, 0, "", Color.Red)
        Finally
            If DictionaryAddIn.Connection.State = ConnectionState.Open AndAlso DictionaryAddIn.Connection.Database <> companyDb Then DictionaryAddIn.Connection.ChangeDatabase(companyDb)
        End Try

    End Sub


    Private Sub OnBackgroundPaint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlHeader.Paint
        Dim g As Graphics = e.Graphics

        Using linGrBrush As LinearGradientBrush = New LinearGradientBrush(ClientRectangle.Location, New Point(ClientRectangle.Right, ClientRectangle.Bottom), Color.LightGray, Color.FromArgb(184, 173, 203))   ' End color

            g.FillRectangle(linGrBrush, e.ClipRectangle)
        End Using
    End Sub

    Private Sub OnPanelPaint(sender As Object, e As PaintEventArgs) Handles pnlGrid.Paint

    End Sub
End Class
End Namespace
