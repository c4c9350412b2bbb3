' Builds a dashboard of disk space and backups in three passes over one SqlCommand on
' DictionaryAddIn.FourthConnection: a stored procedure fills the tree with top-level nodes, a
' query on msdb backup history adds child nodes under them and points to a chart, and a query on
' the latest size snapshot fills a grid. Each reader must be closed before the next ExecuteReader,
' since a SqlConnection allows one open reader by default. The two shared handlers draw row
' numbers and absorb grid data errors.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the chart from the last refresh so the next refresh can dispose it before adding a new
    ''' one; without this, each click would stack another chart in the panel.
    ''' </summary>
    Private dashboardChart As System.Windows.Forms.DataVisualization.Charting.Chart


    ''' <summary>
    ''' Runs on each click of the refresh button and rebuilds the chart, tree and grid from scratch;
    ''' any SQL or other exception ends the refresh with a message box, leaving whatever was filled
    ''' before the failure.
    ''' </summary>
    Private Sub LoadFreeSpaceReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDashboardRefresh.Click
        Dim strSelectSQL As String
        Dim strCmd As String
        Dim cmd As New SqlCommand
        Dim dtReader As SqlDataReader = Nothing
        Dim bsLastBackup As New BindingSource
        Dim dtLastBackup As New DataTable

        Dim chartDiskSpace As System.Windows.Forms.DataVisualization.Charting.Chart
        Dim series1 As System.Windows.Forms.DataVisualization.Charting.Series
        Dim series2 As System.Windows.Forms.DataVisualization.Charting.Series

        Dim chartArea As System.Windows.Forms.DataVisualization.Charting.ChartArea

        Dim sInfoText As String
        Try
            'create chart object 
            If dashboardChart IsNot Nothing Then dashboardChart.Dispose()
            ' Disposing a control removes it from its parent, so after this line Panel2 holds only
            ' the new chart.
            chartDiskSpace = New System.Windows.Forms.DataVisualization.Charting.Chart()
            dashboardChart = chartDiskSpace
            chartDiskSpace.Dock = DockStyle.Fill
            chartDiskSpace.BackColor = Color.Transparent

            SplitContainer1.Panel2.BackColor = Color.Transparent

            SplitContainer1.Panel2.Controls.Add(chartDiskSpace)

            'set chart properties 
            With chartDiskSpace
                ' A new Chart starts empty, so these clears only ensure that exactly one area and
                ' the two series added below exist.
                .Legends.Clear()

                .Series.Clear()

                .ChartAreas.Clear()

                chartArea = chartDiskSpace.ChartAreas.Add("chartAreaDiskSpace")
                With chartArea
                    .Area3DStyle.Enable3D = True
                    .Area3DStyle.PointDepth = 20
                End With

                ' The legend was cleared, so these names do not show on screen, and both series
                ' are stacked columns in the same area.
                series1 = chartDiskSpace.Series.Add("Total")
                series2 = chartDiskSpace.Series.Add("Free")
            End With

            strCmd = "usp_get_free_space"

            ' Called before the connection is used so the first ExecuteReader has an open
            ' connection.
            DictionaryAddIn.EnsureConnected(False)

            cmd.CommandText = strCmd
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = DictionaryAddIn.FourthConnection

            dtReader = cmd.ExecuteReader
            ' Cleared after the procedure runs, so a failure in ExecuteReader leaves the previous
            ' tree in place.
            tvwFreeSpace.Nodes.Clear()
            While dtReader.Read
                sInfoText = ""
                ' Column 1 is shown in MB up to 1024 and in GB above it, rounded to one decimal:
                ' 2560 gives " (2.5 GB)", while exactly 1024 stays " (1024 MB)".
                If dtReader(1) > 1024 Then

                    sInfoText = " (" & Math.Round(dtReader(1) / 1024, 1).ToString & " GB" & ")"
                Else
                    sInfoText = " (" & dtReader(1).ToString & " MB" & ")"
                End If

                ' Column 0 is both the node key and the start of its text; the second pass finds
                ' these nodes by key.
                Dim node As TreeNode = tvwFreeSpace.Nodes.Add(dtReader(0), dtReader(0) + sInfoText)

            End While
            dtReader.Close()


            strSelectSQL = ""

            ' LastBackup is minutes since the newest finish time of any full or log backup for the
            ' database, grouped by database name.
            strSelectSQL = strSelectSQL & "SELECT RTRIM(msdb.dbo.backupset.database_name) as DBName, DATEDIFF(mi, MAX(msdb.dbo.backupset.backup_finish_date), GETDATE()) AS LastBackup "
            ' The two correlated subqueries look only at full backups (type 'D') so the last full
            ' backup id and date are not taken from a later log backup.
            strSelectSQL = strSelectSQL & ",(SELECT MAX(bs.backup_set_id) FROM msdb.dbo.backupset bs WHERE bs.database_name = msdb.dbo.backupset.database_name AND bs.type = 'D') as backup_set_id, "
            strSelectSQL = strSelectSQL & "(SELECT MAX(bs.backup_finish_date) FROM msdb.dbo.backupset bs WHERE bs.database_name = msdb.dbo.backupset.database_name AND bs.type = 'D') as LastFullBackup, '' as LastDifferentialBackup, '' as LastDifferentialBackupSize,  "
            strSelectSQL = strSelectSQL & "CAST(MAX(msdb.dbo.backupset.backup_size) / 1024 / 1024  AS INT)  as LastBackupSizeMB, "
            ' The duration text splits the seconds between the latest start and finish, for
            ' example 3725 seconds gives "1 hours 2 min 5 sec".
            strSelectSQL = strSelectSQL & "CAST(MAX(msdb.dbo.backupset.compressed_backup_size) / 1024 / 1024  AS INT) as LastBackupCompressedSizeMB, CAST(0.00 AS NUMERIC(18,2)) as CompressionPercentage, CONVERT(VARCHAR(25),(DATEDIFF(ss, MAX(msdb.dbo.backupset.backup_start_date), MAX(msdb.dbo.backupset.backup_finish_date)))/3600)  + ' hours ' + CONVERT(VARCHAR(25), ((DATEDIFF(ss, MAX(msdb.dbo.backupset.backup_start_date), MAX(msdb.dbo.backupset.backup_finish_date)))%3600)/60)  + ' min ' + CONVERT(VARCHAR(25),(DATEDIFF(ss, MAX(msdb.dbo.backupset.backup_start_date), MAX(msdb.dbo.backupset.backup_finish_date)))%60) + ' sec' as BackupDuration, CONVERT(VARCHAR(50),(DATEDIFF(ss, MAX(msdb.dbo.backupset.backup_start_date), MAX(msdb.dbo.backupset.backup_finish_date)))) AS BackupDurationSeconds, MAX(msdb.dbo.backupmediafamily.physical_device_name) as physical_device_name, CAST(0 as int) as log_backup_count_between "
            strSelectSQL = strSelectSQL & ", 100000 as ExpectedLogBackups,  0 as SlaNumerator, 0 as SlaDenominator, CAST(0 as decimal(16,2)) as SLA "
            strSelectSQL = strSelectSQL & "FROM msdb.dbo.backupmediafamily INNER JOIN   msdb.dbo.backupset ON msdb.dbo.backupmediafamily.media_set_id = msdb.dbo.backupset.media_set_id "
            strSelectSQL = strSelectSQL & "WHERE type IN ('L','D') and database_name NOT IN ('master','model','msdb','reportserver','reportservertempdb') "
            ' Single quotes in the server name are doubled to keep it inside the N'' literal;
            ' ISNULL makes rows with a null server_name match as well.
            strSelectSQL = strSelectSQL & "AND ISNULL(msdb.dbo.backupset.server_name, N'" & Replace(DictionaryAddIn.ServerName2, "'", "''") & "') = N'" & Replace(DictionaryAddIn.ServerName2, "'", "''") & "' "
            strSelectSQL = strSelectSQL & "GROUP BY msdb.dbo.backupset.database_name "
            strSelectSQL = strSelectSQL & "ORDER BY database_name ASC"

            cmd.CommandText = strSelectSQL
            cmd.CommandType = CommandType.Text
            cmd.Connection = DictionaryAddIn.FourthConnection

            dtReader = cmd.ExecuteReader
            While dtReader.Read
                sInfoText = ""

                If dtReader("LastBackupSizeMB") > 1024 Then

                    sInfoText = " (" & Math.Round(dtReader("LastBackupSizeMB") / 1024, 1).ToString & " GB" & ")"
                Else
                    sInfoText = " (" & dtReader("LastBackupSizeMB").ToString & " MB" & ")"

                End If
                ' The backup is filed under the tree node whose key is the first character of its
                ' device path, such as "D" for "D:\Backups\x.bak"; if no node has that key, the
                ' backup is not listed, and an empty path throws and ends the refresh.
                If Me.tvwFreeSpace.Nodes.Item(dtReader("physical_device_name").ToString.Substring(0, 1)) IsNot Nothing Then
                    Dim backupNode = Me.tvwFreeSpace.Nodes.Item(dtReader("physical_device_name").ToString.Substring(0, 1)).Nodes.Add(dtReader("DBName") + sInfoText)
                End If

                ' Rows whose compressed size equals "0" are plotted in the "Total" series and all
                ' other rows in "Free", both using LastBackupSizeMB as the Y value.
                If dtReader("LastBackupCompressedSizeMB") = "0" Then
                    Dim seriesLastBackupSize As Series
                    seriesLastBackupSize = series1
                    With seriesLastBackupSize
                        .ChartArea = chartArea.Name
                        .ChartType = SeriesChartType.StackedColumn
                        Dim intSeries As Integer = seriesLastBackupSize.Points.AddXY(dtReader("DBName"), dtReader("LastBackupSizeMB"))
                    End With
                Else
                    Dim seriesLastBackupSize As Series
                    seriesLastBackupSize = series2
                    With seriesLastBackupSize
                        .ChartArea = chartArea.Name
                        .ChartType = SeriesChartType.StackedColumn
                        .Points.AddXY(dtReader("DBName"), dtReader("LastBackupSizeMB"))
                    End With
                End If

            End While
            ' Closed here so the third query can open a reader on the same connection.
            dtReader.Close()

            cmd.Connection = DictionaryAddIn.FourthConnection
            cmd.CommandType = CommandType.Text

            ' The server name is echoed as the first column and quoted the same way as in the
            ' backup query.
            strSelectSQL = "SELECT N'" & Replace(DictionaryAddIn.ServerName2, "'", "''") & "' AS 'Server Name', RTRIM(dbs.NAME) AS 'Database Name', "
            strSelectSQL = strSelectSQL & "gpd.[DB_Size] AS 'Available DB Size (MB)', "
            strSelectSQL = strSelectSQL & "gpd.[Data_Used] AS 'Data Used (MB)', "
            strSelectSQL = strSelectSQL & "gpd.[Percent Data Used], "
            strSelectSQL = strSelectSQL & "gpd.[Log_Used] AS 'Log Used (MB)', "
            strSelectSQL = strSelectSQL & "gpd.[Log_Size] AS 'Available Log Size (MB)', "
            strSelectSQL = strSelectSQL & "gpd.[Percent Log Used], "
            strSelectSQL = strSelectSQL & "gpd.[Data_Free] AS 'Data Free Size (MB)', "
            strSelectSQL = strSelectSQL & "gpd.[Log_Free] AS 'Log Free Size (MB)', "
            strSelectSQL = strSelectSQL & "gpd.[Data_Growth_Setting (MB)], "
            strSelectSQL = strSelectSQL & "gpd.[Growth_Status (How soon before next auto-grow?)], "
            strSelectSQL = strSelectSQL & "gpt.[Number of GP Tables], "
            strSelectSQL = strSelectSQL & "app.[Number of APP Tables], "
            strSelectSQL = strSelectSQL & "sysd.[Number of GP SYSDATA Tables], "
            strSelectSQL = strSelectSQL & "gpd.[reportdate] AS 'Date of Scan', "
            strSelectSQL = strSelectSQL & "gpd.[Total_Size (MB)] "
            strSelectSQL = strSelectSQL & "FROM (SELECT [DBNAME], [ServerName], [reportdate], [DB_Size], [Data_Used], [Log_Size], [Log_Used], "
            strSelectSQL = strSelectSQL & "[Data_Growth_Setting (MB)], [Growth_Status (How soon before next auto-grow?)], "
            ' Percentages are used × 100 / size, for example 750 used of 1000 gives 75.00.
            strSelectSQL = strSelectSQL & "CAST((([Data_Used] * 100) / [DB_Size]) AS DECIMAL(18,2)) AS 'Percent Data Used', "
            strSelectSQL = strSelectSQL & "CAST((([Log_Used] * 100) / [Log_Size]) AS DECIMAL(18,2)) AS 'Percent Log Used', "
            strSelectSQL = strSelectSQL & "[DB_Size] - [Data_Used] AS 'Data_Free', "
            strSelectSQL = strSelectSQL & "[Log_Size] - [Log_Used] AS 'Log_Free', "
            strSelectSQL = strSelectSQL & "[Total_Size (MB)] "
            strSelectSQL = strSelectSQL & "FROM [dbo].[GPDataSize] "
            ' Only rows from the newest reportdate are read, so the grid shows the most recent
            ' scan only.
            strSelectSQL = strSelectSQL & "WHERE [reportdate] = (SELECT MAX([reportdate]) FROM [dbo].[GPDataSize])) gpd "
            ' Each count subquery is joined with INNER JOIN on the same reportdate, so if any of
            ' the three table groups has no rows in the latest scan, the whole result is empty.
            strSelectSQL = strSelectSQL & "INNER JOIN (SELECT COUNT(tab.[NAME]) AS 'Number of GP Tables', tab.[reportdate] "
            strSelectSQL = strSelectSQL & "FROM [dbo].[GPTableSize] AS tab WHERE tab.[reportdate] = (SELECT MAX([reportdate]) FROM [dbo].[GPTableSize]) "
            strSelectSQL = strSelectSQL & "AND tab.[NAME] NOT LIKE 'cm%' GROUP BY tab.[reportdate]) gpt ON gpt.[reportdate] = gpd.[reportdate] "
            strSelectSQL = strSelectSQL & "INNER JOIN (SELECT COUNT(tab.[NAME]) AS 'Number of APP Tables', tab.[reportdate] "
            strSelectSQL = strSelectSQL & "FROM [dbo].[GPTableSize] AS tab WHERE tab.[reportdate] = (SELECT MAX([reportdate]) FROM [dbo].[GPTableSize]) "
            strSelectSQL = strSelectSQL & "AND tab.[NAME] LIKE 'cm%' GROUP BY tab.[reportdate]) app ON app.[reportdate] = gpd.[reportdate] "
            strSelectSQL = strSelectSQL & "INNER JOIN (SELECT COUNT(tab.[NAME]) AS 'Number of GP SYSDATA Tables', tab.[reportdate] "
            strSelectSQL = strSelectSQL & "FROM [dbo].[GPTableSize] AS tab WHERE tab.[reportdate] = (SELECT MAX([reportdate]) FROM [dbo].[GPTableSize]) "
            strSelectSQL = strSelectSQL & "AND tab.[NAME] LIKE 'DYNAMICS%' GROUP BY tab.[reportdate]) sysd ON sysd.[reportdate] = gpd.[reportdate] "
            ' Joining sys.databases drops snapshot rows for databases that no longer exist on the
            ' server.
            strSelectSQL = strSelectSQL & "INNER JOIN sys.databases dbs ON dbs.name = gpd.[DBNAME] "
            strSelectSQL = strSelectSQL & "WHERE ISNULL(gpd.[ServerName], N'" & Replace(DictionaryAddIn.ServerName2, "'", "''") & "') = N'" & Replace(DictionaryAddIn.ServerName2, "'", "''") & "' "
            strSelectSQL = strSelectSQL & "ORDER BY dbs.name ASC"

            cmd.CommandText = strSelectSQL

            dtReader = cmd.ExecuteReader
            ' Load reads the reader to the end, and the columns take the aliases from the query.
            dtLastBackup.Load(dtReader)


            ' The grid is bound through the BindingSource, so the table assigned next supplies the
            ' columns.
            dgvLastBackup.DataSource = bsLastBackup
            bsLastBackup.DataSource = dtLastBackup
            dtReader.Close()
            dgvLastBackup.AllowUserToAddRows = False
            dgvLastBackup.AllowUserToDeleteRows = False
            dgvLastBackup.ReadOnly = True
            dgvLastBackup.EnableHeadersVisualStyles = False
            dgvLastBackup.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            dgvLastBackup.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            ' Removing before adding keeps one subscription per handler however many times refresh
            ' runs; the same applies to DataError below.
            RemoveHandler dgvLastBackup.RowPostPaint, AddressOf PaintRowNumbers
            AddHandler dgvLastBackup.RowPostPaint, AddressOf PaintRowNumbers
            dgvLastBackup.AllowUserToOrderColumns = True
            dgvLastBackup.AllowUserToResizeColumns = True
            dgvLastBackup.AllowUserToResizeRows = True
            RemoveHandler dgvLastBackup.DataError, AddressOf HandleGridDataError
            AddHandler dgvLastBackup.DataError, AddressOf HandleGridDataError

            ' Both names are aliases from the third query, so these removals must follow the
            ' binding that creates the columns.
            dgvLastBackup.Columns.Remove("Number of GP Tables")
            dgvLastBackup.Columns.Remove("Database Name")

        Catch sx As SqlException
            ' SQL errors and other errors get different titles, and the message is only shown.
            Dim msgresult As DialogResult = MessageBox.Show(sx.Message, "Refresh Dashboard (Trans)")
        Catch x As Exception
            Dim msgresult As DialogResult = MessageBox.Show(x.Message, "Refresh Dashboard")
        Finally
            ' Closes a reader left open when an exception interrupts one of the read loops.
            If dtReader IsNot Nothing AndAlso Not dtReader.IsClosed Then dtReader.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Draws the 1-based row number (row index 0 shows "1") in the row header, 10 and 4 pixels in
    ''' from the row's top-left corner.
    ''' </summary>
    Public Shared Sub PaintRowNumbers(sender As System.Object, e As DataGridViewRowPostPaintEventArgs)
        Try
            ' The sender is late-bound, so any grid whose RowPostPaint is wired here supplies its
            ' row header text color.
            Dim headerColor As Object = sender.RowHeadersDefaultCellStyle.ForeColor
            Dim rowColor As Drawing.Color = If(headerColor Is Nothing, Nothing, CType(headerColor, System.Drawing.Color))

            Using b As SolidBrush = New SolidBrush(rowColor)
                ' The brush is disposed after each row, and any exception during painting is
                ' swallowed so drawing continues.
                e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
            End Using

        Catch ex As Exception
        End Try


    End Sub


    ''' <summary>
    ''' Setting Cancel keeps the grid from raising the data error as an exception in both branches;
    ''' only the message differs.
    ''' </summary>
    Public Shared Sub HandleGridDataError(ByVal sender As System.Object, ByVal e As DataGridViewDataErrorEventArgs)
        Try
            ' Errors on DBNull cells are dropped without a message, since the snapshot and backup
            ' columns can hold nulls.
            If IsDBNull(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True Then
                e.Cancel = True ' Surpresses the Exception
            Else
                ' Errors on non-null values are reported through DictionaryAddIn.ShowMessage with
                ' the exception text before being cancelled.
                DictionaryAddIn.ShowMessage(e.Exception.Message, "DGV Data Error", 0, 0, "", Nothing, "Error")
                e.Cancel = True ' Surpresses the Exception
            End If
        Catch t As Exception

        End Try
    End Sub


End Class
End Namespace
