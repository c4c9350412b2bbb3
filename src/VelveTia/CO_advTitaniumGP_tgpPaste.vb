' Takes tabular data from the clipboard and inserts it as Internet address records through one SQL
' batch run on the shared connection. Shared flags on CO_advTitaniumGP_TitaniumGP are checked
' first, and any of them can stop the paste with a message; when the clipboard yields no table, a
' template may be offered instead. Otherwise the pasted columns are renamed to the known field
' names by matching the text in the first row, and any missing field columns are added. One INSERT
' is then built with a VALUES tuple per row, followed by three procedure fragments. That batch
' runs between the delete-table and create-table statements and a final delete-table, and its
' output parameter becomes the result message.
Namespace VelveTia
Partial Public Class CO_advTitaniumGP_tgpPaste
    ''' <summary>
    ''' Has the sender and event-args shape of an event handler but reads neither argument; all
    ''' input comes from the clipboard and shared state.
    ''' </summary>
    Public Shared Sub CO_InternetAddressPaste(ByVal e As Object, ByVal g As System.EventArgs)
        Dim co_Cmd As New SqlClient.SqlCommand
        Dim co_Dt As New DataTable
        Dim co_TableName As String
        Dim co_RecordKey As String
        Dim i As Integer
        Dim j As Integer
        Dim co_Sql As String
        Dim co_SqlTop As String

        ' Reset on every call, before any check can exit, so the flag is false even when the paste
        ' is refused.
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False

        ' When both copy-paste flags are set, the paste is refused with a red message and nothing
        ' is read from the clipboard.
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = True And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("v11.0258", CT_CopyPasteTitle, WINDOW_Internet_Address, RES_Paste,
                CT_TransactionTypeName, System.Drawing.Color.Red)

            Exit Sub
        End If

        ' CO_Clipboard2DataTable fills co_Dt and reports whether it could. On failure the user may
        ' be sent to the template, but no insert is attempted either way.
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(co_Dt) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("v10.8513", "v10.8515", TABLE_Internet_Address, RES_Paste) = CT_TemplateOn Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetInternetAddressTemplate()
            End If

            Exit Sub

        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(("v10.8709a"), CT_TitaniumGPTitle, WINDOW_Internet_Address, RES_Paste, "")
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(("v10.8873"), CT_TitaniumGPTitle, WINDOW_Internet_Address, RES_Paste, "")
        Else
            ' The connection is opened before the unsaved-changes check, so that early exit
            ' happens with the connection already open.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

            ' Pasting is refused while the Internet address window holds unsaved edits.
            If CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.IsChanged = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(("v10.8909"), CT_AdvTitleExcel, WINDOW_Internet_Address, RES_Paste, "")

                Exit Sub
            End If

            Try
                ' Three parallel arrays describe each target field at the same index: its column
                ' name, a type tag that picks the value formatting, and the maximum length passed
                ' to CO_PrepString or CO_PrepSql.
                Dim co_ColName(TABLE_Internet_Address_size) As String
                Dim co_ColType(TABLE_Internet_Address_size) As String
                Dim co_ColCount(TABLE_Internet_Address_size) As Integer

                co_ColName(0) = FIELD_Group
                co_ColName(1) = FIELD_Code
                co_ColName(2) = FIELD_Address_ID
                co_ColName(3) = FIELD_Address_Description
                co_ColName(4) = FIELD_Address_1
                co_ColName(5) = FIELD_Address_2
                co_ColName(6) = FIELD_Address_3
                co_ColName(7) = FIELD_City
                co_ColName(8) = FIELD_State
                co_ColName(9) = FIELD_ZIP_Code
                co_ColName(10) = FIELD_Country
                co_ColName(11) = FIELD_Telephone_1
                co_ColName(12) = FIELD_Telephone_2
                co_ColName(13) = FIELD_Telephone_3
                co_ColName(14) = FIELD_Fax
                co_ColName(15) = FIELD_Type_2
                co_ColName(16) = FIELD_Default_1
                co_ColName(17) = FIELD_Default_2
                co_ColName(18) = FIELD_BIN
                co_ColName(19) = FIELD_Extra_1
                co_ColName(20) = FIELD_Extra_2

                ' Every field is tagged "STRING", so each value normally goes through the
                ' CO_PrepString branch below.
                co_ColType(0) = "STRING"
                co_ColType(1) = "STRING"
                co_ColType(2) = "STRING"
                co_ColType(3) = "STRING"
                co_ColType(4) = "STRING"
                co_ColType(5) = "STRING"
                co_ColType(6) = "STRING"
                co_ColType(7) = "STRING"
                co_ColType(8) = "STRING"
                co_ColType(9) = "STRING"
                co_ColType(10) = "STRING"
                co_ColType(11) = "STRING"
                co_ColType(12) = "STRING"
                co_ColType(13) = "STRING"
                co_ColType(14) = "STRING"
                co_ColType(15) = "STRING"
                co_ColType(16) = "STRING"
                co_ColType(17) = "STRING"
                co_ColType(18) = "STRING"
                co_ColType(19) = "STRING"
                co_ColType(20) = "STRING"

                co_ColCount(0) = LEN_Group
                co_ColCount(1) = LEN_Code
                co_ColCount(2) = LEN_Address_ID
                co_ColCount(3) = LEN_Address_Description
                co_ColCount(4) = LEN_Address_1
                co_ColCount(5) = LEN_Address_2
                co_ColCount(6) = LEN_Address_3
                co_ColCount(7) = LEN_City
                co_ColCount(8) = LEN_State
                co_ColCount(9) = LEN_ZIP_Code
                co_ColCount(10) = LEN_Country
                co_ColCount(11) = LEN_Telephone_1
                co_ColCount(12) = LEN_Telephone_2
                co_ColCount(13) = LEN_Telephone_3
                co_ColCount(14) = LEN_Fax
                co_ColCount(15) = LEN_Type_2
                co_ColCount(16) = LEN_Default_1
                co_ColCount(17) = LEN_Default_2
                co_ColCount(18) = LEN_BIN
                co_ColCount(19) = LEN_Extra_1
                co_ColCount(20) = LEN_Extra_2

                ' Row 0 is read as the header. Each cell is normalised by CO_FixColumnName and
                ' tested against each field's name set in turn. The first match renames the
                ' column, and only names longer than TABLE_Shortest can match. A column whose
                ' header matches nothing keeps its original name and is never read by the insert
                ' loop. If two headers map to the same field, the second rename throws
                ' DuplicateNameException, which the Catch below reports.
                For i = 0 To co_Dt.Columns.Count - 1
                    co_TableName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(co_Dt.Rows(0)(i).ToString)
                    If defGP_tnInternet_Address_Group.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Group
                    ElseIf defGP_tnInternet_Address_Code.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Code
                    ElseIf defGP_tnInternet_Address_Address_ID.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Address_ID
                    ElseIf defGP_tnInternet_Address_Address_Description.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Address_Description
                    ElseIf defGP_tnInternet_Address_Address_1.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Address_1
                    ElseIf defGP_tnInternet_Address_Address_2.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Address_2
                    ElseIf defGP_tnInternet_Address_Address_3.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Address_3
                    ElseIf defGP_tnInternet_Address_City.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_City
                    ElseIf defGP_tnInternet_Address_State.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_State
                    ElseIf defGP_tnInternet_Address_ZIP_Code.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_ZIP_Code
                    ElseIf defGP_tnInternet_Address_Country.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Country
                    ElseIf defGP_tnInternet_Address_Telephone_1.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Telephone_1
                    ElseIf defGP_tnInternet_Address_Telephone_2.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Telephone_2
                    ElseIf defGP_tnInternet_Address_Telephone_3.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Telephone_3
                    ElseIf defGP_tnInternet_Address_Fax.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Fax
                    ElseIf defGP_tnInternet_Address_Type_2.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Type_2
                    ElseIf defGP_tnInternet_Address_Default_1.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Default_1
                    ElseIf defGP_tnInternet_Address_Default_2.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Default_2
                    ElseIf defGP_tnInternet_Address_BIN.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_BIN
                    ElseIf defGP_tnInternet_Address_Extra_1.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Extra_1
                    ElseIf defGP_tnInternet_Address_Extra_2.Contains(co_TableName) = True And co_TableName.Length > TABLE_Shortest Then
                        co_Dt.Columns(i).ColumnName = FIELD_Extra_2
                    End If

                Next

                ' Next make sure there is a column for each field
                For i = 0 To co_ColName.Length - 2
                    If co_Dt.Columns.IndexOf(co_ColName(i)) = -1 Then
                        co_Dt.Columns.Add(co_ColName(i))
                    End If
                Next

                ' Stops with a message unless the table has both a Group and a Code column.
                If co_Dt.Columns.IndexOf(FIELD_Group) = -1 Or co_Dt.Columns.IndexOf(FIELD_Code) = -1 Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(("v11.0481"), CT_ExcelTitle, WINDOW_Internet_Address, RES_Paste, "")

                    Exit Sub
                End If

                ' The statement starts with the insert keyword constant, INTO and the target table
                ' name; co_SqlTop then holds the column list shared by every row.
                co_Sql = STR_Sql_Internet_Address_Insert

                co_Sql = co_Sql & STR_Sql_Into

                co_Sql = co_Sql & (TABLE_tnInternet_Address)

                co_SqlTop = STR_Sql_Open_Parenth

                ' The column list and each VALUES tuple both run over indices 0 to Length - 2, so
                ' the column count and value count in every tuple stay equal.
                For i = 0 To co_ColName.Length - 2
                    co_SqlTop = co_SqlTop & (co_ColName(i)).ToString.Trim & STR_Sql_Comma
                Next

                ' Each name is followed by a comma, so the trailing one is cut off before the
                ' VALUES keyword is added. With a one-character comma constant, "(A,B," becomes
                ' "(A,B".
                co_SqlTop = Mid(co_SqlTop, 1, Len(co_SqlTop) - 1) & STR_Sql_Values

                ' Each row from index 0 up to Count - 1 adds its own column list and one tuple of
                ' values to the same growing batch.
                For j = 0 To co_Dt.Rows.Count - 1

                    co_Sql = co_Sql & co_SqlTop

                    For i = 0 To co_ColName.Length - 2
                        ' The amount and date tags are tested before the "STRING" tag. If either
                        ' constant held that same text, its branch would take every field instead
                        ' of CO_PrepString.
                        If co_ColType(i) = CT_TypeAmount Then
                            co_Sql = co_Sql + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(co_Dt.Rows(j)(co_ColName(i)).ToString.Trim, STR_Sql_Null, CT_AmountDecimals) + STR_Sql_Comma
                        ElseIf co_ColType(i) = CT_TypeDate Then
                            ' A blank date becomes the SQL null constant. Otherwise the value is
                            ' reformatted by CO_PrepDate and wrapped in the date delimiters.
                            co_Sql = co_Sql & If(co_Dt.Rows(j)(co_ColName(i)).ToString.Trim = "", STR_Sql_Null, STR_Sql_Date_Open & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(co_Dt.Rows(j)(co_ColName(i)).ToString.Trim, STR_Date_Format) & STR_Sql_Date_Close) & STR_Sql_Comma
                        ElseIf co_ColType(i) = "STRING" Then
                            co_Sql = co_Sql & CO_advTitaniumGP_tgpFunctions.CO_PrepString(co_Dt.Rows(j)(co_ColName(i)).ToString.Trim, co_ColCount(i), STR_Sql_Null) & STR_Sql_Comma
                        Else
                            ' This fallback quotes the value itself and sends blanks as the null
                            ' constant, unlike the string branch, which passes blanks and the null
                            ' constant to CO_PrepString.
                            co_Sql = co_Sql & If(co_Dt.Rows(j)(co_ColName(i)).ToString.Trim = "", STR_Sql_Null, STR_Sql_Quote & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(co_Dt.Rows(j)(co_ColName(i)).ToString.Trim, co_ColCount(i), "") & STR_Sql_Quote) & STR_Sql_Comma
                        End If
                    Next

                    ' The same trim as the column list: the last comma of this row's values is
                    ' dropped before the closing parenthesis.
                    co_Sql = Mid(co_Sql, 1, Len(co_Sql) - 1) & STR_Sql_Close_Parenth

                Next

                ' The three procedure fragments come after all rows, so they run only once every
                ' insert in the batch has been sent.
                co_Sql = co_Sql & CO_Sql_Procedure_Internet_Address

                co_Sql = co_Sql & CO_Sql_Procedure_Internet_Address_Update

                co_Sql = co_Sql & CO_Sql_Procedure_Internet_Address_Return

                co_Cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

                ' The delete-table and create-table statements run as separate commands on the
                ' same connection before the main batch, so the batch runs against a freshly
                ' created table.
                co_Cmd.CommandText = CO_Sql_Delete_Table

                co_Cmd.ExecuteNonQuery()

                co_Cmd.CommandText = CO_Sql_Create_Table

                co_Cmd.ExecuteNonQuery()

                co_Cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

                co_Cmd.CommandType = CommandType.Text

                co_Cmd.CommandText = co_Sql

                ' The batch reports its result through this output parameter. Its value can be
                ' read only after ExecuteNonQuery returns.
                co_Cmd.Parameters.Add(CT_TitaniumGP, SqlDbType.VarChar, CT_TitaniumGP_size)
                co_Cmd.Parameters(CT_TitaniumGP).Direction = ParameterDirection.Output
                ' The whole paste is a single command, so its timeout limits the total time for
                ' every row.
                co_Cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLPasteTimeout

                co_Cmd.ExecuteNonQuery()

                ' The returned text is shown to the user in green as the outcome of the paste.
                co_RecordKey = co_Cmd.Parameters(CT_TitaniumGP).Value.ToString

                ' The delete-table statement runs again after the result has been read.
                co_Cmd.CommandText = CO_Sql_Delete_Table

                co_Cmd.ExecuteNonQuery()

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(co_RecordKey.Trim, CT_ExcelPasteTitle, WINDOW_Internet_Address, RES_Paste, "", System.Drawing.Color.LimeGreen)

                ' The clipboard is cleared only after a successful batch, so after any failure the
                ' same data can be pasted again.
                System.Windows.Forms.Clipboard.Clear()

            Catch ex As Exception
                ' Any exception from renaming, the table statements or the batch ends the paste
                ' with its message shown in red. The clipboard is left as it was, and the closing
                ' delete-table statement is skipped.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, CT_ExcelTitle, WINDOW_Internet_Address, RES_Paste, "", System.Drawing.Color.Red)
            End Try

        End If

    End Sub

End Class
End Namespace
