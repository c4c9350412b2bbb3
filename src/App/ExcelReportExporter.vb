' Builds an Excel workbook for one account through Office interop, filling it from a chain of SQL
' queries whose text is assembled from StringTable entries and run on one reused SqlCommand over
' DictionaryAddIn.Connection. ExportReport works strictly top to bottom. The first sheet gets a
' logo, a company block, an account header, a detail block, a grouped table and a totals block.
' Three more sheets are then appended, each with its own copy of the company and account header
' and its own row data. Each reader is closed before the next ExecuteReader because every query
' shares the same connection. After a save dialog, the workbook is saved, Excel is quit, the COM
' objects are released, the temporary logo file is deleted and the saved file is opened.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Namespace App
Partial Friend Class ExcelReportExporter


	''' <summary>
	''' Runs every query and writes every sheet in one pass, so cell positions on later lines depend
	''' on how many rows earlier lines wrote. Both a caught exception and a cancelled dialog still
	''' release Excel and delete the temporary logo before returning. The saved file is opened only
	''' when SaveAs completed.
	''' </summary>
	Friend Sub ExportReport(ByVal account As String) 'Trailing Balance
		Dim excelApp As Excel.Application
		Dim workbook As Excel.Workbook
		Dim worksheet As Excel.Worksheet
		Dim docProperties As Object
		' Passed wherever an optional COM parameter should keep Excel's default, in Workbooks.Add,
		' Close and SaveAs.
		Dim missingValue As Object = Reflection.Missing.Value
		Dim row As Integer
		' Filled from the account header query and used as the key of the detail query; it stays
		' empty when that query returns no row.
		Dim accountIndex As String = ""
		' Stays empty unless a logo image was written to disk, so the cleanup code only deletes a
		' file this method created.
		Dim logoPath As String = ""
		' Read from the account header query and reused in the default file name and in a document
		' property, each time joined to the account by the same separator string.
		Dim accountCode As String = ""
		' Holds the group id of the previous row in the grouped table; it starts at 0, so any
		' first row with a nonzero id is written in full.
		Dim lastGroupId As Integer = 0
		Dim command As New SqlClient.SqlCommand
		Dim dataAdapter As New SqlClient.SqlDataAdapter
		Dim reader As SqlClient.SqlDataReader
		Dim dialogResultValue As Integer
		' Set only after SaveAs and Close both succeed; the final step opens the file only when
		' this flag is True.
		Dim fileSaved As Boolean = False
		Dim sqlText As String
		Dim firstDetailRow As Integer
		' Doubles each single quote so the account can sit inside a quoted SQL literal built from
		' string-table fragments; for example AB'C becomes AB''C. The raw value is kept in account
		' for the file name and the document title.
		Dim sqlAccount As String = Replace(account, "'", "''")

		Dim saveDialog As New SaveFileDialog

		' Excel is started and the workbook is created before the Try, so a failure here leaves
		' the method through the caller and not through the Catch below.
		excelApp = New Excel.Application
		workbook = excelApp.Workbooks.Add(missingValue)
		' Set explicitly so worksheet has a defined value when it reaches ReleaseCom, even if the
		' failure happens before the first sheet is fetched.
		worksheet = Nothing

		Try

			'-------------------------------- Work with Sheets Here
			'--- Header Page 1 -----
			Dim startCell, endCell As String
			' These hold A1-style cell addresses built as a column prefix from StringTable
			' followed by a row number, and are later used as the corners of ranges.
			Dim rangeStart, rangeEnd, totalsStart, totalsEnd, totalsLast As String
			Dim logoBytes() As Byte

			' Called before DictionaryAddIn.Connection is attached to the command, so every query
			' below runs on a prepared connection.
			DictionaryAddIn.EnsureConnected(False)

			'Do page header first
			worksheet = DirectCast(workbook.Sheets(StringTable.ReadString(3754833)), Excel.Worksheet)
			' The same string-table entry is used again to activate this sheet just before saving,
			' so the two entries must stay the same.
			worksheet.Name = StringTable.ReadString(3755775)
			excelApp.ActiveWindow.DisplayGridlines = True

			' Widths are in Excel character units. This block of seven widths and the 30-point
			' first row is repeated for each of the four sheets; the first sheet later overrides
			' some widths after its table is auto-fitted.
			worksheet.Columns(1).ColumnWidth = 17.86
			worksheet.Columns(2).ColumnWidth = 26.71
			worksheet.Columns(3).ColumnWidth = 5.57
			worksheet.Columns(4).ColumnWidth = 6.71
			worksheet.Columns(5).ColumnWidth = 8.43
			worksheet.Columns(6).ColumnWidth = 13.14
			worksheet.Columns(7).ColumnWidth = 18
			worksheet.Rows(1).RowHeight = 30

			' The first query supplies the logo. The connection is attached here once, and later
			' blocks mostly change only CommandText on the same command.
			sqlText = StringTable.ReadString(3754846)

			With command
				.Connection = DictionaryAddIn.Connection
				.CommandText = sqlText
				.CommandType = CommandType.Text
				reader = .ExecuteReader
			End With

			'Logo
			If reader.Read() Then
				If reader.HasRows Then
					Dim logoValue = reader(StringTable.ReadString(3755164))
					' A DBNull value here cannot be cast to Byte(), so a missing logo in an
					' existing row throws and lands in the Catch.
					logoBytes = CType(logoValue, Byte())
					Dim logoStream As New IO.MemoryStream(logoBytes)
					Dim logoImage As Image
					logoImage = Image.FromStream(logoStream)

					' The image is written to a file in the data folder because Shapes.AddPicture
					' takes a file path and not a stream; this file is deleted after Excel is
					' released, or on the cancel path.
					logoPath = IO.Path.Combine(GetDataFolder(), StringTable.ReadString(3755173))
					logoImage.Save(logoPath)
					Dim logoShape As Excel.Shape
					' LinkToFile and SaveWithDocument are both msoTrue, so a copy of the picture
					' is kept in the workbook and the temporary file can be deleted afterwards.
					' Position and size are in points: left 2, top 2, 116 wide and 34 tall, so the
					' picture reaches past the 30-point first row.
					logoShape = worksheet.Shapes.AddPicture(logoPath, MsoTriState.msoTrue, MsoTriState.msoTrue, 2, 2, 116, 34)
					' The image and stream are released after AddPicture has read the file from
					' disk.
					logoImage.Dispose()
					logoStream.Close()
				End If
			End If
			' The reader must be closed before the command runs again, because only one open
			' reader at a time is allowed on this connection.
			reader.Close()

			'Period
			sqlText = StringTable.ReadString(3755234) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3760990) & _
					DictionaryAddIn.CompanyId.ToString

			' The company query text joins DictionaryAddIn.ServerName2 and CompanyId between two
			' string-table fragments; it is rebuilt identically for each of the later sheets.
			With command
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			' row starts at 1 and is raised before each write, so the company block begins on row
			' 2, below the logo row.
			row = 1
			' The result of Read is not checked; if the query returns no row, the column reads
			' below throw and the Catch reports the message.
			reader.Read()
			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(2610510))
			worksheet.Range(StringTable.ReadString(3755882), StringTable.ReadString(3755882)).Font.Size = 14

			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755887))
			' Each optional line is written only when its trimmed value is non-blank, so the block
			' ends on row 3 when all three are blank and on row 6 when all three are present.
			If reader(StringTable.ReadString(1092845)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092845))
			End If
			If reader(StringTable.ReadString(1092862)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092862))
			End If
			If reader(StringTable.ReadString(3755904)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755904))
			End If
			reader.Close()

			'This is the header
			sqlText = StringTable.ReadString(3771012)
			' The account header SQL is built from fixed fragments, and the last fragment pair
			' wraps sqlAccount. The second and third sheets reuse this fragment list with
			' different first and sixth fragments.
			sqlText = sqlText & StringTable.ReadString(3771079)
			sqlText = sqlText & StringTable.ReadString(3771215)
			sqlText = sqlText & StringTable.ReadString(3771322)
			sqlText = sqlText & StringTable.ReadString(3771460)
			sqlText = sqlText & StringTable.ReadString(3771626)
			sqlText = sqlText & StringTable.ReadString(3771790)
			sqlText = sqlText & StringTable.ReadString(3771964)
			sqlText = sqlText & StringTable.ReadString(3772130)
			sqlText = sqlText & StringTable.ReadString(3772288)
			sqlText = sqlText & StringTable.ReadString(3772442)
			sqlText = sqlText & StringTable.ReadString(3772612) & sqlAccount & StringTable.ReadString(18808)

			With command
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			' Right-aligns the label cells; on this sheet labels go in column 8, rows 1 to 5, and
			' their values go in column 9.
			worksheet.Range(StringTable.ReadString(3772752), StringTable.ReadString(3772757)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
			worksheet.Cells(1, 8) = StringTable.ReadString(3772762)
			worksheet.Cells(2, 8) = StringTable.ReadString(3772789)
			worksheet.Cells(3, 8) = StringTable.ReadString(3761195)
			worksheet.Cells(4, 8) = StringTable.ReadString(3756120)
			worksheet.Cells(5, 8) = StringTable.ReadString(3772812)

			' Read is called first; HasRows then tells whether the query returned anything at all.
			' When it returned nothing, the value cells stay blank and accountIndex and
			' accountCode keep their empty starting values.
			reader.Read()

			If reader.HasRows = True Then
				worksheet.Cells(1, 9) = reader(StringTable.ReadString(3772841))
				worksheet.Cells(2, 9) = reader(StringTable.ReadString(3772864))
				worksheet.Range(StringTable.ReadString(3772752), StringTable.ReadString(3772883)).Font.Bold = True
				worksheet.Range(StringTable.ReadString(3772752)).Font.Size = 12
				worksheet.Range(StringTable.ReadString(3772883)).Font.Size = 14

				worksheet.Cells(3, 9) = reader(StringTable.ReadString(3772888))
				worksheet.Cells(4, 9) = reader(StringTable.ReadString(3769249))
				worksheet.Cells(5, 9) = reader(StringTable.ReadString(3769270))
				' CStr throws on a DBNull value, so these two columns must be present and non-null
				' in the header row.
				accountIndex = CStr(reader(StringTable.ReadString(787192)))
				accountCode = CStr(reader(StringTable.ReadString(3772911)))

			End If

			reader.Close()

			' Row 8 holds a bold, merged, shaded and boxed banner above the detail block that
			' starts on row 9.
			worksheet.Cells(8, 1) = StringTable.ReadString(3772932)
			worksheet.Range(StringTable.ReadString(3756333)).Font.Bold = True
			worksheet.Range(StringTable.ReadString(3756333), StringTable.ReadString(3761330)).Merge()
			worksheet.Range(StringTable.ReadString(3756333), StringTable.ReadString(3761330)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
			worksheet.Range(StringTable.ReadString(3756333), StringTable.ReadString(3761330)).BorderAround()

			'Detail Info
			sqlText = StringTable.ReadString(3772955) & Replace(accountIndex, "'", "''") & StringTable.ReadString(18808)
			command.CommandText = sqlText
			command.CommandType = CommandType.Text
			reader = command.ExecuteReader
			reader.Read()
			' The first detail line joins two columns with a separator string from StringTable.
			worksheet.Cells(9, 1) = reader(StringTable.ReadString(3772911)) + StringTable.ReadString(114459) + reader(StringTable.ReadString(3773573))
			' The first detail row is fixed at row 9 and remembered so the right-hand border can
			' span from it to whichever row the block ends on.
			row = 9
			firstDetailRow = row
			If reader(StringTable.ReadString(90732)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(90732))
			End If
			If reader(StringTable.ReadString(90792)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(90792))
			End If
			If reader(StringTable.ReadString(3773588)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(3773588))
			End If
			' The last line always comes after the optional ones and joins four columns, each pair
			' split by the same separator string. For example, with one optional line present the
			' block occupies rows 9 to 11.
			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092896)) + StringTable.ReadString(798982) + reader(StringTable.ReadString(883893)) + StringTable.ReadString(798982) + reader(StringTable.ReadString(1446360)) + StringTable.ReadString(798982) + reader(StringTable.ReadString(1092912))
			worksheet.Range(worksheet.Cells(row, 1), worksheet.Cells(row, 4)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Color = Excel.XlAutoFillType.xlFillDefault
			worksheet.Range(worksheet.Cells(firstDetailRow, 4), worksheet.Cells(row, 4)).Borders(Excel.XlBordersIndex.xlEdgeRight).Color = Excel.XlAutoFillType.xlFillDefault

			reader.Close()
			'-----
			row = row + 2

			'Beginning Balance
			lastGroupId = 0
			sqlText = StringTable.ReadString(3773605)
			sqlText = sqlText & StringTable.ReadString(3774091)
			sqlText = sqlText & StringTable.ReadString(3774128)
			sqlText = sqlText & StringTable.ReadString(3774296)
			sqlText = sqlText & StringTable.ReadString(3774452) & sqlAccount & StringTable.ReadString(18808)
			With command
				.CommandText = sqlText
				.CommandType = CommandType.Text
			End With
			' The whole result is loaded into a DataTable before writing, so the loop below can
			' compare each row with the previous one's group id without holding a reader open.
			' Fill reuses the command and its current text.
			Dim detailTable As New DataTable
			Dim tableAdapter As New SqlClient.SqlDataAdapter(command)
			tableAdapter.Fill(detailTable)
			' The headers fill columns 1 to 9 and 11 to 13; column 10 stays empty as a gap between
			' the two header blocks.
			worksheet.Cells(row, 1) = StringTable.ReadString(3774497)
			worksheet.Cells(row, 2) = StringTable.ReadString(3774516)
			worksheet.Cells(row, 3) = StringTable.ReadString(3774531)
			worksheet.Cells(row, 4) = StringTable.ReadString(3774546)
			worksheet.Cells(row, 5) = StringTable.ReadString(10713)
			worksheet.Cells(row, 6) = StringTable.ReadString(915880)
			worksheet.Cells(row, 7) = StringTable.ReadString(3774569)
			worksheet.Cells(row, 8) = StringTable.ReadString(3766170)
			worksheet.Cells(row, 9) = StringTable.ReadString(3774586)
			worksheet.Cells(row, 11) = StringTable.ReadString(3774605)
			worksheet.Cells(row, 12) = StringTable.ReadString(3774614)
			worksheet.Cells(row, 13) = StringTable.ReadString(3774643)
			' The two header blocks are styled as separate ranges so the gap column is neither
			' shaded nor included inside a border.
			startCell = StringTable.ReadString(1160277) & row.ToString
			endCell = StringTable.ReadString(782546) & row.ToString
			worksheet.Range(startCell, endCell).Font.Bold = True
			worksheet.Range(startCell, endCell).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
			worksheet.Range(startCell, endCell).BorderAround()
			worksheet.Range(startCell, endCell).EntireColumn.AutoFit()

			startCell = StringTable.ReadString(3037398) & row.ToString
			endCell = StringTable.ReadString(95048) & row.ToString
			worksheet.Range(startCell, endCell).Font.Bold = True
			worksheet.Range(startCell, endCell).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
			worksheet.Range(startCell, endCell).BorderAround()
			worksheet.Range(startCell, endCell).EntireColumn.AutoFit()


			row = row + 1
			' rangeStart marks the first data row and is later paired with rangeEnd to border and
			' auto-fit the table.
			rangeStart = StringTable.ReadString(1160277) & row.ToString
			If detailTable IsNot Nothing Then

				For Each detailRow As DataRow In detailTable.Rows

					' Shades even rows only. For row 12, CInt(6.0) equals 6.0 and the row is
					' shaded; for row 13, CInt(6.5) is 6, not 6.5, so the row is left plain.
					' Columns 1 to 9 and 11 to 13 are shaded, and the gap column is not.
					If CInt(row / 2) = row / 2 Then
						worksheet.Range(worksheet.Cells(row, 1), worksheet.Cells(row, 9)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
						worksheet.Range(worksheet.Cells(row, 1), worksheet.Cells(row, 9)).Borders.Color = ColorTranslator.ToOle(Color.LightGray)
						worksheet.Range(worksheet.Cells(row, 11), worksheet.Cells(row, 13)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
						worksheet.Range(worksheet.Cells(row, 11), worksheet.Cells(row, 13)).Borders.Color = ColorTranslator.ToOle(Color.LightGray)
					End If

					' The full row is written only when the group id changes; rows that repeat the
					' previous id fill only columns 12 and 13. For ids 5, 5, 7, the first row (0
					' versus 5) is full, the second (5 versus 5) gets only the last two columns,
					' and the third (5 versus 7) is full again.
					If lastGroupId <> detailRow(StringTable.ReadString(3774664)) Then

						worksheet.Cells(row, 1) = Convert.ToString(detailRow(StringTable.ReadString(3774687))).Trim
						worksheet.Cells(row, 2) = Convert.ToString(detailRow(StringTable.ReadString(3774704))).Trim
						worksheet.Cells(row, 3) = Convert.ToString(detailRow(StringTable.ReadString(3774717))).Trim
						worksheet.Cells(row, 4) = Convert.ToString(detailRow(StringTable.ReadString(3774730))).Trim
						worksheet.Cells(row, 5) = Convert.ToString(detailRow(StringTable.ReadString(10713))).Trim
						worksheet.Cells(row, 6) = Convert.ToString(detailRow(StringTable.ReadString(915880))).Trim
						worksheet.Cells(row, 7) = Convert.ToString(detailRow(StringTable.ReadString(3774569))).Trim
						worksheet.Cells(row, 8) = Convert.ToString(detailRow(StringTable.ReadString(3774751))).Trim
						worksheet.Cells(row, 9) = Convert.ToString(detailRow(StringTable.ReadString(3774768))).Trim
						' Columns 8 and 9 get a number format from StringTable so the trimmed text
						' written there is shown as amounts.
						worksheet.Range(worksheet.Cells(row, 8), worksheet.Cells(row, 9)).NumberFormat = StringTable.ReadString(3762536)
						worksheet.Cells(row, 11) = Convert.ToString(detailRow(StringTable.ReadString(3774605))).Trim
						' These two values are written without conversion or trimming, so Excel
						' receives them in the type the database returned.
						worksheet.Cells(row, 12) = detailRow(StringTable.ReadString(3774785))
						worksheet.Cells(row, 13) = detailRow(StringTable.ReadString(114440))
					Else

						worksheet.Cells(row, 12) = detailRow(StringTable.ReadString(3774785))

						worksheet.Cells(row, 13) = detailRow(StringTable.ReadString(114440))

					End If

					' CInt throws on a DBNull group id, so every row of this result needs one.
					lastGroupId = CInt(detailRow(StringTable.ReadString(3774664)))
					row = row + 1

				Next

			End If

			' row is one past the last data row, so row - 1 is the last written row. With no data
			' rows, rangeEnd points at the header row, one row above rangeStart.
			rangeEnd = StringTable.ReadString(782546) & (row - 1).ToString
			worksheet.Range(rangeStart, rangeEnd).EntireColumn.AutoFit()
			worksheet.Range(rangeStart, rangeEnd).BorderAround()
			' Replacing the column prefixes turns the first block's corners into the matching
			' corners of the second block on the same rows, so both blocks get auto-fitted and
			' boxed separately.
			rangeStart = Replace(rangeStart, StringTable.ReadString(1160277), StringTable.ReadString(3037398))
			rangeEnd = Replace(rangeEnd, StringTable.ReadString(782546), StringTable.ReadString(95048))
			worksheet.Range(rangeStart, rangeEnd).EntireColumn.AutoFit()
			worksheet.Range(rangeStart, rangeEnd).BorderAround()
			' These fixed widths are set after auto-fitting, so for these columns they override
			' the auto-fitted widths.
			worksheet.Columns(1).ColumnWidth = 15.57
			worksheet.Columns(3).ColumnWidth = 11.14
			worksheet.Columns(5).ColumnWidth = 32.43
			worksheet.Columns(8).ColumnWidth = 12.71
			worksheet.Columns(9).ColumnWidth = 14.43

			' Leaves one blank row between the grouped table and the totals block.
			row = row + 2

			sqlText = StringTable.ReadString(3774810) & sqlAccount & StringTable.ReadString(18808)

			With command
				.CommandText = sqlText
				.CommandType = CommandType.Text
				reader = .ExecuteReader
			End With

			' Only the first row of the totals result is used, and Read is not checked first.
			reader.Read()

			' totalsStart and totalsLast use the same column prefix across the six total rows and
			' are used for number format and border; totalsEnd uses another prefix and is used
			' only for auto-fitting.
			totalsStart = StringTable.ReadString(782546) & row.ToString
			totalsEnd = StringTable.ReadString(95054) & row.ToString
			' Six label and value pairs go down columns 8 and 9, one per row, so the block ends
			' five rows below totalsStart.
			worksheet.Cells(row, 8) = StringTable.ReadString(3764017)
			worksheet.Cells(row, 9) = reader(StringTable.ReadString(918409))

			row = row + 1
			worksheet.Cells(row, 8) = StringTable.ReadString(3764036)
			worksheet.Cells(row, 9) = reader(StringTable.ReadString(3775196))

			row = row + 1
			worksheet.Cells(row, 8) = StringTable.ReadString(3764065)
			worksheet.Cells(row, 9) = reader(StringTable.ReadString(3775223))

			row = row + 1
			worksheet.Cells(row, 8) = StringTable.ReadString(3764080)
			worksheet.Cells(row, 9) = reader(StringTable.ReadString(3775250))

			row = row + 1
			worksheet.Cells(row, 8) = StringTable.ReadString(3764107)
			worksheet.Cells(row, 9) = reader(StringTable.ReadString(3775271))

			row = row + 1
			worksheet.Cells(row, 8) = StringTable.ReadString(3764114)
			' The label text and the result column name come from the same string-table entry.
			worksheet.Cells(row, 9) = reader(StringTable.ReadString(3764114))

			totalsLast = StringTable.ReadString(782546) & row.ToString

			reader.Close()


			worksheet.Range(totalsStart, totalsLast).NumberFormat = StringTable.ReadString(3760113)
			' Only the sixth, last total label is bolded.
			worksheet.Range(worksheet.Cells(row, 8), worksheet.Cells(row, 8)).Font.Bold = True
			worksheet.Range(totalsStart, totalsLast).BorderAround()
			worksheet.Range(totalsEnd, totalsLast).EntireColumn.AutoFit()

			'---------Orders Worksheet Page2---------
			sqlText = StringTable.ReadString(3755234) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3760990) & _
					DictionaryAddIn.CompanyId.ToString

			With command
				.Connection = DictionaryAddIn.Connection
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			' Adding with only the After argument places the new sheet after the current last
			' sheet. The new sheet becomes active, which is why DisplayGridlines on the active
			' window applies to it.
			worksheet = DirectCast(workbook.Worksheets.Add(, workbook.Worksheets(workbook.Worksheets.Count)), Excel.Worksheet)
			worksheet.Name = StringTable.ReadString(3775290)
			excelApp.ActiveWindow.DisplayGridlines = True

			worksheet.Columns(1).ColumnWidth = 17.86
			worksheet.Columns(2).ColumnWidth = 26.71
			worksheet.Columns(3).ColumnWidth = 5.57
			worksheet.Columns(4).ColumnWidth = 6.71
			worksheet.Columns(5).ColumnWidth = 8.43
			worksheet.Columns(6).ColumnWidth = 13.14
			worksheet.Columns(7).ColumnWidth = 18
			worksheet.Rows(1).RowHeight = 30

			' The company block is written to rows 2 to 6 exactly as on the first sheet, using the
			' same row rules.
			row = 1
			reader.Read()
			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(2610510))
			worksheet.Range(StringTable.ReadString(3755882), StringTable.ReadString(3755882)).Font.Size = 14

			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755887))
			If reader(StringTable.ReadString(1092845)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092845))
			End If
			If reader(StringTable.ReadString(1092862)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092862))
			End If
			If reader(StringTable.ReadString(3755904)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755904))
			End If
			reader.Close()

			sqlText = StringTable.ReadString(3775315)
			sqlText = sqlText & StringTable.ReadString(3771079)
			sqlText = sqlText & StringTable.ReadString(3771215)
			sqlText = sqlText & StringTable.ReadString(3771322)
			sqlText = sqlText & StringTable.ReadString(3771460)
			sqlText = sqlText & StringTable.ReadString(3775382)
			sqlText = sqlText & StringTable.ReadString(3771790)
			sqlText = sqlText & StringTable.ReadString(3771964)
			sqlText = sqlText & StringTable.ReadString(3772130)
			sqlText = sqlText & StringTable.ReadString(3772288)
			sqlText = sqlText & StringTable.ReadString(3772442)
			sqlText = sqlText & StringTable.ReadString(3772612) & sqlAccount & StringTable.ReadString(18808)
			With command
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			' On this sheet the header labels sit in column 6 and their values in column 7, two
			' columns further left than on the first sheet.
			worksheet.Range(StringTable.ReadString(3763446), StringTable.ReadString(3775544)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
			worksheet.Cells(1, 6) = StringTable.ReadString(3772762)
			worksheet.Cells(2, 6) = StringTable.ReadString(3772789)
			worksheet.Cells(3, 6) = StringTable.ReadString(3761195)
			worksheet.Cells(4, 6) = StringTable.ReadString(3756120)
			worksheet.Cells(5, 6) = StringTable.ReadString(3772812)
			Dim headerRead As Boolean
			headerRead = reader.Read()

			' The values are read whether or not Read found a row; with no row, the first read
			' throws and the Catch takes over.
			worksheet.Cells(1, 7) = reader(StringTable.ReadString(3772841))
			worksheet.Cells(2, 7) = reader(StringTable.ReadString(3772864))
			worksheet.Cells(3, 7) = reader(StringTable.ReadString(3772888))
			worksheet.Cells(4, 7) = reader(StringTable.ReadString(3769249))
			worksheet.Cells(5, 7) = reader(StringTable.ReadString(3769270))
			reader.Close()

			'ADD LOT AND MFGR HEADINGS
			worksheet.Cells(9, 1) = StringTable.ReadString(10713)
			' Row 9 gets two column headings, which are shaded, boxed, bolded, wrapped and set to
			' 10 points as one range.
			worksheet.Cells(9, 2) = StringTable.ReadString(111736)
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3765364)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3765364)).BorderAround()
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3765364)).Font.Bold = True
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3765364)).Font.Size = 10
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3765364)).WrapText = True

			' This query has no account value in it; its whole text comes from StringTable.
			' CommandType is not set here and stays Text from the previous block.
			sqlText = StringTable.ReadString(3775549)
			sqlText = sqlText & StringTable.ReadString(3775779)
			sqlText = sqlText & StringTable.ReadString(3776201)
			sqlText = sqlText & StringTable.ReadString(3776621)
			sqlText = sqlText & StringTable.ReadString(3777041)
			With command
				.CommandText = sqlText
				reader = .ExecuteReader
			End With
			Dim lotRead As Boolean
			lotRead = reader.Read()
			' Writes 35 lines to column 1, rows 10 to 44, from one result row. IIf evaluates both
			' branches every time, and a blank value is replaced by its own default string from
			' StringTable.
			If reader.HasRows Then
				worksheet.Cells(10, 1) = IIf(reader(StringTable.ReadString(914261)).ToString.Trim = "", StringTable.ReadString(3769420), reader(StringTable.ReadString(914261)))
				worksheet.Cells(11, 1) = IIf(reader(StringTable.ReadString(914304)).ToString.Trim = "", StringTable.ReadString(3769459), reader(StringTable.ReadString(914304)))
				worksheet.Cells(12, 1) = IIf(reader(StringTable.ReadString(914347)).ToString.Trim = "", StringTable.ReadString(3769513), reader(StringTable.ReadString(914347)))
				worksheet.Cells(13, 1) = IIf(reader(StringTable.ReadString(914390)).ToString.Trim = "", StringTable.ReadString(3777437), reader(StringTable.ReadString(914390)))
				worksheet.Cells(14, 1) = IIf(reader(StringTable.ReadString(914433)).ToString.Trim = "", StringTable.ReadString(3777476), reader(StringTable.ReadString(914433)))
				worksheet.Cells(15, 1) = IIf(reader(StringTable.ReadString(914476)).ToString.Trim = "", StringTable.ReadString(3777515), reader(StringTable.ReadString(914476)))
				worksheet.Cells(16, 1) = IIf(reader(StringTable.ReadString(914519)).ToString.Trim = "", StringTable.ReadString(3777554), reader(StringTable.ReadString(914519)))
				worksheet.Cells(17, 1) = IIf(reader(StringTable.ReadString(914562)).ToString.Trim = "", StringTable.ReadString(3777593), reader(StringTable.ReadString(914562)))
				worksheet.Cells(18, 1) = IIf(reader(StringTable.ReadString(914605)).ToString.Trim = "", StringTable.ReadString(3777632), reader(StringTable.ReadString(914605)))
				worksheet.Cells(19, 1) = IIf(reader(StringTable.ReadString(914648)).ToString.Trim = "", StringTable.ReadString(3777671), reader(StringTable.ReadString(914648)))
				worksheet.Cells(20, 1) = IIf(reader(StringTable.ReadString(914691)).ToString.Trim = "", StringTable.ReadString(3777712), reader(StringTable.ReadString(914691)))
				worksheet.Cells(21, 1) = IIf(reader(StringTable.ReadString(914734)).ToString.Trim = "", StringTable.ReadString(3777753), reader(StringTable.ReadString(914734)))
				worksheet.Cells(22, 1) = IIf(reader(StringTable.ReadString(914777)).ToString.Trim = "", StringTable.ReadString(3777794), reader(StringTable.ReadString(914777)))
				worksheet.Cells(23, 1) = IIf(reader(StringTable.ReadString(914820)).ToString.Trim = "", StringTable.ReadString(3777835), reader(StringTable.ReadString(914820)))
				worksheet.Cells(24, 1) = IIf(reader(StringTable.ReadString(914863)).ToString.Trim = "", StringTable.ReadString(3777876), reader(StringTable.ReadString(914863)))
				worksheet.Cells(25, 1) = IIf(reader(StringTable.ReadString(914906)).ToString.Trim = "", StringTable.ReadString(3777917), reader(StringTable.ReadString(914906)))
				worksheet.Cells(26, 1) = IIf(reader(StringTable.ReadString(914949)).ToString.Trim = "", StringTable.ReadString(3777958), reader(StringTable.ReadString(914949)))
				worksheet.Cells(27, 1) = IIf(reader(StringTable.ReadString(914992)).ToString.Trim = "", StringTable.ReadString(3777999), reader(StringTable.ReadString(914992)))
				worksheet.Cells(28, 1) = IIf(reader(StringTable.ReadString(915035)).ToString.Trim = "", StringTable.ReadString(3778040), reader(StringTable.ReadString(915035)))
				worksheet.Cells(29, 1) = IIf(reader(StringTable.ReadString(915078)).ToString.Trim = "", StringTable.ReadString(3778081), reader(StringTable.ReadString(915078)))
				worksheet.Cells(30, 1) = IIf(reader(StringTable.ReadString(915121)).ToString.Trim = "", StringTable.ReadString(3778122), reader(StringTable.ReadString(915121)))
				worksheet.Cells(31, 1) = IIf(reader(StringTable.ReadString(915164)).ToString.Trim = "", StringTable.ReadString(3778163), reader(StringTable.ReadString(915164)))
				worksheet.Cells(32, 1) = IIf(reader(StringTable.ReadString(915207)).ToString.Trim = "", StringTable.ReadString(3778204), reader(StringTable.ReadString(915207)))
				worksheet.Cells(33, 1) = IIf(reader(StringTable.ReadString(915250)).ToString.Trim = "", StringTable.ReadString(3778245), reader(StringTable.ReadString(915250)))
				worksheet.Cells(34, 1) = IIf(reader(StringTable.ReadString(915293)).ToString.Trim = "", StringTable.ReadString(3778286), reader(StringTable.ReadString(915293)))
				worksheet.Cells(35, 1) = IIf(reader(StringTable.ReadString(915336)).ToString.Trim = "", StringTable.ReadString(3778327), reader(StringTable.ReadString(915336)))
				worksheet.Cells(36, 1) = IIf(reader(StringTable.ReadString(915379)).ToString.Trim = "", StringTable.ReadString(3778368), reader(StringTable.ReadString(915379)))
				worksheet.Cells(37, 1) = IIf(reader(StringTable.ReadString(915422)).ToString.Trim = "", StringTable.ReadString(3778409), reader(StringTable.ReadString(915422)))
				worksheet.Cells(38, 1) = IIf(reader(StringTable.ReadString(915465)).ToString.Trim = "", StringTable.ReadString(3778450), reader(StringTable.ReadString(915465)))
				worksheet.Cells(39, 1) = IIf(reader(StringTable.ReadString(915508)).ToString.Trim = "", StringTable.ReadString(3778491), reader(StringTable.ReadString(915508)))
				worksheet.Cells(40, 1) = IIf(reader(StringTable.ReadString(915551)).ToString.Trim = "", StringTable.ReadString(3778532), reader(StringTable.ReadString(915551)))
				worksheet.Cells(41, 1) = IIf(reader(StringTable.ReadString(915594)).ToString.Trim = "", StringTable.ReadString(3778573), reader(StringTable.ReadString(915594)))
				worksheet.Cells(42, 1) = IIf(reader(StringTable.ReadString(915637)).ToString.Trim = "", StringTable.ReadString(3778614), reader(StringTable.ReadString(915637)))
				worksheet.Cells(43, 1) = IIf(reader(StringTable.ReadString(915680)).ToString.Trim = "", StringTable.ReadString(3778655), reader(StringTable.ReadString(915680)))
				worksheet.Cells(44, 1) = IIf(reader(StringTable.ReadString(915723)).ToString.Trim = "", StringTable.ReadString(3778696), reader(StringTable.ReadString(915723)))
			End If
			reader.Close()

			'-------------Insert Customer Comments ------------
			' Split page 2 in 2 pages

			sqlText = StringTable.ReadString(3778737) & sqlAccount & StringTable.ReadString(18808)
			With command
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			reader.Read()
			If reader.HasRows Then
				worksheet.Cells(10, 2) = reader(StringTable.ReadString(916447)).ToString.Trim
				worksheet.Cells(11, 2) = reader(StringTable.ReadString(916486)).ToString.Trim
				worksheet.Cells(12, 2) = reader(StringTable.ReadString(916525)).ToString.Trim
				worksheet.Cells(13, 2) = reader(StringTable.ReadString(916564)).ToString.Trim
				worksheet.Cells(14, 2) = reader(StringTable.ReadString(916603)).ToString.Trim
				worksheet.Cells(15, 2) = reader(StringTable.ReadString(916642)).ToString.Trim
				worksheet.Cells(16, 2) = reader(StringTable.ReadString(916681)).ToString.Trim
				worksheet.Cells(17, 2) = reader(StringTable.ReadString(916720)).ToString.Trim
				worksheet.Cells(18, 2) = reader(StringTable.ReadString(916759)).ToString.Trim
				worksheet.Cells(19, 2) = reader(StringTable.ReadString(916798)).ToString.Trim
				worksheet.Cells(20, 2) = reader(StringTable.ReadString(916837)).ToString.Trim
				worksheet.Cells(21, 2) = reader(StringTable.ReadString(916876)).ToString.Trim
				worksheet.Cells(22, 2) = reader(StringTable.ReadString(916915)).ToString.Trim
				worksheet.Cells(23, 2) = reader(StringTable.ReadString(916954)).ToString.Trim
				worksheet.Cells(24, 2) = reader(StringTable.ReadString(916993)).ToString.Trim
				worksheet.Cells(25, 2) = reader(StringTable.ReadString(917032)).ToString.Trim
				worksheet.Cells(26, 2) = reader(StringTable.ReadString(917071)).ToString.Trim
				worksheet.Cells(27, 2) = reader(StringTable.ReadString(917110)).ToString.Trim
				worksheet.Cells(28, 2) = reader(StringTable.ReadString(917149)).ToString.Trim
				worksheet.Cells(29, 2) = reader(StringTable.ReadString(917188)).ToString.Trim
				worksheet.Cells(30, 2) = reader(StringTable.ReadString(917227)).ToString.Trim
				worksheet.Cells(31, 2) = reader(StringTable.ReadString(917266)).ToString.Trim
				worksheet.Cells(32, 2) = reader(StringTable.ReadString(917305)).ToString.Trim
				worksheet.Cells(33, 2) = reader(StringTable.ReadString(917344)).ToString.Trim
				worksheet.Cells(34, 2) = reader(StringTable.ReadString(917383)).ToString.Trim
				worksheet.Cells(35, 2) = reader(StringTable.ReadString(917422)).ToString.Trim
				worksheet.Cells(36, 2) = reader(StringTable.ReadString(917461)).ToString.Trim
				worksheet.Cells(37, 2) = reader(StringTable.ReadString(917500)).ToString.Trim
				worksheet.Cells(38, 2) = reader(StringTable.ReadString(917539)).ToString.Trim
				worksheet.Cells(39, 2) = reader(StringTable.ReadString(917578)).ToString.Trim
				worksheet.Cells(40, 2) = reader(StringTable.ReadString(917617)).ToString.Trim
				worksheet.Cells(41, 2) = reader(StringTable.ReadString(917656)).ToString.Trim
				worksheet.Cells(42, 2) = reader(StringTable.ReadString(917695)).ToString.Trim
				worksheet.Cells(43, 2) = reader(StringTable.ReadString(917734)).ToString.Trim
				worksheet.Cells(44, 2) = reader(StringTable.ReadString(917773)).ToString.Trim
			End If
			reader.Close()

			' Auto-fits and boxes the two-column block on this sheet; the range corners come from
			' StringTable.
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3778820)).EntireColumn.AutoFit()
			worksheet.Range(StringTable.ReadString(3765921), StringTable.ReadString(3778820)).BorderAround()

			' Split page in 2 pages (begin)
			sqlText = StringTable.ReadString(3755234) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3760990) & _
					DictionaryAddIn.CompanyId.ToString

			' The third sheet again starts from a fresh run of the company query so it carries the
			' same company block.
			With command
				.Connection = DictionaryAddIn.Connection
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			'Add a new page
			worksheet = DirectCast(workbook.Worksheets.Add(, workbook.Worksheets(workbook.Worksheets.Count)), Excel.Worksheet)
			excelApp.ActiveWindow.DisplayGridlines = True

			worksheet.Columns(1).ColumnWidth = 17.86
			worksheet.Columns(2).ColumnWidth = 26.71
			worksheet.Columns(3).ColumnWidth = 5.57
			worksheet.Columns(4).ColumnWidth = 6.71
			worksheet.Columns(5).ColumnWidth = 8.43
			worksheet.Columns(6).ColumnWidth = 13.14
			worksheet.Columns(7).ColumnWidth = 18
			worksheet.Rows(1).RowHeight = 30

			row = 1
			reader.Read()
			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(2610510))
			worksheet.Range(StringTable.ReadString(3755882), StringTable.ReadString(3755882)).Font.Size = 14

			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755887))
			If reader(StringTable.ReadString(1092845)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092845))
			End If
			If reader(StringTable.ReadString(1092862)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092862))
			End If
			If reader(StringTable.ReadString(3755904)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755904))
			End If
			reader.Close()

			' Same fragment list as the second sheet's account header except the sixth fragment;
			' the account is inserted at the same point.
			sqlText = StringTable.ReadString(3775315)
			sqlText = sqlText & StringTable.ReadString(3771079)
			sqlText = sqlText & StringTable.ReadString(3771215)
			sqlText = sqlText & StringTable.ReadString(3771322)
			sqlText = sqlText & StringTable.ReadString(3771460)
			sqlText = sqlText & StringTable.ReadString(3778827)
			sqlText = sqlText & StringTable.ReadString(3771790)
			sqlText = sqlText & StringTable.ReadString(3771964)
			sqlText = sqlText & StringTable.ReadString(3772130)
			sqlText = sqlText & StringTable.ReadString(3772288)
			sqlText = sqlText & StringTable.ReadString(3772442)

			sqlText = sqlText & StringTable.ReadString(3772612) & sqlAccount & StringTable.ReadString(18808)

			With command
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			worksheet.Range(StringTable.ReadString(3763446), StringTable.ReadString(3775544)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
			worksheet.Cells(1, 6) = StringTable.ReadString(3772762)
			worksheet.Cells(2, 6) = StringTable.ReadString(3772789)
			worksheet.Cells(3, 6) = StringTable.ReadString(3761195)
			worksheet.Cells(4, 6) = StringTable.ReadString(3756120)
			worksheet.Cells(5, 6) = StringTable.ReadString(3772812)
			reader.Read()
			worksheet.Cells(1, 7) = reader(StringTable.ReadString(3772841))
			worksheet.Cells(2, 7) = reader(StringTable.ReadString(3772864))
			worksheet.Cells(3, 7) = reader(StringTable.ReadString(3772888))
			worksheet.Cells(4, 7) = reader(StringTable.ReadString(3769249))
			worksheet.Cells(5, 7) = reader(StringTable.ReadString(3769270))
			reader.Close()

			' Nine column headings in row 9 are centered, bolded, boxed and shaded as one range;
			' data starts on row 10.
			worksheet.Cells(9, 1) = StringTable.ReadString(3756454)
			worksheet.Cells(9, 2) = StringTable.ReadString(10713)
			worksheet.Cells(9, 3) = StringTable.ReadString(2982937)
			worksheet.Cells(9, 4) = StringTable.ReadString(2982948)
			worksheet.Cells(9, 5) = StringTable.ReadString(3769088)
			worksheet.Cells(9, 6) = StringTable.ReadString(3769113)
			worksheet.Cells(9, 7) = StringTable.ReadString(3758511)
			worksheet.Cells(9, 8) = StringTable.ReadString(3769153)
			worksheet.Cells(9, 9) = StringTable.ReadString(3769190)
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3778991)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3778991)).Font.Size = 10
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3778991)).Font.Bold = True
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3778991)).BorderAround()
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3778991)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
			row = 10

			' The query text is a long run of fragments in which the same middle fragments appear
			' twice, once before and once after the fragment that carries sqlAccount, and a
			' closing fragment ends it.
			sqlText = StringTable.ReadString(3778996)
			sqlText = sqlText & StringTable.ReadString(3779194)
			sqlText = sqlText & StringTable.ReadString(3779225)
			sqlText = sqlText & StringTable.ReadString(3779276)
			sqlText = sqlText & StringTable.ReadString(3779339)
			sqlText = sqlText & StringTable.ReadString(3779386)
			sqlText = sqlText & StringTable.ReadString(3779445)
			sqlText = sqlText & StringTable.ReadString(3779482)
			sqlText = sqlText & StringTable.ReadString(3779551)
			sqlText = sqlText & StringTable.ReadString(3779614)
			sqlText = sqlText & StringTable.ReadString(3779655)
			sqlText = sqlText & StringTable.ReadString(3779700)
			sqlText = sqlText & StringTable.ReadString(3779743)
			sqlText = sqlText & StringTable.ReadString(3779782)
			sqlText = sqlText & StringTable.ReadString(3780002)
			sqlText = sqlText & StringTable.ReadString(3780232) & sqlAccount & StringTable.ReadString(18808)
			sqlText = sqlText & StringTable.ReadString(3780271)
			sqlText = sqlText & StringTable.ReadString(3779225)
			sqlText = sqlText & StringTable.ReadString(3779276)
			sqlText = sqlText & StringTable.ReadString(3779339)
			sqlText = sqlText & StringTable.ReadString(3779386)
			sqlText = sqlText & StringTable.ReadString(3779445)
			sqlText = sqlText & StringTable.ReadString(3779482)
			sqlText = sqlText & StringTable.ReadString(3779551)
			sqlText = sqlText & StringTable.ReadString(3779614)
			sqlText = sqlText & StringTable.ReadString(3779655)
			sqlText = sqlText & StringTable.ReadString(3779700)
			sqlText = sqlText & StringTable.ReadString(3780372)
			With command
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			' Rows are streamed straight from the reader, one sheet row per record, starting at
			' row 10, with the same even-row shading used on the first sheet.
			While reader.Read()
				If CInt(row / 2) = row / 2 Then
					worksheet.Range(worksheet.Cells(row, 1), worksheet.Cells(row, 9)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
					worksheet.Range(worksheet.Cells(row, 1), worksheet.Cells(row, 9)).Borders.Color = ColorTranslator.ToOle(Color.LightGray)
				End If
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(3769230)).ToString.Trim
				worksheet.Cells(row, 2) = reader(StringTable.ReadString(10713)).ToString.Trim
				' Columns 3 and 4 and columns 8 and 9 are written as raw values and given the
				' number format from StringTable; the other columns are trimmed text.
				worksheet.Cells(row, 3) = reader(StringTable.ReadString(2982937))
				worksheet.Cells(row, 4) = reader(StringTable.ReadString(2982948))
				worksheet.Range(worksheet.Cells(row, 3), worksheet.Cells(row, 4)).NumberFormat = StringTable.ReadString(3762536)
				worksheet.Cells(row, 5) = reader(StringTable.ReadString(3769088)).ToString.Trim
				worksheet.Cells(row, 6) = reader(StringTable.ReadString(3769113)).ToString.Trim
				worksheet.Cells(row, 7) = reader(StringTable.ReadString(3769270)).ToString.Trim
				worksheet.Cells(row, 8) = reader(StringTable.ReadString(3769295))
				worksheet.Cells(row, 9) = reader(StringTable.ReadString(3769330))
				worksheet.Range(worksheet.Cells(row, 8), worksheet.Cells(row, 9)).NumberFormat = StringTable.ReadString(3762536)
				row = row + 1
			End While
			' row is one past the last data row here, so the auto-fit range reaches one row below
			' the data.
			Dim detailLastCell As String = StringTable.ReadString(782546) & row.ToString
			worksheet.Range(StringTable.ReadString(3765359), detailLastCell).EntireColumn.AutoFit()
			' This sheet is named after it is filled, using the same string-table entry as one of
			' its column headings.
			worksheet.Name = StringTable.ReadString(3769088)
			reader.Close()

			sqlText = StringTable.ReadString(3755234) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3760990) & _
					DictionaryAddIn.CompanyId.ToString

			' The fourth sheet starts the same way as the others, with a fresh company query and a
			' new sheet placed after the last one.
			With command
				.Connection = DictionaryAddIn.Connection
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			worksheet = DirectCast(workbook.Worksheets.Add(, workbook.Worksheets(workbook.Worksheets.Count)), Excel.Worksheet)
			excelApp.ActiveWindow.DisplayGridlines = True

			worksheet.Columns(1).ColumnWidth = 17.86
			worksheet.Columns(2).ColumnWidth = 26.71
			worksheet.Columns(3).ColumnWidth = 5.57
			worksheet.Columns(4).ColumnWidth = 6.71
			worksheet.Columns(5).ColumnWidth = 8.43
			worksheet.Columns(6).ColumnWidth = 13.14
			worksheet.Columns(7).ColumnWidth = 18
			worksheet.Rows(1).RowHeight = 30

			row = 1
			Dim invoiceHeaderRead As Boolean = reader.Read()
			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(2610510))
			worksheet.Range(StringTable.ReadString(3755882), StringTable.ReadString(3755882)).Font.Size = 14

			row = row + 1
			worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755887))
			If reader(StringTable.ReadString(1092845)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092845))
			End If
			If reader(StringTable.ReadString(1092862)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(1092862))
			End If
			If reader(StringTable.ReadString(3755904)).ToString.Trim <> "" Then
				row = row + 1
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(3755904))
			End If
			reader.Close()

			' Shares its first fragment with the second and third sheets' header queries, but the
			' rest of the fragments differ; the account is appended before the closing fragment.
			sqlText = StringTable.ReadString(3775315)
			sqlText = sqlText & StringTable.ReadString(3780421)
			sqlText = sqlText & StringTable.ReadString(3780555)
			sqlText = sqlText & StringTable.ReadString(3780660)
			sqlText = sqlText & StringTable.ReadString(3780796)
			sqlText = sqlText & StringTable.ReadString(3780960)
			sqlText = sqlText & StringTable.ReadString(3781120)
			sqlText = sqlText & StringTable.ReadString(3781292)
			sqlText = sqlText & StringTable.ReadString(3781456)
			sqlText = sqlText & StringTable.ReadString(3781612)
			sqlText = sqlText & StringTable.ReadString(3781764)
			sqlText = sqlText & StringTable.ReadString(3781932) & sqlAccount & StringTable.ReadString(18808)

			With command
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			worksheet.Range(StringTable.ReadString(3763446), StringTable.ReadString(3775544)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
			worksheet.Cells(1, 6) = StringTable.ReadString(3772762)
			worksheet.Cells(2, 6) = StringTable.ReadString(3772789)
			worksheet.Cells(3, 6) = StringTable.ReadString(3761195)
			worksheet.Cells(4, 6) = StringTable.ReadString(3756120)
			worksheet.Cells(5, 6) = StringTable.ReadString(3772812)
			reader.Read()
			worksheet.Cells(1, 7) = reader(StringTable.ReadString(3772841))
			worksheet.Cells(2, 7) = reader(StringTable.ReadString(3772864))
			worksheet.Cells(3, 7) = reader(StringTable.ReadString(3772888))
			worksheet.Cells(4, 7) = reader(StringTable.ReadString(3769249))
			worksheet.Cells(5, 7) = reader(StringTable.ReadString(3769270))
			reader.Close()

			' -- Add header for invoice detail
			sqlText = StringTable.ReadString(3782070)
			sqlText = sqlText & StringTable.ReadString(3782254)
			sqlText = sqlText & StringTable.ReadString(3782289)
			sqlText = sqlText & StringTable.ReadString(3782390) & sqlAccount & StringTable.ReadString(121241)
			sqlText = sqlText & StringTable.ReadString(3782433)
			With command
				.Connection = DictionaryAddIn.Connection
				.CommandType = CommandType.Text
				.CommandText = sqlText
				reader = .ExecuteReader
			End With

			' Three headings in row 9; the third column holds amounts and, below them, their
			' total.
			worksheet.Cells(9, 1) = StringTable.ReadString(3770766)
			worksheet.Cells(9, 2) = StringTable.ReadString(3770793)
			worksheet.Cells(9, 3) = StringTable.ReadString(3770838)
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3756386)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3756386)).Font.Size = 10
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3756386)).Font.Bold = True
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3756386)).BorderAround()
			' ------
			worksheet.Range(StringTable.ReadString(3765359), StringTable.ReadString(3756386)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
			' firstAmountCell is fixed at row 10, the first data row, and anchors the total
			' written below.
			row = 10
			Dim runningTotal As Double = 0
			Dim firstAmountCell As String
			Dim lastAmountCell As String
			Dim nextAmountCell As String
			firstAmountCell = StringTable.ReadString(782728) & row.ToString
			While reader.Read()
				If CInt(row / 2) = row / 2 Then
					worksheet.Range(worksheet.Cells(row, 1), worksheet.Cells(row, 3)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
					worksheet.Range(worksheet.Cells(row, 1), worksheet.Cells(row, 3)).Borders.Color = ColorTranslator.ToOle(Color.LightGray)
				End If
				worksheet.Cells(row, 1) = reader(StringTable.ReadString(3770766)).ToString.Trim
				worksheet.Cells(row, 2) = reader(StringTable.ReadString(3770793)).ToString.Trim
				worksheet.Cells(row, 3) = reader(StringTable.ReadString(3770838))
				' The running sum adds each amount as it is read, alongside writing it to column
				' 3.
				runningTotal = runningTotal + reader(StringTable.ReadString(3770838))
				worksheet.Range(worksheet.Cells(row, 3), worksheet.Cells(row, 3)).NumberFormat = StringTable.ReadString(3762536)
				row = row + 1
			End While
			' Worked case: amounts on rows 10, 11 and 12 leave row at 13, so lastAmountCell is row
			' 12 and the total goes into row 13, which is nextAmountCell.
			lastAmountCell = StringTable.ReadString(782728) & (row - 1).ToString
			nextAmountCell = StringTable.ReadString(782728) & row.ToString
			worksheet.Range(StringTable.ReadString(3770859), nextAmountCell).EntireColumn.AutoFit()
			' ------------------------------------------------------
			If reader.HasRows Then
				' Each LineStyle assignment replaces the one before it, so the bottom edge of the
				' last amount cell ends up as a black double line.
				worksheet.Range(worksheet.Cells(row - 1, 3), worksheet.Cells(row - 1, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlBorderWeight.xlHairline
				worksheet.Range(worksheet.Cells(row - 1, 3), worksheet.Cells(row - 1, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
				worksheet.Range(worksheet.Cells(row - 1, 3), worksheet.Cells(row - 1, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
				worksheet.Range(worksheet.Cells(row - 1, 3), worksheet.Cells(row - 1, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Color = ColorTranslator.ToOle(Color.Black)

				' Sets a property, whose name comes from StringTable, on the cell under the last
				' amount, passing text built around firstAmountCell and lastAmountCell, so the
				' total is written as text referring to that cell range.
				CallByName(worksheet.Cells(row, 3), StringTable.ReadString(3770864), CallType.Let, StringTable.ReadString(3770879) & firstAmountCell & StringTable.ReadString(107990) & lastAmountCell & StringTable.ReadString(12139))
				worksheet.Range(worksheet.Cells(row, 3), worksheet.Cells(row, 3)).NumberFormat = StringTable.ReadString(3763980)
				' The total cell gets its own number format and the same final double black bottom
				' edge as the last amount cell.
				worksheet.Range(worksheet.Cells(row, 3), worksheet.Cells(row, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlBorderWeight.xlHairline
				worksheet.Range(worksheet.Cells(row, 3), worksheet.Cells(row, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
				worksheet.Range(worksheet.Cells(row, 3), worksheet.Cells(row, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDouble
				worksheet.Range(worksheet.Cells(row, 3), worksheet.Cells(row, 3)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Color = ColorTranslator.ToOle(Color.Black)
			End If

			worksheet.Name = StringTable.ReadString(3764107)

			reader.Close()
			' --------------------------------

			saveDialog.InitialDirectory = LookupHandlers.LookupValue2(StringTable.ReadString(3760405), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False)
			saveDialog.Filter = StringTable.ReadString(3760432)

			saveDialog.Title = StringTable.ReadString(3760557)
			' The default name joins the unescaped account and accountCode with a separator, and
			' that same string is written to a document property after saving is confirmed.
			saveDialog.FileName = account & StringTable.ReadString(3760619) & accountCode

			dialogResultValue = saveDialog.ShowDialog
			' ShowDialog returns a DialogResult: on Cancel or No, leaving here means
			' SaveAs never runs and no file is written. Excel is closed and released and the logo
			' deleted here, because the steps after End Try do not run.
			If dialogResultValue = DialogResult.Cancel Or dialogResultValue = DialogResult.No Then
				workbook.Close(False, missingValue, missingValue)
				excelApp.Quit()
				ReleaseCom(worksheet)
				ReleaseCom(workbook)
				ReleaseCom(excelApp)
				If System.IO.File.Exists(logoPath) Then System.IO.File.Delete(logoPath)
				Exit Sub
			End If

			' BuiltinDocumentProperties is reached late-bound through an Object; three properties
			' named in StringTable receive the account title, the Dynamics user name and the
			' company name.
			docProperties = workbook.BuiltinDocumentProperties
			docProperties(StringTable.ReadString(3760677)).Value = account & StringTable.ReadString(3760619) & accountCode
			docProperties(StringTable.ReadString(3760688)).Value = Dynamics.Globals.UserName.Value.ToString
			docProperties(StringTable.ReadString(115540)).Value = Dynamics.Globals.CompanyName.Value.ToString

			' Activates the first sheet by the name given to it at creation, so the saved workbook
			' opens on that sheet.
			workbook.Worksheets(StringTable.ReadString(3755775)).Activate()

			' The format follows the chosen filter: FilterIndex 1 saves as xlWorkbookDefault, 2
			' saves as xlExcel9795, and any other index saves as xlHtml.
			workbook.SaveAs(saveDialog.FileName, _
				If(saveDialog.FilterIndex = 1, Excel.XlFileFormat.xlWorkbookDefault, If(saveDialog.FilterIndex = 2, Excel.XlFileFormat.xlExcel9795, Excel.XlFileFormat.xlHtml)), _
				missingValue, missingValue, missingValue, _
				missingValue, Excel.XlSaveAsAccessMode.xlExclusive, missingValue, _
				missingValue, missingValue, missingValue, missingValue)
			' Closing after SaveAs and setting fileSaved only here means a failure in either step
			' leaves the file unopened. DisplayAlerts is turned off before Quit so Excel shows no
			' prompts while closing.
			workbook.Close(True, missingValue, missingValue)
			fileSaved = True
			excelApp.DisplayAlerts = False
			excelApp.Quit()


		Catch ex As Exception
			' Only the message is shown. Execution continues below, so the Excel objects and the
			' temporary logo are still handled; the open step is skipped unless the file was saved.
			Dim messageResult = MessageBox.Show(ex.Message)
			' reader is Nothing if the failure came before the first query, and may still be open
			' if the failure happened mid-read; closing it frees the connection.
			If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
			' Close errors are swallowed so that Quit still runs even if the workbook is already
			' closed or in a bad state.
			Try
				workbook.Close(False, missingValue, missingValue)
			Catch
			End Try
			excelApp.Quit()
		End Try

		'------------------------------------------------------
		ReleaseCom(worksheet)
		ReleaseCom(workbook)
		ReleaseCom(excelApp)

		' The existence check keeps Delete from being called when no logo file was written.
		If System.IO.File.Exists(logoPath) Then
			System.IO.File.Delete(logoPath)
		End If

		'--------- Open Books
		If fileSaved AndAlso saveDialog.FileName.ToString.Trim <> "" Then
			Process.Start(saveDialog.FileName)
		End If

	End Sub


End Class
End Namespace
