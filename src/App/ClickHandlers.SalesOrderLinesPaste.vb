Namespace App
Partial Friend Class ClickHandlers

#Region "SAVE_SalesOrderLines_Button"
	Public Shared Sub ExportTable(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim cmd As New SqlClient.SqlCommand
		Dim sql, insertHeader As String
		Dim table As New DataTable
		DictionaryAddIn.Importing = False

		'Checks
		If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
			DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
			Exit Sub
		End If

		If Not LookupHandlers.PasteClipboardIntoTable(table) Then
			If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3426087), StringTable.ReadString(3426327), 0, 4, 16) = 6 Then
				ClipboardReporter.ShowClipboardReport()
				Exit Sub
			End If
		Else
			If DictionaryAddIn.HasErrors Then
				DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
				Exit Sub
			ElseIf DictionaryAddIn.IsProcessing Then
				DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
				Exit Sub
			End If

			DictionaryAddIn.EnsureConnected(False)
			If DictionaryAddIn.TargetWindow.IsChanged Then
				DictionaryAddIn.ShowMessage(StringTable.ReadString(3426378), StringTable.ReadString(3426441), 0, 16, "", Nothing, StringTable.ReadString(12546))
				Exit Sub
			End If

			Try
				'Opmaak init
				Dim headerToken As String
				Dim colIndex As Integer
				Dim columnNames(27), columnKinds(27) As String
				Dim columnLengths(27) As Integer

				'Kolomvolgorde: EFF DATE, ORDER NR, CUST ID, COU REF, QTY, QTY UNITPRICE, LOCATION
				columnNames(0) = StringTable.ReadString(787226)
				columnNames(1) = StringTable.ReadString(2014194)
				columnNames(2) = StringTable.ReadString(1092927)
				columnNames(3) = StringTable.ReadString(1092845)
				columnNames(4) = StringTable.ReadString(1092862)
				columnNames(5) = StringTable.ReadString(1092879)
				columnNames(6) = StringTable.ReadString(1092896)
				columnNames(7) = StringTable.ReadString(883893)
				columnNames(8) = StringTable.ReadString(1092905)
				columnNames(9) = StringTable.ReadString(1092912)
				columnNames(10) = StringTable.ReadString(3318219)
				columnNames(11) = StringTable.ReadString(1446388)
				columnNames(12) = StringTable.ReadString(1446401)
				columnNames(13) = StringTable.ReadString(1446414)
				columnNames(14) = StringTable.ReadString(787744)
				columnNames(15) = StringTable.ReadString(1446427)
				columnNames(16) = StringTable.ReadString(1319389)
				columnNames(17) = StringTable.ReadString(1319406)
				columnNames(18) = StringTable.ReadString(1093268)
				columnNames(19) = StringTable.ReadString(1093285)
				columnNames(20) = StringTable.ReadString(2785646)
				columnNames(21) = StringTable.ReadString(2785614)
				columnNames(22) = StringTable.ReadString(2785631)
				columnNames(23) = StringTable.ReadString(888720)
				columnNames(24) = StringTable.ReadString(888739)
				columnNames(25) = StringTable.ReadString(888758)
				columnNames(26) = StringTable.ReadString(888777)
				columnNames(27) = StringTable.ReadString(888796)

				'Values opmaak
				columnKinds(0) = StringTable.ReadString(95057)
				columnKinds(1) = StringTable.ReadString(95057)
				columnKinds(2) = StringTable.ReadString(95057)
				columnKinds(3) = StringTable.ReadString(95057)
				columnKinds(4) = StringTable.ReadString(95057)
				columnKinds(5) = StringTable.ReadString(95057)
				columnKinds(6) = StringTable.ReadString(95057)
				columnKinds(7) = StringTable.ReadString(95057)
				columnKinds(8) = StringTable.ReadString(95057)
				columnKinds(9) = StringTable.ReadString(95057)
				columnKinds(10) = StringTable.ReadString(95057)
				columnKinds(11) = StringTable.ReadString(95057)
				columnKinds(12) = StringTable.ReadString(95057)
				columnKinds(13) = StringTable.ReadString(95057)
				columnKinds(14) = StringTable.ReadString(95057)
				columnKinds(15) = StringTable.ReadString(95057)
				columnKinds(16) = StringTable.ReadString(95057)
				columnKinds(17) = StringTable.ReadString(95057)
				columnKinds(18) = StringTable.ReadString(95057)
				columnKinds(19) = StringTable.ReadString(95057)
				columnKinds(20) = StringTable.ReadString(95057)
				columnKinds(21) = StringTable.ReadString(107705)
				columnKinds(22) = StringTable.ReadString(107705)
				columnKinds(23) = StringTable.ReadString(95057)
				columnKinds(24) = StringTable.ReadString(95057)
				columnKinds(25) = StringTable.ReadString(95057)
				columnKinds(26) = StringTable.ReadString(95057)
				columnKinds(27) = StringTable.ReadString(95057)

				'Values lengte
				columnLengths(0) = 15
				columnLengths(1) = 65
				columnLengths(2) = 60
				columnLengths(3) = 60
				columnLengths(4) = 60
				columnLengths(5) = 60
				columnLengths(6) = 35
				columnLengths(7) = 29
				columnLengths(8) = 10
				columnLengths(9) = 60
				columnLengths(10) = 15
				columnLengths(11) = 21
				columnLengths(12) = 21
				columnLengths(13) = 21
				columnLengths(14) = 10
				columnLengths(15) = 21
				columnLengths(16) = 15
				columnLengths(17) = 15
				columnLengths(18) = 20
				columnLengths(19) = 20
				columnLengths(20) = 15
				columnLengths(21) = 8
				columnLengths(22) = 8
				columnLengths(23) = 50
				columnLengths(24) = 50
				columnLengths(25) = 50
				columnLengths(26) = 8000
				columnLengths(27) = 8000

				For colIndex = 0 To table.Columns.Count - 1
					headerToken = LookupHandlers.ExtractAlphanumericToken(table.Rows(0).Item(colIndex).ToString)
					If StringTable.ReadString(3426472).Contains(headerToken) And headerToken.Length > 2 Then
						'EFF DATE
						table.Columns(colIndex).ColumnName = StringTable.ReadString(787226)
					ElseIf StringTable.ReadString(2016395).Contains(headerToken) And headerToken.Length > 2 Then
						'ORDER NR
						table.Columns(colIndex).ColumnName = StringTable.ReadString(2014194)
					ElseIf StringTable.ReadString(3426513).Contains(headerToken) And headerToken.Length > 2 Then
						'CUST ID
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1092927)
					ElseIf StringTable.ReadString(2097823).Contains(headerToken) And headerToken.Length > 2 Then
						'CUST REF
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1092845)
					ElseIf StringTable.ReadString(3426562).Contains(headerToken) And headerToken.Length > 2 Then
						'QTY
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1092862)
					ElseIf StringTable.ReadString(3426605).Contains(headerToken) And headerToken.Length > 2 Then
						'UNITPRICE
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1092879)
					ElseIf StringTable.ReadString(3149202).Contains(headerToken) And headerToken.Length > 2 Then
						'LOCATION
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1092896)
					ElseIf StringTable.ReadString(3149225).Contains(headerToken) And headerToken.Length > 2 Then
						'BUY FROM
						table.Columns(colIndex).ColumnName = StringTable.ReadString(883893)
					ElseIf StringTable.ReadString(3426652).Contains(headerToken) And headerToken.Length > 2 Then
						'SEND TO ADDRESS
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1092905)
					ElseIf StringTable.ReadString(3149287).Contains(headerToken) And headerToken.Length > 2 Then
						'SHIPTOADDRESS2
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1092912)
					ElseIf StringTable.ReadString(3426679).Contains(headerToken) And headerToken.Length > 2 Then
						'SHIP VIA
						table.Columns(colIndex).ColumnName = StringTable.ReadString(3318219)
					ElseIf StringTable.ReadString(3426728).Contains(headerToken) And headerToken.Length > 2 Then
						'ITEM
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1446388)
					ElseIf StringTable.ReadString(3426763).Contains(headerToken) And headerToken.Length > 2 Then
						'COU REF
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1446401)
					ElseIf StringTable.ReadString(3426798).Contains(headerToken) And headerToken.Length > 2 Then
						'IT. QTY
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1446414)
					ElseIf StringTable.ReadString(2100321).Contains(headerToken) And headerToken.Length > 2 Then
						'QTY
						table.Columns(colIndex).ColumnName = StringTable.ReadString(787744)
					ElseIf StringTable.ReadString(3426837).Contains(headerToken) And headerToken.Length > 2 Then
						'ITEM DESCRIPTION
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1446427)
					ElseIf StringTable.ReadString(2016714).Contains(headerToken) And headerToken.Length > 2 Then
						'Reference
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1319389)
					ElseIf StringTable.ReadString(1983588).Contains(headerToken) And headerToken.Length > 2 Then
						'SHIP VIA/ ITEM NR.
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1319406)
					ElseIf StringTable.ReadString(3426868).Contains(headerToken) And headerToken.Length > 2 Then
						'ACCOUNT INT NR.
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1093268)
					ElseIf StringTable.ReadString(3426919).Contains(headerToken) And headerToken.Length > 2 Then
						'ITEM NR.
						table.Columns(colIndex).ColumnName = StringTable.ReadString(1093285)
					ElseIf StringTable.ReadString(3426970).Contains(headerToken) And headerToken.Length > 2 Then
						'FIXED UNIT PRICE
						table.Columns(colIndex).ColumnName = StringTable.ReadString(2785646)
					ElseIf StringTable.ReadString(3427021).Contains(headerToken) And headerToken.Length > 2 Then
						'VARIABLE UNIT PRICE
						table.Columns(colIndex).ColumnName = StringTable.ReadString(2785614)
					ElseIf StringTable.ReadString(3427064).Contains(headerToken) And headerToken.Length > 2 Then
						'FIXED UNIT COST
						table.Columns(colIndex).ColumnName = StringTable.ReadString(2785631)
					ElseIf StringTable.ReadString(889603).Contains(headerToken) And headerToken.Length > 2 Then
						'EXTENDED UNITPRICE
						table.Columns(colIndex).ColumnName = StringTable.ReadString(888720)
					ElseIf StringTable.ReadString(889694).Contains(headerToken) And headerToken.Length > 2 Then
						'PURCHASE ORDER NUMBER
						table.Columns(colIndex).ColumnName = StringTable.ReadString(888739)
					ElseIf StringTable.ReadString(889785).Contains(headerToken) And headerToken.Length > 2 Then
						'VENDOR ITEM NUMBER FOR STOCKED ITEMS
						table.Columns(colIndex).ColumnName = StringTable.ReadString(888758)
					ElseIf StringTable.ReadString(889876).Contains(headerToken) And headerToken.Length > 2 Then
						table.Columns(colIndex).ColumnName = StringTable.ReadString(888777)
					ElseIf StringTable.ReadString(889967).Contains(headerToken) And headerToken.Length > 2 Then
						table.Columns(colIndex).ColumnName = StringTable.ReadString(888796)
					End If
				Next

				If table.Columns.IndexOf(StringTable.ReadString(787226)) = -1 Then
					DictionaryAddIn.ShowMessage(StringTable.ReadString(3427109), StringTable.ReadString(3427279), 0, 16, "", Nothing, StringTable.ReadString(12546))
					Exit Sub
				End If

				'Controleren of kolommen overeenkomen in het bestand, zo niet kolom aanmaken (zodat geen fout)
				For colIndex = 0 To columnNames.Length - 1
					If table.Columns.IndexOf(columnNames(colIndex)) = -1 Then
						table.Columns.Add(columnNames(colIndex))
					End If
				Next


				'Oorspronkelijk doel: Part 0- Delete table if exists
				sql = StringTable.ReadString(890561)
				sql &= StringTable.ReadString(3427316)

				sql &= StringTable.ReadString(3427492)

				insertHeader = StringTable.ReadString(3429096)

				For colIndex = 0 To columnNames.Length - 1
					insertHeader &= columnNames(colIndex).ToString.Trim & StringTable.ReadString(798982)
				Next
				insertHeader = Mid(insertHeader, 1, Len(insertHeader) - 2) & StringTable.ReadString(892211)

				'Vullen met inhoud.
				'In elke loop de insert part aanmaken voor de rij. Per ronde een rij
				For rowIndex As Integer = 1 To table.Rows.Count - 1
					sql &= insertHeader
					'For elk kolom per rij
					For colIndex = 0 To columnNames.Length - 1
						If columnKinds(colIndex) = StringTable.ReadString(107892) Then
							sql = sql + LookupHandlers.FormatAmount2(table.Rows(rowIndex).Item(columnNames(colIndex)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
						ElseIf columnKinds(colIndex) = StringTable.ReadString(107705) Then
							'DATE+LINKS
							sql &= If(table.Rows(rowIndex).Item(columnNames(colIndex)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(table.Rows(rowIndex).Item(columnNames(colIndex)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
						ElseIf columnKinds(colIndex) = StringTable.ReadString(95057) Then
							'REST+LINKS
							sql &= LookupHandlers.FormatQuotedSegment(table.Rows(rowIndex).Item(columnNames(colIndex)).ToString.Trim, columnLengths(colIndex), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
						Else
							sql &= If(table.Rows(rowIndex).Item(columnNames(colIndex)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(table.Rows(rowIndex).Item(columnNames(colIndex)).ToString.Trim, columnLengths(colIndex), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
						End If
					Next
					sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
				Next

				sql &= StringTable.ReadString(3429151).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
				sql &= StringTable.ReadString(3450571)

				sql &= StringTable.ReadString(910160)

				Dim resultBefore, resultSetup, rowsAffected As Integer

				cmd.Connection = DictionaryAddIn.Connection
				cmd.CommandText = StringTable.ReadString(910211)
				resultBefore = cmd.ExecuteNonQuery

				cmd.CommandText = StringTable.ReadString(910425)
				resultSetup = cmd.ExecuteNonQuery

				'PART 1- FILL TABLE
				cmd.Connection = DictionaryAddIn.Connection
				cmd.CommandType = CommandType.Text
				cmd.CommandText = sql
				cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
				cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
				cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
				DictionaryAddIn.BypassTriggers = True
				Dim outputMessage As String
				Try
					rowsAffected = cmd.ExecuteNonQuery()
					outputMessage = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
				Finally
					DictionaryAddIn.BypassTriggers = False
					cmd.CommandText = StringTable.ReadString(910211)
					resultBefore = cmd.ExecuteNonQuery
				End Try

				DictionaryAddIn.ShowMessage(outputMessage.Trim, StringTable.ReadString(3450725), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

				Clipboard.Clear()
			Catch ex As Exception
				DictionaryAddIn.BypassTriggers = False
				DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3427279), 0, 16, "", Color.Red, StringTable.ReadString(12546))
			End Try
		End If

	End Sub

#End Region
End Class
End Namespace
