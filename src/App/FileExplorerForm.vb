Imports System.IO
Imports TenTec.Windows.iGridLib
Imports TenTec.Windows.iGridLib.Filtering

Namespace App
Partial Friend Class FileExplorerForm
    ''' <summary>
    ''' The chooser is pointed at IGrid2 again after every tree click, because FillWithData rebuilds
    ''' IGrid2's columns each time.
    ''' </summary>
    Private WithEvents fColumnChooser As New ColumnChooser
    ''' <summary>
    ''' Auto-filter manager for IGrid2. It is attached to the grid at the end of the load sequence.
    ''' </summary>
    Private WithEvents FilterGrid2 As New TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
    ''' <summary>
    ''' Tree source for IGrid1. It is filled once at load, and three helper columns are removed
    ''' before binding.
    ''' </summary>
    Dim dtGridFiles As New DataTable
    ''' <summary>
    ''' File list for IGrid2. It is cleared and refilled on each tree click, and FilterGrid narrows
    ''' it through its DefaultView without querying the database again.
    ''' </summary>
    Dim dtGridFiles2 As New DataTable
    ''' <summary>
    ''' Holds the cell text from before an edit. EditButtonTolls_Click and IGrid2_BeforeCommitEdit
    ''' set it, and IGrid2_AfterCommitEdit compares the cleaned new text against it so an unchanged
    ''' value causes no UPDATE.
    ''' </summary>
    Dim CurrentValueCell As String = ""
    ''' <summary>
    ''' Set to the ID of the first selected IGrid2 row when the edit or delete command starts.
    ''' </summary>
    Dim CurMainKey As Integer = 0

    ''' <summary>
    ''' Runs once when the form loads. It registers the series icons, shows file totals in the
    ''' status strip, fills the tree table and the file-type images, then binds and styles IGrid1
    ''' and hooks the filter manager to IGrid2. The whole sequence sits in one Try, so the first
    ''' failure reports "Form Load" and skips every later step, including the column widths and the
    ''' filter hookup.
    ''' </summary>
    Private Sub FileExplorerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Cmd As New SqlClient.SqlCommand
        Dim sqlDr As SqlClient.SqlDataReader
        Dim sqlDA As New SqlClient.SqlDataAdapter
        Dim sqlDs As New DataSet
        Try
            ' The timer is stopped so no FilterGrid tick can fire before IGrid2 has any data.
            tmrSearch.Stop()
            ' The keys must equal the Folders text of level-0 tree rows, because the row loop
            ' below looks up each image with IndexOfKey on the cell value. The key "iconForm24" is
            ' used for every level-1 row.
            ilSeries.Images.Add("ModAdmin", ImageResources.ModAdmin)
            ilSeries.Images.Add("ModFinance", ImageResources.ModFinance)
            ilSeries.Images.Add("ModFS", ImageResources.ModFS)
            ilSeries.Images.Add("ModHome", ImageResources.ModHome)
            ilSeries.Images.Add("ModHR", ImageResources.ModHR)
            ilSeries.Images.Add("ModInventory", ImageResources.ModInventory)
            ilSeries.Images.Add("ModManuf", ImageResources.ModManuf)
            ilSeries.Images.Add("ModProj", ImageResources.ModProj)
            ilSeries.Images.Add("ModPurchasing", ImageResources.ModPurchasing)
            ilSeries.Images.Add("ModSales", ImageResources.ModSales)
            ilSeries.Images.Add("iconForm24", ImageResources.iconForm24)

            ' Makes sure the shared connection is open before it is used by the reader and the
            ' adapter below.
            DictionaryAddIn.EnsureConnected(False)
            ToolStrip1.ImageScalingSize = New Size(47, 47)
            Cmd.Connection = DictionaryAddIn.Connection
            Cmd.CommandType = CommandType.Text
            ' Groups top-level records (MainKey IS NULL) by Series, and Desks maps any Series
            ' below 5 to 'TGP'. Only the first row, the lowest Series, is read below for the
            ' status text.
            Dim sSQLString As String = "SELECT COUNT(*) As Count, Series, 0 AS Tree, 'folder' + CAST(Series AS VARCHAR(5)) AS Parent,  '' AS Parent1, CASE WHEN Series<5 THEN 'TGP' ELSE series END AS Desks " _
                                       & " FROM DexFilesData WHERE (MainKey IS NULL) GROUP BY Series ORDER BY Series"
            Cmd.CommandText = sSQLString
            sqlDr = Cmd.ExecuteReader
            ' FormatNumber with 0 decimals and grouping turns a Count of 12345 into "12,345" under
            ' a culture that uses commas for grouping.
            If sqlDr.Read Then
                tsFilesCount.Text = "Files " & FormatNumber(sqlDr("Count"), 0, , , TriState.True) & "    Files Size MBytes: " & FormatNumber(sqlDr("SumSize"), 2, , , TriState.True) & StringTable.ReadString(3968882)
            End If
            ' The reader must be closed before the same command and connection are reused by the
            ' adapter. Without MARS, a second open reader on the connection throws.
            sqlDr.Close()

            ' The tree query is assembled from string-table pieces, with ServerName2 inserted four
            ' times. Its result fills dtGridFiles.
            sSQLString = StringTable.ReadString(3968887) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3969219) & DictionaryAddIn.ServerName2 _
                         & StringTable.ReadString(3969625) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3969219) & DictionaryAddIn.ServerName2 _
                         & StringTable.ReadString(3970229) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3970781)
            Cmd.CommandText = sSQLString
            ' An invariant locale keeps the table's sorting and comparisons independent of the
            ' user's regional settings.
            dtGridFiles.Locale = System.Globalization.CultureInfo.InvariantCulture
            sqlDA.SelectCommand = Cmd
            sqlDA.Fill(dtGridFiles)

            ' Columns.Remove throws when a column is missing. That exception lands in the catch
            ' and stops the load before the grid is bound.
            dtGridFiles.Columns.Remove("Level")
            dtGridFiles.Columns.Remove("Parent")
            dtGridFiles.Columns.Remove("Parent1")

            ' File-type images must be in ilFiles before any IGrid2 rows are bound, because
            ' HideColumnsGrid resolves row icons by key from this list.
            CargarArchivos()

            IGrid1.DefaultRow.Height = 22
            ' The Level values tested in the loop below come from this fill. Level 0 rows are the
            ' top nodes and level 1 rows sit beneath them.
            IGrid1.FillWithData(dtGridFiles, False, Nothing, "TGP")
            IGrid1.Cols.Item(0).Width = 200
            ' The single tree column is kept at the panel width instead of scrolling sideways. The
            ' final width is set again after styling.
            IGrid1.HScrollBar.Enabled = False

            If IGrid1.Cols.Count > 0 Then
                IGrid1.Cols(0).Width = SplitContainer1.Panel1.Width - 21
            End If

            ' The status strip slots are fixed: database name, client name, and a row-count slot
            ' that HideColumnsGrid later overwrites.
            ssFileExplorer.Items(0).Text = DictionaryAddIn.DatabaseName
            ssFileExplorer.Items(1).Text = DictionaryAddIn.ClientName
            ssFileExplorer.Items(2).Text = "Rows Files"

            ' Level-0 rows get the series icon whose key equals their own text, plus a bold font.
            ' Level-1 rows get the generic form icon. Every row starts collapsed. IndexOfKey
            ' returns -1 for an unknown key, which leaves the cell without an image.
            For Each dRow As iGRow In IGrid1.Rows

                dRow.Cells("Folders").ImageList = ilSeries
                If dRow.Level = 0 Then
                    dRow.Cells("Folders").ImageIndex = ilSeries.Images.IndexOfKey(CStr(dRow.Cells("Folders").Value))
                    dRow.Cells("Folders").Font = New Font(FontFamily.GenericSansSerif, 8.5, FontStyle.Bold)
                End If
                If dRow.Level = 1 Then
                    dRow.Cells("Folders").ImageIndex = ilSeries.Images.IndexOfKey("iconForm24")
                End If
                dRow.Expanded = False
            Next
            For Each iCol As iGCol In IGrid1.Cols
                iCol.ColHdrStyle.TextAlign = iGContentAlignment.MiddleLeft
                iCol.CellStyle.TextAlign = iGContentAlignment.MiddleLeft

            Next

            ' Panel width minus 1 matches the width set in SplitContainer1_SplitterMoved, so the
            ' column looks the same before and after the splitter is dragged.
            IGrid1.Cols(0).Width = SplitContainer1.Panel1.Width - 1

            IGrid1.Header.Height = 28
            IGrid2.Header.Height = 28
            ' Attaching the grid here lets the filter manager work on whatever columns IGrid2 has
            ' after each refill.
            FilterGrid2.Grid = IGrid2

            Cmd = Nothing
        Catch ex As Exception

            DictionaryAddIn.ShowMessage("Form Load: " & ex.Message, StringTable.ReadString(3971352), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Reads every row of DexFilesImages and adds the decoded picture to ilFiles under its image
    ''' name. Those keys are later matched against each file row's ImageName cell.
    ''' </summary>
    Private Sub CargarArchivos()
        Dim Cmd As New SqlClient.SqlCommand
        Try

            Dim sSQLString As String = "SELECT imagename, ImageFile FROM DexFilesImages"

            Cmd.Connection = DictionaryAddIn.Connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = sSQLString
            Dim sqlDr As SqlClient.SqlDataReader = Cmd.ExecuteReader
            While sqlDr.Read
                Dim b As Byte() = CType(sqlDr("ImageFile"), Byte())
                ' The stream is left open because Image.FromStream needs its source stream for the
                ' whole life of the image.
                Dim mstream As New System.IO.MemoryStream(b)
                ' A DBNull or undecodable ImageFile throws, which ends the loop. Images added
                ' before that point stay in the list.
                ilFiles.Images.Add(CStr(sqlDr("ImageName")), System.Drawing.Image.FromStream(mstream))
            End While
            sqlDr.Close()
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Images upload: " & ex.Message, StringTable.ReadString(3972336), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Loads IGrid2 with the records under the clicked tree node. The node's level chooses the
    ''' filter column: level 0 filters on Series, level 1 on Desks, and level 2 on SubDesk. The node
    ''' text is appended as the value.
    ''' </summary>
    Private Sub IGrid1_Click(sender As Object, e As EventArgs) Handles IGrid1.Click
        Dim Cmd As New SqlClient.SqlCommand
        Dim sqlDA As New SqlClient.SqlDataAdapter
        Dim sqlDs As New DataSet
        Try
            Dim sSQLString As String
            Dim iClickedGrid As iGrid

            ' An exact type match is required, so a sender of any other type leaves the handler at
            ' once.
            If sender.GetType = GetType(iGrid) Then
                iClickedGrid = CType(sender, iGrid)
            Else
                Exit Sub
            End If
            If iClickedGrid.SelectedCells.Count = 0 Then
                Exit Sub


            End If
            ' Clearing the search box raises TextChanged, which restarts the timer. FilterGrid
            ' then runs on the new data with an empty pattern, matching every row with a non-null
            ' FileName.
            tsSearchGrids.Text = ""
            ' Folder is a computed column: 'TGP_TR' for top-level records and the MainKey text for
            ' all others. HideColumnsGrid hides it.
            sSQLString = "SELECT *, CASE WHEN MainKey IS NULL THEN 'TGP_TR' ELSE CAST(MainKey AS VARCHAR(500)) END AS Folder FROM " & DictionaryAddIn.ServerName2 & ".dbo.FileExplorertab" _
                         & vbCrLf
            If Not iClickedGrid.SelectedCells.Item(0).Row Is Nothing Then
                Select Case iClickedGrid.SelectedCells.Item(0).Row.Level
                    Case 0
                        sSQLString = sSQLString & " WHERE Series = "
                    Case 1
                        sSQLString = sSQLString & " WHERE Desks = '"
                    Case 2
                        sSQLString = sSQLString & " WHERE SubDesk = '"
                End Select
            End If


            ' Single quotes in the node text are doubled so it fits inside the SQL literal. For
            ' example, O'Brien becomes O''Brien.
            sSQLString += StringTable.ReadString(2982925) + iClickedGrid.SelectedCells.Item(0).Value.ToString.Replace("'", "''") + "'"

            ' Clear removes the rows but keeps the columns, so the next Fill adds rows into the
            ' existing schema.
            dtGridFiles2.Clear()
            Cmd.Connection = DictionaryAddIn.Connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = sSQLString
            dtGridFiles2.Locale = System.Globalization.CultureInfo.InvariantCulture
            sqlDA.SelectCommand = Cmd


            Dim affectedRows As Integer = sqlDA.Fill(dtGridFiles2)

            IGrid2.DefaultRow.Height = 22
            ' FillWithData rebuilds IGrid2's columns. Because of that, the column chooser is
            ' re-targeted and HideColumnsGrid reapplies visibility and icons afterwards.
            IGrid2.FillWithData(dtGridFiles2)
            fColumnChooser.SetTargetGrid(IGrid2)

            ' The level is taken from the same selected cell that built the WHERE clause.
            HideColumnsGrid(iClickedGrid.SelectedCells.Item(0).Row.Level)
            Cmd = Nothing
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Grid Fill: " & ex.Message, StringTable.ReadString(3975056), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub


    ''' <summary>
    ''' Shapes IGrid2 after each refill. It hides the key and helper columns and reveals Level and
    ''' Tree only for top-level nodes (Tree alone for level 1). It then pads the widths, assigns row
    ''' icons and updates the status row count. Any missing column name throws into the catch, and
    ''' the remaining steps are skipped.
    ''' </summary>
    Private Sub HideColumnsGrid(ByVal iLevel As Integer)
        Try
            IGrid2.Cols("Images").Visible = False
            IGrid2.Cols("Folder").Visible = False
            IGrid2.Cols("MainKey").Visible = False
            IGrid2.Cols("Path").Visible = False
            IGrid2.Cols("Desk").Visible = False
            IGrid2.Cols("#").Visible = False
            IGrid2.Cols("Level").Visible = False
            IGrid2.Cols("Tree").Visible = False
            IGrid2.Cols("ID").Visible = False
            ' The Select reads IGrid1's current selection rather than iLevel. When called from
            ' IGrid1_Click, both refer to the same row.
            If iLevel >= 0 Then
                Select Case IGrid1.SelectedCells.Item(0).Row.Level
                    Case 0
                        IGrid2.Cols("Level").Visible = True
                        IGrid2.Cols("Tree").Visible = True
                    Case 1
                        IGrid2.Cols("Tree").Visible = True
                End Select
            End If
            ' AutoWidth sizes each column to its content, and 15 pixels are then added to each
            ' one.
            IGrid2.Cols.AutoWidth()
            For Each Col As iGCol In IGrid2.Cols

                Col.Width += 15
                Col.ColHdrStyle.TextAlign = iGContentAlignment.MiddleLeft
                Col.CellStyle.TextAlign = iGContentAlignment.MiddleLeft
            Next
            ' Each row's icon comes from ilFiles, keyed by its ImageName value. An unknown name
            ' gives index -1, and the row shows no icon.
            For Each row As iGRow In IGrid2.Rows
                row.Cells("Images").ImageList = ilFiles
                row.Cells("Images").ImageIndex = ilFiles.Images.IndexOfKey(CStr(row.Cells("ImageName").Value))
            Next
            IGrid2.Header.Height = 28

            ' The count covers the rows just bound. For example, 42 rows give "42 Rows".
            ssFileExplorer.Items(2).Text = IGrid2.Rows.Count.ToString & " Rows"

        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Hide Col: " & ex.Message, StringTable.ReadString(3975215), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub
    ''' <summary>
    ''' Keeps the single tree column filling the left panel whenever the splitter moves.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        Try
            If IGrid1.Cols.Count > 0 Then
                IGrid1.Cols(0).Width = SplitContainer1.Panel1.Width - 1
            End If
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Moved: " & ex.Message, StringTable.ReadString(3975325), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Filters IGrid2 by file name without querying again. It saves each column's visibility and
    ''' width, applies a RowFilter to the cached table, rebinds the view, and then restores the
    ''' saved layout, which the rebind would otherwise reset.
    ''' </summary>
    Private Sub FilterGrid()
        ' The arrays cover indexes 0 to 25, so a grid with more than 26 columns throws into the
        ' catch.
        Dim visibleCols(25) As Boolean, colWidths(25) As Integer
        Try

            IGrid2.SuspendLayout()
            For Each col As iGCol In IGrid2.Cols
                visibleCols(col.Index) = col.Visible
                colWidths(col.Index) = col.Width
            Next

            ' Typing "rep" produces [FileName] LIKE '%REP%'. DataView LIKE is case-insensitive
            ' unless the table is set case-sensitive, and quotes are doubled so the text cannot
            ' close the literal early.
            dtGridFiles2.DefaultView.RowFilter = "[FileName] LIKE '%" & tsSearchGrids.Text.ToUpper.Trim.Replace("'", "''") & "%'"
            IGrid2.FillWithData(dtGridFiles2.DefaultView)
            ' A zero first width means no layout was captured, for example before any tree click.
            ' In that case the restore is skipped.
            If colWidths(0) > 0 Then
                For Each col As iGCol In IGrid2.Cols
                    col.Visible = visibleCols(col.Index)
                    col.Width = colWidths(col.Index)
                Next
            End If
            IGrid2.ResumeLayout()
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Filter: " & ex.Message, StringTable.ReadString(3975674), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' The timer is stopped first so the filter runs once per pause in typing, not on every
    ''' interval.
    ''' </summary>
    Private Sub tmrSearch_Tick(sender As Object, e As EventArgs) Handles tmrSearch.Tick
        tmrSearch.Stop()
        FilterGrid()
    End Sub

    ''' <summary>
    ''' Each keystroke restarts the countdown, so FilterGrid runs only after the text has stopped
    ''' changing for one timer interval.
    ''' </summary>
    Private Sub tsSearchGrids_TextChanged(sender As Object, e As EventArgs) Handles tsSearchGrids.TextChanged
        tmrSearch.Stop()
        tmrSearch.Start()
    End Sub

    ''' <summary>
    ''' Uploads one local file as a new record. The sender must be a ListViewItem whose Tag holds
    ''' the full path. The handler reads the file bytes, builds an icon (a thumbnail for image
    ''' files), runs an insert assembled from string-table text plus parameters, and writes the
    ''' returned ID back into the item.
    ''' </summary>
    Private Shared Sub ToolStripButton2_Click(sender As Object, e As EventArgs)
        Dim sSQLString As String
        Dim Cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader = Nothing
        Dim iListItem As ListViewItem
        Dim CurFileInfo As FileInfo
        Dim sIcon As System.Drawing.Icon
        Dim CurFileName As String = ""
        Dim sThumb As System.Drawing.Image
        Dim Bin As Byte()
        Dim CurImageFile As Byte() = Nothing
        Try
            iListItem = CType(sender, ListViewItem)

            CurFileName = CStr(iListItem.Tag)
            ' A path that no longer exists ends the upload silently.
            If Not File.Exists(CurFileName) Then Exit Sub

            CurFileInfo = New FileInfo(CurFileName)

            ' The second character is checked for a colon, so "C:\a.png" skips the icon step while
            ' "\\host\share\a.png" builds one. A path shorter than two characters throws into the
            ' catch.
            If CurFileName.Trim.Substring(1, 1) <> ":" Then
                sIcon = System.Drawing.Icon.ExtractAssociatedIcon(CurFileName)
                Dim iconHandle As IntPtr = IntPtr.Zero
                ' The upper-cased extension is searched inside the comma-led list, so ".PNG" or
                ' ".JPG" selects the thumbnail path.
                Dim IsImageFile As Boolean = CurFileInfo.Extension.Trim <> "" AndAlso ",.BMP.DIB.EMF.GIF.PNG.JPG.JPEG.TIFF.WMF.EXIF.ICO.".Contains(CurFileInfo.Extension.ToUpper.Trim)
                If IsImageFile Then
                    Using sImage As System.Drawing.Image = System.Drawing.Image.FromFile(CurFileName)
                        ' An 80×80 thumbnail is turned into a native icon handle, which replaces
                        ' the associated icon.
                        sThumb = sImage.GetThumbnailImage(80, 80, Nothing, IntPtr.Zero)
                        Using sBitmap As New System.Drawing.Bitmap(sThumb)
                            iconHandle = sBitmap.GetHicon
                        End Using
                        sThumb.Dispose()
                        sIcon.Dispose()
                        ' Icon.FromHandle does not take ownership of the handle, so the handle is
                        ' released separately with DestroyIcon after the icon is saved and
                        ' disposed.
                        sIcon = System.Drawing.Icon.FromHandle(iconHandle)
                        sThumb = sImage.GetThumbnailImage(32, 32, Nothing, IntPtr.Zero)
                        sThumb.Dispose()
                    End Using
                End If
                Using Stream As New IO.MemoryStream
                    ' Save writes the icon in ICO format. These bytes become the @ImageFile
                    ' parameter.
                    sIcon.Save(Stream) : CurImageFile = Stream.ToArray
                End Using
                sIcon.Dispose()
                If iconHandle <> IntPtr.Zero Then DictionaryAddIn.DestroyIcon(iconHandle)
            End If
            Using fs As New FileStream(CurFileName, FileMode.Open, FileAccess.Read)
                Using br As New BinaryReader(fs)
                    ' The whole file is read into memory. CInt overflows for files above
                    ' Integer.MaxValue bytes, and the exception lands in the catch.
                    Bin = br.ReadBytes(CInt(fs.Length))
                End Using
            End Using

            Cmd.Connection = DictionaryAddIn.ReportConnection
            sSQLString = StringTable.ReadString(794207)
            sSQLString &= StringTable.ReadString(794288)
            sSQLString &= StringTable.ReadString(794413)
            sSQLString &= StringTable.ReadString(3975735)
            sSQLString &= StringTable.ReadString(794656)
            sSQLString &= StringTable.ReadString(794679)
            sSQLString &= StringTable.ReadString(794700)
            sSQLString &= StringTable.ReadString(794719)
            sSQLString &= StringTable.ReadString(794748)
            ' The creation date, the current time and the length are spliced into the SQL text as
            ' strings, so their format follows the user's culture settings.
            sSQLString = sSQLString & StringTable.ReadString(18808) & CurFileInfo.CreationTime.ToShortDateString & StringTable.ReadString(794799)
            sSQLString = sSQLString & StringTable.ReadString(18808) & Now.ToString & StringTable.ReadString(794799)
            sSQLString = sSQLString & CurFileInfo.Length.ToString & StringTable.ReadString(96368)
            sSQLString &= StringTable.ReadString(794804)
            sSQLString &= StringTable.ReadString(794833)
            sSQLString &= StringTable.ReadString(794850)
            sSQLString &= StringTable.ReadString(794861)
            sSQLString &= StringTable.ReadString(794882)
            sSQLString &= StringTable.ReadString(794913)
            sSQLString &= StringTable.ReadString(3975895)
            sSQLString &= StringTable.ReadString(3975928)
            sSQLString &= StringTable.ReadString(13378)
            sSQLString &= StringTable.ReadString(794957)
            sSQLString &= StringTable.ReadString(794962)

            ' Each parameter value is read from the item's subitem of the shown name, apart from
            ' the path, company and file details.
            Cmd.Parameters.Add("@FolderControl", SqlDbType.VarChar, 100).Value = iListItem.SubItems("Folder").Text
            Cmd.Parameters.Add("@DeskControl", SqlDbType.VarChar, 75).Value = iListItem.SubItems("Desk").Text
            Cmd.Parameters.Add("@PathControl", SqlDbType.VarChar, 250).Value = CurFileName
            Cmd.Parameters.Add("@SeriesControl", SqlDbType.VarChar, 65).Value = iListItem.SubItems("Time").Text
            Cmd.Parameters.Add("@Company", SqlDbType.VarChar, 65).Value = AppContext.VbFileServices.Name
            Cmd.Parameters.Add("@UserID", SqlDbType.VarChar, 10).Value = iListItem.SubItems("Series").Text
            Cmd.Parameters.Add("@FileNameControl", SqlDbType.VarChar, 250).Value = CurFileInfo.Name
            Cmd.Parameters.Add("@FileExtension", SqlDbType.VarChar, 50).Value = CurFileInfo.Extension
            If Not CurImageFile Is Nothing Then
                Cmd.Parameters.Add("@ImageFile", SqlDbType.VarBinary, CurImageFile.Length).Value = CurImageFile
            Else
                ' When no icon was built (drive-letter paths), @ImageFile is sent as NULL with
                ' size -1.
                Cmd.Parameters.Add("@ImageFile", SqlDbType.VarBinary, -1).Value = DBNull.Value
            End If
            Cmd.Parameters.Add("@Doc", SqlDbType.VarBinary, Bin.Length).Value = Bin
            Cmd.CommandText = sSQLString
            Cmd.Connection = DictionaryAddIn.ReportConnection

            ' A reader is used so the statement can return the new row's ID. The first returned
            ' row's ID is copied to the item.
            dr = Cmd.ExecuteReader

            If dr.Read Then
                iListItem.SubItems("ID").Text = dr("ID").ToString
            End If
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("UpLoad" & vbCrLf & CurFileName & vbCrLf & ex.Message, StringTable.ReadString(3975933), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        Finally
            ' The reader is closed in Finally so a failed read does not leave it open on the
            ' report connection.
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected IGrid2 records after a per-file yes/no prompt. For each confirmed row
    ''' it runs a delete keyed by the row's ID on the report connection and removes the row from the
    ''' grid. Answering no skips that row only.
    ''' </summary>
    Private Sub DeleteButtonTolls_Click(sender As Object, e As EventArgs)
        Dim Cmd As New SqlClient.SqlCommand
        Dim FilePath As String = System.IO.Path.GetTempPath
        Dim TempName As String = System.IO.Path.Combine(FilePath, System.IO.Path.GetRandomFileName)
        Dim sSQLString As String
        Dim CurFileName As String = ""
        Try
            If IGrid2.SelectedRows.Count > 0 Then
                ' Records the first selected ID before the loop.
                CurMainKey = CInt(IGrid2.SelectedRows(0).Cells("ID").Value)
                For Each row As iGRow In IGrid2.SelectedRows
                    CurFileName = CStr(row.Cells(StringTable.ReadString(11043)).Value)
                    ' Only vbYes proceeds. Any other answer leaves both the record and the row in
                    ' place.
                    If DictionaryAddIn.PromptLogin(StringTable.ReadString(795327) & CurFileName, StringTable.ReadString(795465), "", vbYesNo, 0, "", Nothing, StringTable.ReadString(12546), "", "", "") = vbYes Then
                        Dim Cmdx As New SqlClient.SqlCommand
                        Cmdx.Connection = DictionaryAddIn.ReportConnection
                        Cmdx.CommandType = CommandType.Text
                        ' The ID cell value is appended to the string-table statement text.
                        sSQLString = CStr(StringTable.ReadString(795506) & row.Cells("ID").Value)
                        Cmdx.CommandText = sSQLString
                        Dim affectedRows As Integer = Cmdx.ExecuteNonQuery
                        IGrid2.Rows.RemoveAt(row.Index)
                    End If
                Next
            End If
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(795619) & ex.Message, StringTable.ReadString(795672), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Starts an edit of column 3 on the first selected row and stores the cell's current text so
    ''' IGrid2_AfterCommitEdit can detect a change. IGrid2_RequestEdit allows editing of that column
    ''' only.
    ''' </summary>
    Private Sub EditButtonTolls_Click(sender As Object, e As EventArgs)
        Try
            If IGrid2.SelectedRows.Count > 0 Then
                CurMainKey = CInt(IGrid2.SelectedRows(0).Cells("ID").Value)
                IGrid2.SetCurCell(IGrid2.SelectedRows(0).Index, 3)
                IGrid2.RequestEditCurCell()
                CurrentValueCell = CStr(IGrid2.CurCell.Value)
            End If
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(795968) & ex.Message, StringTable.ReadString(796021), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new six-item context menu on each right-click below the top 22 pixels of IGrid2.
    ''' The items are tagged 0 to 5 and wired to the open, edit, delete, save, rename and info
    ''' handlers.
    ''' </summary>
    Private Sub IGrid2_MouseClick(sender As Object, e As MouseEventArgs) Handles IGrid2.MouseClick
        If sender.GetType() = GetType(iGrid) Then
            Dim grid As iGrid = CType(sender, iGrid)
            If e.Y >= 22 Then
                If e.Button = MouseButtons.Right Then
                    Try
                        grid.Select()
                        Dim ctxMenu As New ContextMenuStrip
                        Dim openItem As ToolStripItem = ctxMenu.Items.Add(StringTable.ReadString(11882))
                        openItem.Tag = 0
                        AddHandler openItem.Click, AddressOf FillDataFromAFile
                        Dim editItem As ToolStripItem = ctxMenu.Items.Add(StringTable.ReadString(11901))
                        editItem.Tag = 1
                        AddHandler editItem.Click, AddressOf EditButtonTolls_Click
                        Dim deleteItem As ToolStripItem = ctxMenu.Items.Add(StringTable.ReadString(11924))
                        deleteItem.Tag = 2
                        AddHandler deleteItem.Click, AddressOf DeleteButtonTolls_Click
                        Dim saveItem As ToolStripItem = ctxMenu.Items.Add(StringTable.ReadString(11947))
                        saveItem.Tag = 3
                        AddHandler saveItem.Click, AddressOf SaveButtonTolls_Click
                        Dim renameItem As ToolStripItem = ctxMenu.Items.Add(StringTable.ReadString(11060))
                        renameItem.Tag = 4
                        AddHandler renameItem.Click, AddressOf RenameButtonTolls_Click
                        Dim infoItem As ToolStripItem = ctxMenu.Items.Add(StringTable.ReadString(11968))
                        infoItem.Tag = 5
                        AddHandler infoItem.Click, AddressOf InfoButtonTolls_Click
                        ' Showing the menu against the grid sets its SourceControl.
                        ' FillDataFromAFile, SaveButtonTolls_Click and RenameButtonTolls_Click
                        ' read SourceControl to find the grid, while edit and delete use IGrid2
                        ' directly.
                        ctxMenu.Show(CType(sender, Control), e.Location)
                    Catch ex As Exception
                        Dim result As DialogResult = MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes the row under the pointer the only selected row. This runs before the click handlers,
    ''' so the context menu and double-click act on that row. Errors are ignored.
    ''' </summary>
    Private Sub IGrid2_CellMouseDown(sender As Object, e As TenTec.Windows.iGridLib.iGCellMouseDownEventArgs) Handles IGrid2.CellMouseDown

        Try
            IGrid2.Select()
            IGrid2.PerformAction(iGActions.ClearSelection)
            IGrid2.Rows(e.RowIndex).Selected = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Menu handler that opens the selected record's document. It finds the grid through the menu's
    ''' SourceControl and passes the first selected row's ID to FillDataFromAFileTab.
    ''' </summary>
    Private Shared Sub FillDataFromAFile(sender As Object, e As EventArgs)
        Dim grid As iGrid
        Dim MainKey As String = StringTable.ReadString(13378)
        Dim FilePath As String = System.IO.Path.GetTempPath
        Dim TempName As String = System.IO.Path.Combine(FilePath, System.IO.Path.GetRandomFileName)
        ' This cast sits outside Try, so the sender must be a ToolStripItem owned by a
        ' ContextMenuStrip, or the exception reaches the caller.
        Dim sourceCtl As Control = CType(CType(sender, ToolStripItem).Owner, ContextMenuStrip).SourceControl
        Try
            DictionaryAddIn.EnsureConnected(False)
            If sourceCtl.GetType() = GetType(iGrid) Then
                grid = CType(sourceCtl, iGrid)
                If grid.SelectedRows.Count = 0 Then Exit Sub
                MainKey = CStr(grid.SelectedRows(0).Cells("ID").Value)
            Else
                Exit Sub
            End If
            Dim CurFileName As String = CStr(grid.SelectedRows(0).Cells(StringTable.ReadString(11043)).Value)

            ' Val("123") gives 123 and Val("") gives 0, so a blank ID asks for MainKey 0.
            FillDataFromAFileTab(CInt(Val(MainKey)))
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797081) & ex.Message, StringTable.ReadString(797136), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Exports the selected record's document. It reads Doc, the extension and the name by MainKey,
    ''' asks for a destination with a filter built from the extension, and writes the bytes there.
    ''' Cancel or an empty name ends without writing.
    ''' </summary>
    Private Shared Sub SaveButtonTolls_Click(sender As Object, e As EventArgs)
        Dim Cmd As New SqlClient.SqlCommand
        Dim sSQLString As String
        Dim sqlDr As SqlClient.SqlDataReader = Nothing
        Dim grid As iGrid
        Dim CurFileName As String = ""
        Dim CurExtension As String = ""
        Try
            Dim sourceCtl As Control = CType(CType(sender, ToolStripItem).Owner, ContextMenuStrip).SourceControl
            If sourceCtl Is Nothing OrElse sourceCtl.GetType() <> GetType(iGrid) Then
                Exit Sub
            End If
            grid = CType(sourceCtl, iGrid)
            If grid.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            Cmd.Connection = DictionaryAddIn.ReportConnection
            Cmd.CommandType = CommandType.Text
            sSQLString = "SELECT * FROM FileExplorertab WHERE"
            sSQLString = sSQLString & " MainKey = " & CStr(grid.SelectedRows(0).Cells("ID").Value)
            Cmd.CommandText = sSQLString
            sqlDr = Cmd.ExecuteReader
            If sqlDr.Read Then
                ' A DBNull Doc cannot be cast to Byte() and goes to the catch.
                Dim CurFile() As Byte = CType(sqlDr("Doc"), Byte())
                CurExtension = sqlDr(StringTable.ReadString(11086)).ToString
                CurFileName = sqlDr(StringTable.ReadString(11043)).ToString
                Dim sfd As New SaveFileDialog
                sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                sfd.FileName = CurFileName
                ' The extension is inserted twice, once lower-cased, with a string-table piece
                ' removed from each copy.
                sfd.Filter = StringTable.ReadString(797193) & CurExtension.ToLower.Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(797240) & CurExtension.Replace(StringTable.ReadString(96365), "")
                ' FilterIndex is 1-based, so 2 preselects the second filter pair.
                sfd.FilterIndex = 2
                sfd.RestoreDirectory = True
                If sfd.ShowDialog = DialogResult.Cancel Then
                    Exit Sub
                End If
                If sfd.FileName.ToString.Trim = "" Then
                    Dim b As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797249), StringTable.ReadString(797326), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                ' FileMode.Create overwrites an existing file of the same name.
                Using fs As New FileStream(sfd.FileName, FileMode.Create, FileAccess.Write)
                    fs.Write(CurFile, 0, CurFile.Length)
                End Using
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(797367) & ex.Message, StringTable.ReadString(797136), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Finally
            If sqlDr IsNot Nothing Then sqlDr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Renames the selected record. The dialog opens with the current cell text, and on OK the
    ''' trimmed result is written to FileName through a parameter. The cell is then shown in bold
    ''' green to mark the change.
    ''' </summary>
    Private Shared Sub RenameButtonTolls_Click(sender As Object, e As EventArgs)
        Dim NewFileName As String = ""
        Dim Cmd As New SqlClient.SqlCommand
        Dim grid As iGrid
        Dim MainKey As Integer
        Dim fr As CategorySelectForm = New CategorySelectForm

        Try
            Dim sourceCtl As Control = CType(CType(sender, ToolStripItem).Owner, ContextMenuStrip).SourceControl
            If sourceCtl.GetType() = GetType(iGrid) Then
                grid = CType(sourceCtl, iGrid)
                If grid.SelectedRows.Count = 0 Then Exit Sub
                MainKey = CInt(grid.SelectedRows(0).Cells("ID").Value)
            Else
                Exit Sub
            End If

            fr.SelectedCategories = CStr(grid.SelectedRows(0).Cells(StringTable.ReadString(11060)).Value)

            If fr.ShowDialog() = DialogResult.OK Then

                NewFileName = fr.SelectedCategories.Trim
                Cmd.Connection = DictionaryAddIn.Connection
                Cmd.CommandType = CommandType.Text
                ' MainKey is an Integer, so only digits are appended to the WHERE clause.
                Cmd.CommandText = "UPDATE [FileExplorerTab] SET [FileName] = @NewFileName WHERE [MainKey] = " & CStr(MainKey)
                Cmd.Parameters.AddWithValue("@NewFileName", NewFileName)

                ' Update Record
                Dim affectRecord As Integer = Cmd.ExecuteNonQuery
                ' Updating the cell directly keeps the grid in step without a refill.
                Dim NewCell As iGCell = grid.SelectedRows(0).Cells(StringTable.ReadString(11060))
                NewCell.Value = NewFileName
                NewCell.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
                NewCell.ForeColor = Color.Green
            End If
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Rename: " & ex.Message, StringTable.ReadString(797571), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub

    Private Shared Sub InfoButtonTolls_Click(sender As Object, e As EventArgs)
        Dim NewF As New FileInfoForm
    End Sub

    ''' <summary>
    ''' Opens the document of the first selected row. With no selection, SelectedRows(0) throws, and
    ''' the catch shows the message.
    ''' </summary>
    Private Sub IGrid2_DoubleClick(sender As Object, e As EventArgs) Handles IGrid2.DoubleClick
        Try
            Dim iClickedGrid As iGrid

            If sender.GetType = GetType(iGrid) Then
                iClickedGrid = CType(sender, iGrid)
            Else
                Exit Sub
            End If


            FillDataFromAFileTab(CInt(Val(iClickedGrid.SelectedRows(0).Cells("ID").Value)))
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Paste .: " & ex.Message, StringTable.ReadString(3976015), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub
    ''' <summary>
    ''' Writes a record's Doc bytes into the temp folder under its stored file name, then starts
    ''' that file. Only one record is read, by MainKey.
    ''' </summary>
    Private Shared Sub FillDataFromAFileTab(iMainKey As Integer)
        Dim iCmd As New SqlClient.SqlCommand
        Dim sSQLstring As String
        Dim sqlDr As SqlClient.SqlDataReader
        Dim FilePath As String = System.IO.Path.GetTempPath
        Dim TempName As String = System.IO.Path.Combine(FilePath, System.IO.Path.GetRandomFileName)
        Dim CurFileName As String = ""
        sqlDr = Nothing

        Try
            DictionaryAddIn.EnsureConnected(False)
            iCmd.Connection = DictionaryAddIn.ReportConnection
            iCmd.CommandType = CommandType.Text
            sSQLstring = "SELECT * FROM FileExplorertab WHERE"
            sSQLstring = sSQLstring & " MainKey = " & iMainKey.ToString
            iCmd.CommandText = sSQLstring
            sqlDr = iCmd.ExecuteReader
            If sqlDr.Read() Then
                Dim CurFile() As Byte = CType(sqlDr("Doc"), Byte())
                Dim CurFileType As String = sqlDr("FileExtension").ToString
                CurFileName = sqlDr("FileName").ToString

                ' GetFileName drops any directory parts, so a stored name "..\x.doc" becomes
                ' "x.doc" inside the temp folder.
                Dim TargetPath As String = Path.GetFullPath(Path.Combine(FilePath, Path.GetFileName(CurFileName)))
                ' With temp folder "C:\Temp\", the trimmed root is "C:\Temp". A target whose
                ' directory is anything else throws before any write.
                If Not String.Equals(Path.GetDirectoryName(TargetPath), Path.GetFullPath(FilePath).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar), StringComparison.OrdinalIgnoreCase) Then
                    Throw New IOException("Invalid file name: " & CurFileName)
                End If

                ' FileMode.Create overwrites an earlier copy with the same name in the temp
                ' folder.
                Using fs As New System.IO.FileStream(TargetPath, IO.FileMode.Create, IO.FileAccess.Write)
                    fs.Write(CurFile, 0, CurFile.Length)
                End Using
                ' Process.Start is given the written file's path.
                Dim RunforDoc As Process = Process.Start(TargetPath)
            End If
            sqlDr.Close()
            Exit Sub
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797081) & ex.Message, StringTable.ReadString(797136), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        Finally
            ' Closes the reader only if the normal path did not close it already.
            If Not sqlDr Is Nothing Then
                If Not sqlDr.IsClosed Then sqlDr.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Cancels edits for every column except index 3, so the folder column is the only one that can
    ''' be edited.
    ''' </summary>
    Private Sub IGrid2_RequestEdit(sender As Object, e As iGRequestEditEventArgs) Handles IGrid2.RequestEdit
        If e.ColIndex <> 3 Then e.DoDefault = False
    End Sub

    ''' <summary>
    ''' Saves an edited folder value. The typed text is cleaned by replacing a series of
    ''' string-table pieces and colons, then trimmed. Only if it differs from the pre-edit text is
    ''' it written with a parameterized UPDATE keyed by the row ID. The cell then shows the cleaned
    ''' text in bold green.
    ''' </summary>
    Private Sub IGrid2_AfterCommitEdit(sender As Object, e As iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
        Dim Cmd As New SqlClient.SqlCommand
        Dim FilePath As String = System.IO.Path.GetTempPath
        Dim TempName As String = System.IO.Path.Combine(FilePath, System.IO.Path.GetRandomFileName)
        Dim sSQLstring As String
        Dim NewValue As String = ""
        Try
            ' Value is an Object, so Replace is bound at run time. An empty (Nothing) cell throws
            ' into the catch.
            NewValue = CStr(IGrid2.CurCell.Value.Replace(StringTable.ReadString(795731), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(18808), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(795734), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(13808), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(795737), StringTable.ReadString(795742)) _
                .Replace(StringTable.ReadString(107990), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(795749), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(795752), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(795755), StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(114459), StringTable.ReadString(108849)) _
                .Replace(":", StringTable.ReadString(108849)) _
                .Replace(StringTable.ReadString(18986), StringTable.ReadString(108849)) _
                .Trim())

            ' The cleaned value is compared with the raw pre-edit text, so cleaning alone can
            ' trigger a write.
            If CurrentValueCell <> NewValue Then
                Dim Cmdx As New SqlClient.SqlCommand
                Cmdx.Connection = DictionaryAddIn.ReportConnection
                Cmdx.CommandType = CommandType.Text
                sSQLstring = CStr("UPDATE FileExplorerTab SET Folder = @FolderText WHERE MainKey = " & IGrid2.CurRow.Cells("ID").Value)
                Cmdx.CommandText = sSQLstring
                Dim sqlFolderText As SqlClient.SqlParameter = Cmdx.Parameters.AddWithValue("@FolderText", NewValue)
                Dim affectedRowsProcessX As Integer = Cmdx.ExecuteNonQuery
                Dim iCell As iGCell = IGrid2.CurCell
                ' Writing the cleaned text back makes the grid show exactly what was stored.
                iCell.Value = NewValue
                iCell.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
                iCell.ForeColor = Color.Green
            End If
        Catch ex As Exception
            Dim b As Boolean = DictionaryAddIn.ShowMessage("Folder Update: " & ex.Message, StringTable.ReadString(3976115), 0, 0, "", Nothing, StringTable.ReadString(12546))

        End Try
    End Sub

    ''' <summary>
    ''' Captures the value before the commit, overwriting what EditButtonTolls_Click stored. Edits
    ''' started by typing therefore have a baseline too. Errors are ignored.
    ''' </summary>
    Private Sub IGrid2_BeforeCommitEdit(sender As Object, e As iGBeforeCommitEditEventArgs) Handles IGrid2.BeforeCommitEdit
        Try
            CurrentValueCell = CStr(IGrid2.CurCell.Value)
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
