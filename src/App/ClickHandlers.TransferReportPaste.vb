Imports System.Data.SqlClient

Namespace App
	Partial Friend Class ClickHandlers

		Public Shared Sub ExportTransferReport(ByVal sender As Object, ByVal e As EventArgs)
			Dim reportText As String
			Dim command As System.Data.SqlClient.SqlCommand
			Dim sql, fieldValue As String
			Dim reader As System.Data.SqlClient.SqlDataReader
			Dim outputMessage, fromLocation, token As String
			Dim importTable As New DataTable
			command = New System.Data.SqlClient.SqlCommand
			If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
				DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, System.Drawing.Color.Red, StringTable.ReadString(12546))
				Exit Sub
			End If
			If Not LookupHandlers.PasteClipboardIntoTable(importTable) Then
				If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1059094), StringTable.ReadString(1059334), 0, 4, 16) = 6 Then
					ClipboardReporter.ShowReport()
					Exit Sub
				End If
			Else
				If DictionaryAddIn.IsBusy Then
					DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
					Exit Sub
				End If
				If DictionaryAddIn.IsProcessing Then
					DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
					Exit Sub
				End If
				If DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString.Trim = "" Then
					DictionaryAddIn.ShowMessage(StringTable.ReadString(1059377), StringTable.ReadString(1059533), 0, 0, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
					Exit Sub
				End If
				If DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString.Trim = "" Then
					DictionaryAddIn.ShowMessage(StringTable.ReadString(1059588), StringTable.ReadString(1059533), 0, 0, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
					Exit Sub
				End If

				Try
					sql = StringTable.ReadString(1059740) & Replace(DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString.Trim, "'", "''") & StringTable.ReadString(121241)
					command.Connection = DictionaryAddIn.Connection
					command.CommandType = CommandType.Text
					command.CommandText = sql
					command.CommandTimeout = 60
					reader = command.ExecuteReader()
					reader.Read()
					If reader.HasRows Then
						reader.Close()
						DictionaryAddIn.ShowMessage(StringTable.ReadString(1059825), StringTable.ReadString(1059533), 0, 0, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
						Exit Sub
					End If
					reader.Close()

					Dim columnNames(15) As String
					Dim columnLengths(15) As Integer
					Dim columnTypes(15) As String

					columnNames(0) = StringTable.ReadString(787124)
					columnNames(1) = StringTable.ReadString(1053827)
					columnNames(2) = StringTable.ReadString(915880)
					columnNames(3) = StringTable.ReadString(1059936)
					columnNames(4) = StringTable.ReadString(1059957)
					columnNames(5) = StringTable.ReadString(1059976)
					columnNames(6) = StringTable.ReadString(1059997)
					columnNames(7) = StringTable.ReadString(1060032)
					columnNames(8) = StringTable.ReadString(1060057)
					columnNames(9) = StringTable.ReadString(1060080)
					columnNames(10) = StringTable.ReadString(787909)
					columnNames(11) = StringTable.ReadString(787924)
					columnNames(12) = StringTable.ReadString(787175)
					columnNames(13) = StringTable.ReadString(1060101)
					columnNames(14) = StringTable.ReadString(915847)
					columnNames(15) = StringTable.ReadString(1060134)


					columnTypes(0) = StringTable.ReadString(95057)
					columnTypes(1) = StringTable.ReadString(95057)
					columnTypes(2) = StringTable.ReadString(95057)
					columnTypes(3) = StringTable.ReadString(107892)
					columnTypes(4) = StringTable.ReadString(107892)
					columnTypes(5) = StringTable.ReadString(107892)
					columnTypes(6) = StringTable.ReadString(95057)
					columnTypes(7) = StringTable.ReadString(95057)
					columnTypes(8) = StringTable.ReadString(95057)
					columnTypes(9) = StringTable.ReadString(95057)
					columnTypes(10) = StringTable.ReadString(95057)
					columnTypes(11) = StringTable.ReadString(95057)
					columnTypes(12) = StringTable.ReadString(95057)
					columnTypes(13) = StringTable.ReadString(107892)
					columnTypes(14) = StringTable.ReadString(95057)
					columnTypes(15) = StringTable.ReadString(95057)

					columnLengths(0) = 31
					columnLengths(1) = 15
					columnLengths(2) = 9
					columnLengths(3) = 9
					columnLengths(4) = 9
					columnLengths(5) = 9
					columnLengths(6) = 15
					columnLengths(7) = 11
					columnLengths(8) = 11
					columnLengths(9) = 11
					columnLengths(10) = 15
					columnLengths(11) = 15
					columnLengths(12) = 21
					columnLengths(13) = 1
					columnLengths(14) = 75
					columnLengths(15) = 75


					Dim i As Integer
					For i = 0 To importTable.Columns.Count - 1
						token = LookupHandlers.ExtractAlphanumericToken(importTable.Rows(0)(i).ToString)
						If StringTable.ReadString(1060179).Contains(token) = True And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(787124)
						ElseIf StringTable.ReadString(1060248).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1053827)
						ElseIf StringTable.ReadString(1060317).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(915880)
						ElseIf StringTable.ReadString(1060366).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1059936)
						ElseIf StringTable.ReadString(1060483).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1059976)
						ElseIf StringTable.ReadString(1060574).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1059957)
						ElseIf StringTable.ReadString(1060667).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1059997)
						ElseIf StringTable.ReadString(1060760).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1060032)
						ElseIf StringTable.ReadString(1060833).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1060057)
						ElseIf StringTable.ReadString(1060900).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1060080)
						ElseIf StringTable.ReadString(1060961).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(787909)
						ElseIf StringTable.ReadString(1060980).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(787924)
						ElseIf StringTable.ReadString(1060995).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1060101)
						ElseIf StringTable.ReadString(1061084).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(915847)
						ElseIf StringTable.ReadString(1061226).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(1060134)
						ElseIf StringTable.ReadString(1061364).Contains(token) And token.Length > 2 Then
							importTable.Columns(i).ColumnName = StringTable.ReadString(787175)
						End If
					Next

					fromLocation = DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString.Trim
					Dim intransitLocation As String = DictionaryAddIn.TransferEntryWindow.IntransitLocation.Value.ToString.Trim
					Dim locationCode As String = DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString.Trim
					If importTable.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(1059936)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(1060032)) = -1 And fromLocation.ToString.Trim = "" Or importTable.Columns.IndexOf(StringTable.ReadString(1060080)) = -1 And locationCode.ToString.Trim = "" Or importTable.Columns.IndexOf(StringTable.ReadString(1059936)) = -1 And locationCode.ToString.Trim = "" Then
						DictionaryAddIn.ShowMessage(StringTable.ReadString(1061463), StringTable.ReadString(1061663), 0, 16, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
						Exit Sub
					End If
					'*************** Case Cost *************
					If DictionaryAddIn.CheckSchemaInstalled() And (importTable.Columns.IndexOf(StringTable.ReadString(787909)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(787924)) = -1) Then
						DictionaryAddIn.ShowMessage(StringTable.ReadString(1061708), StringTable.ReadString(1061663), 0, 16, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
						Exit Sub
					End If
					For i = 0 To columnNames.Length - 1
						If importTable.Columns.IndexOf(columnNames(i)) = -1 Then
							importTable.Columns.Add(columnNames(i))
						End If
					Next

					'*************First Delete the Received row, row(0)******************
					command.Connection = DictionaryAddIn.Connection
					command.CommandTimeout = DictionaryAddIn.SqlCommandTimeout
					command.CommandType = System.Data.CommandType.Text
					importTable.Rows(0).Delete()

					Dim rowIndex As Integer
					For rowIndex = 0 To importTable.Rows.Count - 1
						For i = 0 To columnNames.Length - 1
							'== get field value 
							fieldValue = importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim

							If columnNames(i) = StringTable.ReadString(1060032) And (fieldValue.Trim = "") Then
								importTable.Rows(rowIndex)(columnNames(i)) = fromLocation.Trim
							End If
							If columnNames(i) = StringTable.ReadString(1060057) And (fieldValue.Trim = "") Then
								importTable.Rows(rowIndex)(columnNames(i)) = intransitLocation.Trim
							End If
							If columnNames(i) = StringTable.ReadString(1060080) And (fieldValue.Trim = "") Then
								importTable.Rows(rowIndex)(columnNames(i)) = locationCode.Trim
							End If
							If columnNames(i) = StringTable.ReadString(915880) And (fieldValue.Trim = "") Then
								importTable.Rows(rowIndex)(columnNames(i)) = ""
							End If
							If columnNames(i) = StringTable.ReadString(1059936) And IsNumeric(fieldValue) = False Then
								importTable.Rows(rowIndex)(columnNames(i)) = StringTable.ReadString(13378)
							End If
						Next
					Next


					sql = StringTable.ReadString(1061910)

					sql += StringTable.ReadString(1062076)
					sql += StringTable.ReadString(1062264)
					sql += StringTable.ReadString(1063538)

					For rowIndex = 0 To importTable.Rows.Count - 1
						sql += StringTable.ReadString(1063573)

						For i = 0 To columnNames.Length - 1
							sql += columnNames(i).ToString.Trim & StringTable.ReadString(798982)
						Next

						sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(892211)

						For i = 0 To columnNames.Length - 1
							If columnTypes(i) = StringTable.ReadString(107892) Then
								fieldValue = LookupHandlers.FormatAmount2(importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim, StringTable.ReadString(841564), 2)
							ElseIf columnTypes(i) = StringTable.ReadString(107705) Then
								If importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim = "" Then
									fieldValue = StringTable.ReadString(841564)
								Else
									fieldValue = StringTable.ReadString(928979) & LookupHandlers.FormatDate(importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)
								End If

							ElseIf columnTypes(i) = StringTable.ReadString(95057) Then

								If importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim = "" Then
									fieldValue = StringTable.ReadString(841564)
								Else
									fieldValue = LookupHandlers.FormatQuotedSegment(importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim, columnLengths(i), "")
								End If

							Else

								If importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim = "" Then
									fieldValue = StringTable.ReadString(841564)
								Else
									fieldValue = LookupHandlers.ExtractLeadingSegment(importTable.Rows(rowIndex)(columnNames(i)).ToString.Trim, columnLengths(i), "")
								End If
							End If
							If columnNames(i) = StringTable.ReadString(1060032) And (fieldValue.ToString.Trim = "" Or fieldValue.ToString.Trim = StringTable.ReadString(841564)) Then
								importTable.Rows(rowIndex)(columnNames(i)) = fromLocation.Trim
							End If
							If columnNames(i) = StringTable.ReadString(1060057) And (fieldValue.ToString.Trim = "" Or fieldValue.ToString.Trim = StringTable.ReadString(841564)) Then
								importTable.Rows(rowIndex)(columnNames(i)) = intransitLocation.Trim
							End If
							If columnNames(i) = StringTable.ReadString(1060080) And (fieldValue.ToString.Trim = "" Or fieldValue.ToString.Trim = StringTable.ReadString(841564)) Then
								importTable.Rows(rowIndex)(columnNames(i)) = locationCode.Trim
							End If
							If columnNames(i) = StringTable.ReadString(915880) And (fieldValue.ToString.Trim = "" Or fieldValue.ToString.Trim = StringTable.ReadString(841564)) Then
								importTable.Rows(rowIndex)(columnNames(i)) = ""
							End If

							If columnNames(i) = StringTable.ReadString(1059936) And IsNumeric(fieldValue) = False Then
								importTable.Rows(rowIndex)(columnNames(i)) = StringTable.ReadString(13378)
							End If
							If fieldValue = StringTable.ReadString(841564) Then
								sql += fieldValue & StringTable.ReadString(798982)
							ElseIf columnTypes(i) = StringTable.ReadString(107892) Then
								sql += fieldValue & StringTable.ReadString(798982)
							ElseIf columnTypes(i) = StringTable.ReadString(107705) Then
								sql += fieldValue & StringTable.ReadString(798982)
							ElseIf columnTypes(i) = StringTable.ReadString(95057) Then
								sql += fieldValue & StringTable.ReadString(798982)
							Else
								sql += StringTable.ReadString(18808) & fieldValue & StringTable.ReadString(827095)
							End If
						Next
						sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
					Next

					sql += StringTable.ReadString(1063644)
					sql += StringTable.ReadString(1063663)
					sql += StringTable.ReadString(1063690)
					sql += StringTable.ReadString(1063924)
					sql += StringTable.ReadString(96495)
					sql += StringTable.ReadString(1063947).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) + StringTable.ReadString(87886)
					sql += StringTable.ReadString(1083509)
					sql += StringTable.ReadString(910160)

					command.Connection = DictionaryAddIn.Connection
					command.CommandType = System.Data.CommandType.Text
					command.CommandText = sql

					Dim fromLocationParameter As SqlParameter = command.Parameters.Add(StringTable.ReadString(1083695), SqlDbType.VarChar, 11)
					command.Parameters(StringTable.ReadString(1083695)).Direction = ParameterDirection.Input
					command.Parameters(StringTable.ReadString(1083695)).Value = fromLocation
					command.Parameters.Add(StringTable.ReadString(1083734), SqlDbType.VarChar, 11)
					command.Parameters(StringTable.ReadString(1083734)).Direction = ParameterDirection.Input
					command.Parameters(StringTable.ReadString(1083734)).Value = locationCode

					Dim messageParameter As SqlParameter = command.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
					command.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
					DictionaryAddIn.WriteSessionLog(StringTable.ReadString(1083769), StringTable.ReadString(1083788), "", "")

					Dim affectedRows As Integer = command.ExecuteNonQuery()

					outputMessage = command.Parameters(StringTable.ReadString(912677)).Value.ToString.Trim
					If outputMessage <> "" Then
						DictionaryAddIn.ShowMessage(outputMessage, StringTable.ReadString(1083833), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
						Exit Sub
					End If

					reportText = ""
					reportText += StringTable.ReadString(1083904)
					reportText += StringTable.ReadString(1084098)
					reportText += StringTable.ReadString(1084300)

					reportText += StringTable.ReadString(1084403)
					reportText += StringTable.ReadString(1084098)

					Dim lineNumber As Integer = 1
					For Each row As Object In importTable.Rows
						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1084541)

						If row(StringTable.ReadString(787124)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1084695) + row(StringTable.ReadString(787124)).ToString.Trim + StringTable.ReadString(1056540)
						End If

						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1084820)
						If row(StringTable.ReadString(1053827)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1084943) + row(StringTable.ReadString(1053827)).ToString.Trim + StringTable.ReadString(1056540)
						End If

						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1085068)
						If row(StringTable.ReadString(915880)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1085181) + row(StringTable.ReadString(915880)).ToString.Trim + StringTable.ReadString(1056540)
						End If


						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1085296)
						If row(StringTable.ReadString(1059936)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1085432) + row(StringTable.ReadString(1059936)).ToString.Trim + StringTable.ReadString(1056540)
						End If

						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1085570)
						If row(StringTable.ReadString(1059957)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1085697) + row(StringTable.ReadString(1059957)).ToString.Trim + StringTable.ReadString(1056540)
						End If

						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1085827)
						If row(StringTable.ReadString(1059997)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1085969) + row(StringTable.ReadString(1059997)).ToString.Trim + StringTable.ReadString(1056540)
						End If

						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1086113)
						If row(StringTable.ReadString(1060032)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1086259) + row(StringTable.ReadString(1060032)).ToString.Trim + StringTable.ReadString(1056540)
						End If

						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1086407)
						If row(StringTable.ReadString(1060057)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1086545) + row(StringTable.ReadString(1060057)).ToString.Trim + StringTable.ReadString(1056540)
						End If


						reportText += StringTable.ReadString(1084510) & lineNumber.ToString & StringTable.ReadString(1086685)
						If row(StringTable.ReadString(1060080)).ToString.Trim <> "" Then
							reportText += StringTable.ReadString(1084664) & lineNumber.ToString & StringTable.ReadString(1086827) + row(StringTable.ReadString(1060080)).ToString.Trim + StringTable.ReadString(1056540)
						End If

						If DictionaryAddIn.CheckSchemaInstalled() Then
							sql = StringTable.ReadString(1086971) & Replace(LookupHandlers.ExtractLeadingSegment(RTrim(row(StringTable.ReadString(787124))), -1, ""), "'", "''") & StringTable.ReadString(121241)
							command.Connection = DictionaryAddIn.Connection
							command.CommandType = CommandType.Text
							command.CommandText = sql

							Dim iquote As Integer
							reader = command.ExecuteReader()
							If reader.Read() Then
								iquote = CInt(reader(0))
							End If
							reader.Close()
							If iquote = 1 Then
								reportText += StringTable.ReadString(1087066)
								reportText += StringTable.ReadString(1087264)
								reportText += StringTable.ReadString(1087335)
								reportText += StringTable.ReadString(1087410)
								reportText += StringTable.ReadString(1087620)
								reportText += StringTable.ReadString(1087834)
								reportText += StringTable.ReadString(1087913)

								reportText += StringTable.ReadString(1087996) + row(StringTable.ReadString(787909)).ToString.Trim + StringTable.ReadString(1056540)
								reportText += StringTable.ReadString(1088063)

								reportText += StringTable.ReadString(1088124) + row(StringTable.ReadString(787924)).ToString.Trim + StringTable.ReadString(1056540)
								reportText += StringTable.ReadString(1088187)

								reportText += StringTable.ReadString(1088252) + row(StringTable.ReadString(1059936)).ToString.Trim + StringTable.ReadString(1056540)

								reportText += StringTable.ReadString(1088319)
								reportText += StringTable.ReadString(1088386)
								reportText += StringTable.ReadString(1088457)
								reportText += StringTable.ReadString(1088520)
								reportText += StringTable.ReadString(1088587)
								reportText += StringTable.ReadString(1088587)
							End If

							If iquote = 2 Then
								reportText += StringTable.ReadString(1087066)
								reportText += StringTable.ReadString(1088785)
								reportText += StringTable.ReadString(1088943)
								reportText += StringTable.ReadString(1089018)
								reportText += StringTable.ReadString(1089097)
								reportText += StringTable.ReadString(1087834)
								reportText += StringTable.ReadString(1087913)
								reportText += StringTable.ReadString(1089293)
								reportText += StringTable.ReadString(1089368) + row(StringTable.ReadString(787175)).ToString.Trim + StringTable.ReadString(1056540)
								reportText += StringTable.ReadString(1089445)

								reportText += StringTable.ReadString(1089498) + row(StringTable.ReadString(787924)).ToString.Trim + StringTable.ReadString(1056540)

								reportText += StringTable.ReadString(1089553)
								reportText += StringTable.ReadString(1089687)
								reportText += StringTable.ReadString(1089762)
								reportText += StringTable.ReadString(1058249)
								reportText += StringTable.ReadString(1058308)
								reportText += StringTable.ReadString(1083904)
								reportText += StringTable.ReadString(1088587)
							End If

							If iquote = 3 Then
								reportText += StringTable.ReadString(1087066)
								reportText += StringTable.ReadString(1088943)
								reportText += StringTable.ReadString(1089018)
								reportText += StringTable.ReadString(1089841)
								reportText += StringTable.ReadString(1090051)
								reportText += StringTable.ReadString(1090126)
								reportText += StringTable.ReadString(1090205)
								reportText += StringTable.ReadString(1090343)
								reportText += StringTable.ReadString(1089841)
								reportText += StringTable.ReadString(1090388)
								reportText += StringTable.ReadString(1090449) + row(StringTable.ReadString(787175)).ToString.Trim + StringTable.ReadString(1056540)
								reportText += StringTable.ReadString(1090512)
								reportText += StringTable.ReadString(1088187)

								reportText += StringTable.ReadString(1090512)
								reportText += StringTable.ReadString(1088187)
								reportText += StringTable.ReadString(1089445)

								reportText += StringTable.ReadString(1089498) + row(StringTable.ReadString(787924)).ToString.Trim + StringTable.ReadString(1056540)

								reportText += StringTable.ReadString(1090569)
								reportText += StringTable.ReadString(1088319)
								reportText += StringTable.ReadString(1088386)
								reportText += StringTable.ReadString(1088457)
								reportText += StringTable.ReadString(1088520)
								reportText += StringTable.ReadString(1083904)
								reportText += StringTable.ReadString(1088587)
								reportText += StringTable.ReadString(1088587)
							End If

						End If
						reportText += StringTable.ReadString(1090699)
						If lineNumber Mod 4 = 0 Then
							reportText += StringTable.ReadString(1090820)
						End If
						lineNumber += 1
					Next
					reportText += StringTable.ReadString(1083904)


					If DictionaryAddIn.ShowErrorMessages Then
						DictionaryAddIn.ShowMessage(reportText, StringTable.ReadString(1090941), 0, 0, "", System.Drawing.Color.Empty, StringTable.ReadString(12546))
					Else
						LookupHandlers.ShowTextInExternalTool(reportText)
						System.Windows.Forms.Clipboard.Clear()
					End If
				Catch ex As Exception
					DictionaryAddIn.ShowMessage(StringTable.ReadString(1090990) + ex.Message, StringTable.ReadString(1091069), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
					Exit Sub

				End Try

			End If


		End Sub


	End Class
End Namespace
