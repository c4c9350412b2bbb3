Option Compare Text

Imports System.Data.SqlClient

Namespace Dynamics
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "tgpPaste"
    ''' <summary>
    ''' Pastes clipboard rows as customer item records. After the gate checks, row 0 of the pasted
    ''' table supplies header labels that rename columns to fixed target names, and any target
    ''' column still absent is added empty. Every row then becomes one INSERT in a single text
    ''' batch, which runs between semaphore set and clear commands. The identity read back from the
    ''' batch is shown in a success message, and every failure path ends in a CO_advMessage call
    ''' followed by Exit Sub or the Catch.
    ''' </summary>
    Public Shared Sub CO_CustomerItemPaste(ByVal e As Object, ByVal g As System.EventArgs)
        Dim v_Log_Number As String
        Dim v_DataTable As DataTable
        Dim column_count As Integer
        Dim v_ItemNmbrColumn As Boolean
        Dim v_ClassRcrdColumn As Boolean
        Dim v_ItemNumber As String
        Dim v_UOMColumn As Boolean
        Dim v_ItemDescColumn As Boolean
        Dim v_LastPrice As Boolean
        Dim v_IDColumn As Boolean
        Dim v_CustomerItem_sqlcommand As SqlCommand
        Dim v_SQLString As String
        Dim v_SqlParameter As String() 'stores the column order
        Dim v_SqlParameterFormat As Integer() 'stores the column Size
        Dim v_SqlColType As String() 'stores the column Data Type
        Dim row_count As Integer
        Dim v_Show_Error As System.Drawing.Color

        v_CustomerItem_sqlcommand = New SqlClient.SqlCommand

        ' Starts empty and is filled in place by CO_Clipboard2DataTable below; all later column
        ' renaming and row reading work on this one table.
        v_DataTable = New DataTable

        'Set the extended Template Version
        CO_TemplateExtended = True

        'Verify the Service Rights and Eligibility
        If CO_EnabledCopyPaste = CO_TRUE And CO_rFeatureCopyPaste = CO_TRUE Then
            ' Taken when both copy-paste flags equal CO_TRUE; the sub then stops before the
            ' clipboard is read.
            Dim v_Buy As Boolean = CO_advMessage(CO_CantFindTGP, CO_HeaderBuyNow, CO_FAILURE, CO_BUYNOW, CO_BuyNowMessage, Color.Red, CO_CLOSE)
            Exit Sub
        End If

        ' When the clipboard cannot be turned into a table, the template dialog is offered, and
        ' the customer items template is fetched only if the dialog returns CO_SUCCESS; the paste
        ' stops either way.
        If Not (CO_Clipboard2DataTable(v_DataTable)) Then
            If (CO_advTemplate(CO_StolenTemplate, CO_PleaseVerifyYourTGP, CO_FAILURE, CO_TEMPLATEGENERICSTUDENT, CO_TEMPLATE_IN_DEVELOPMENT) = CO_SUCCESS) Then
                CO_GetCustomerItemsTemplate()
            End If
            Exit Sub
        End If

        ' Disabled and free-version states end the paste before CO_sConnOpen is called, so no
        ' database work is attempted for them.
        If CO_DisabledTitaniumGP Then
            Dim v_Buy As Boolean = CO_advMessage(CO_NO_SERVICE_RIGHTS, CO_NO_SERVICE_RIGHTS_MESSAGE, CO_FAILURE, CO_BUYNOW, "", v_Show_Error, CO_CLOSE)
            Exit Sub
        ElseIf CO_FreeVersion Then
            CO_advMessage(CO_ENTERPRISE_MESSAGE, CO_NO_SERVICE_RIGHTS_MESSAGE, CO_FAILURE, CO_BUYNOW, "", v_Show_Error, CO_CLOSE)
            Exit Sub
        End If

        'Open SQL and Check that it is open
        CO_sConnOpen(CO_TRUE)

        'Verify the window is Not in a Change Mode
        If CO_tnCustomerWindow.IsChanged Then
            ' While CO_tnCustomerWindow reports IsChanged the paste stops; by this point the
            ' connection from CO_sConnOpen has already been opened.
            Dim v_Buy As Boolean = CO_advMessage(CO_GL_CHANGE_MODE_HEADER, CO_GL_CHANGE_MODE_MESSAGE, CO_FAILURE, CO_BUYNOW, "", v_Show_Error, CO_CLOSE)
            Exit Sub
        End If

        v_IDColumn = (CO_TRUE = CO_ID_COLUMN)
        v_ItemNmbrColumn = (CO_TRUE = CO_ITEM_NMBR_COLUMN)
        v_ClassRcrdColumn = (CO_TRUE = CO_CLASS_CODE_COLUMN)
        v_ItemDescColumn = (CO_TRUE = CO_ITEM_DESC_COLUMN)
        v_UOMColumn = (CO_TRUE = CO_UOM_COLUMN)
        v_LastPrice = (CO_TRUE = CO_LAST_PRICE_COLUMN)

        Try
            'attempt to paste a Customer Item
            ReDim v_SqlParameter(13)
            ' ReDim with upper bound 13 gives 14 slots (0 to 13). The three arrays are parallel:
            ' slot n holds the target column name, its type and its size, and the INSERT loops
            ' walk them together by index.
            ReDim v_SqlParameterFormat(13)
            ReDim v_SqlColType(13)

            'Set The Column Header Name
            v_SqlParameter(0) = CO_ID_MODIFIABLE_OBJECT
            ' This order fixes the column order of every generated INSERT, and the names also
            ' serve as the keys used to read each row's values from the table.
            v_SqlParameter(1) = CO_ITEM_NMBR_MODIFIABLE_OBJECT
            v_SqlParameter(2) = CO_LAST_PRICE_MODIFIABLE_OBJECT
            v_SqlParameter(3) = CO_CLASS_CODE_MODIFIABLE_OBJECT
            v_SqlParameter(4) = CO_ITEM_DESC_MODIFIABLE_OBJECT
            v_SqlParameter(5) = CO_UOM_MODIFIABLE_OBJECT
            v_SqlParameter(6) = CO_ITEM_CATEGORY_NMBR
            v_SqlParameter(7) = "COLUMN_08"
            v_SqlParameter(8) = "COLUMN_09"
            v_SqlParameter(9) = "COLUMN_10"
            v_SqlParameter(10) = "COLUMN_11"
            v_SqlParameter(11) = "COLUMN_12"
            v_SqlParameter(12) = "COLUMN_13"
            v_SqlParameter(13) = "COLUMN_14"

            'Set The Column Header DataTypes
            v_SqlColType(0) = CO_CHAR
            v_SqlColType(1) = CO_CHAR
            v_SqlColType(2) = CO_CHAR
            v_SqlColType(3) = CO_CHAR
            v_SqlColType(4) = CO_CHAR
            v_SqlColType(5) = CO_CHAR
            v_SqlColType(6) = CO_CHAR
            v_SqlColType(7) = CO_CHAR
            v_SqlColType(8) = CO_CHAR
            v_SqlColType(9) = CO_CHAR
            v_SqlColType(10) = CO_CHAR
            v_SqlColType(11) = CO_CHAR
            ' Only the last two slots take the date branch of the value switch below; the other
            ' twelve take the CO_CHAR branch.
            v_SqlColType(12) = CO_DATE
            v_SqlColType(13) = CO_DATE

            'Set The Column Header Size
            v_SqlParameterFormat(0) = 30
            ' For CO_CHAR slots this size is passed to CO_PrepString; the date branch does not
            ' read it.
            v_SqlParameterFormat(1) = 30
            v_SqlParameterFormat(2) = 30
            v_SqlParameterFormat(3) = 10
            v_SqlParameterFormat(4) = 30
            v_SqlParameterFormat(5) = 8
            v_SqlParameterFormat(6) = 3
            v_SqlParameterFormat(7) = 30
            v_SqlParameterFormat(8) = 30
            v_SqlParameterFormat(9) = 30
            v_SqlParameterFormat(10) = 30
            v_SqlParameterFormat(11) = 30
            v_SqlParameterFormat(12) = 30
            v_SqlParameterFormat(13) = 30

            ' Row 0 is treated as a header row: each of its cells is normalised by
            ' CO_FixColumnName and, if it matches one of the label lists, that table column is
            ' renamed. An empty table makes Rows.Item(0) throw, which lands in the Catch.
            For column_count = 0 To (-1 + v_DataTable.Columns.Count)

                'locate each column and change the column default
                v_ItemNumber = CO_FixColumnName(v_DataTable.Rows.Item(0).Item(column_count).ToString)

                ' String.Contains is a case-sensitive substring test on the whole comma list and
                ' is unaffected by Option Compare Text, so any fragment longer than two characters
                ' matches. For example, "UST" selects the ID column, while a bare "ID" (length 2)
                ' matches nothing. Branches are tried in order, so "DESCRIPTION" is caught by the
                ' price list through "LOTTO DESCRIPTION" before the description list is reached.
                If ("ID,IDENTIFIER,CUST_ID").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    ' If two headers map to the same target name, setting ColumnName raises a
                    ' DuplicateNameException, which the Catch reports.
                    v_DataTable.Columns.Item(column_count).ColumnName = CO_ID_MODIFIABLE_OBJECT
                ElseIf ("ITEM,ITEMNUMBER,ITEM NUMBER,ITEM#,ITEMNMBR,NUMBER,NMBR").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = CO_ITEM_NMBR_MODIFIABLE_OBJECT
                ElseIf ("UNITP,UNIT PRICE,LINEITEM,LOTTO,LOTTO DESCRIPTION,LOTTOKEN,LOTTOKEN DESCRIPTION").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = CO_LAST_PRICE_MODIFIABLE_OBJECT
                ElseIf ("DATE,PERIOD,DISTDATE,PERIODPOSTDATE").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = CO_CLASS_CODE_MODIFIABLE_OBJECT
                ElseIf ("NAME,ITEMDSC,DESCRIPTION,ITEM DESCRIPTION,DESC").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = CO_ITEM_DESC_MODIFIABLE_OBJECT
                ElseIf ("UOFM,UOM,UNITS").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = CO_UOM_MODIFIABLE_OBJECT
                ElseIf ("ITEMCAT,ITEM CAT,ITEM CATEGORY,ITEMCATEGORY").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = CO_ITEM_CATEGORY_NMBR
                ElseIf ("COLUMN_08").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = "COLUMN_08"
                ElseIf ("COLUMN_09").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = "COLUMN_09"
                ElseIf ("COLUMN_10").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = "COLUMN_10"
                ElseIf ("COLUMN_11").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = "COLUMN_11"
                ElseIf ("COLUMN_12").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = "COLUMN_12"
                ElseIf ("COLUMN_13").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = "COLUMN_13"
                ElseIf ("COLUMN_14").Contains(v_ItemNumber) And (v_ItemNumber.Length > 2) Then
                    v_DataTable.Columns.Item(column_count).ColumnName = "COLUMN_14"
                End If
            Next

            'locate an Account  change the column default
            If (v_DataTable.Columns.IndexOf(CO_ITEM_NMBR_MODIFIABLE_OBJECT) = -1) Or (v_DataTable.Columns.IndexOf(CO_ID_MODIFIABLE_OBJECT) = -1) Then
                ' Both the ID and item number columns are required; if either rename did not
                ' happen, this message is shown and nothing is written.
                Dim v_Buy As Boolean = CO_advMessage("Please verify that the first Row contains the Customer Id or the Item Number", CO_GL_CHANGE_MODE_MESSAGE, CO_FAILURE, CO_BUYNOW, "", v_Show_Error, CO_CLOSE)
                Exit Sub
            End If


            'add any unfound column
            For column_count = 0 To (-1 + v_SqlParameter.Length)
                ' Adding the missing target columns lets the INSERT loop read every name in
                ' v_SqlParameter from each row. The new cells are DBNull, whose ToString is an
                ' empty string. Columns left with other names are ignored.
                If v_DataTable.Columns.IndexOf(v_SqlParameter(column_count)) = -1 Then
                    Dim NewColumn As DataColumn = v_DataTable.Columns.Add(v_SqlParameter(column_count))
                End If
            Next


            ' The batch begins with the text in v_rFunctionSetSempahore and a line break, followed
            ' by the variable assignments; the INSERT statements are appended straight after them.
            v_SQLString = v_rFunctionSetSempahore
            v_SQLString = v_SQLString & CO_CRLF
            v_SQLString = v_SQLString & "@CustID = '', @CustNibr='',@CatNmbr=''"


            ' The loop starts at row 0, so the header row whose labels drove the renaming is also
            ' turned into an INSERT.
            For row_count = 0 To (-1 + v_DataTable.Rows.Count)

                v_SQLString = v_SQLString & "INSERT INTO CO_moCustomerItemNumber ("

                For column_count = 0 To (-1 + v_SqlParameter.Length)
                    v_SQLString = v_SQLString & v_SqlParameter(column_count).ToString.Trim & ","
                Next
                ' Mid keeps all but the last character, dropping the trailing comma: "A,B,"
                ' becomes "A,B" before ") VALUES (" is added.
                v_SQLString = Mid(v_SQLString, 1, Len(v_SQLString) - 1) & ") VALUES ("

                For column_count = 0 To (-1 + v_SqlParameter.Length)

                    Select Case v_SqlColType(column_count)
                        Case CO_MONEY
                            v_SQLString = v_SQLString + CO_PrepAmount(v_DataTable.Rows(row_count)(v_SqlParameter(column_count)).ToString.Trim, "", CO_CENTS) + ","

                        Case CO_DATE
                            ' An empty date adds nothing between the commas. A non-empty one is
                            ' formatted by CO_PrepDate, has each double quote doubled and is
                            ' wrapped in double quotes.
                            If (v_DataTable.Rows(row_count)(v_SqlParameter(column_count)).ToString.Trim = "") Then
                                v_SQLString = v_SQLString & "" & ","
                            Else
                                v_SQLString = v_SQLString & """" & CO_PrepDate(v_DataTable.Rows(row_count)(v_SqlParameter(column_count)).ToString.Trim, "").Replace("""", """""") & """" & ","
                            End If

                        Case CO_CHAR
                            ' The slot's size from v_SqlParameterFormat goes to CO_PrepString
                            ' along with the trimmed cell text, and the result is appended without
                            ' quotes being added here.
                            v_SQLString = v_SQLString & CO_PrepString(v_DataTable.Rows(row_count)(v_SqlParameter(column_count)).ToString.Trim, v_SqlParameterFormat(column_count), "") & ","

                        Case Else
                            If (v_DataTable.Rows(row_count)(v_SqlParameter(column_count)).ToString.Trim = "") Then
                                v_SQLString = v_SQLString & "" & ","
                            Else
                                ' Other types get CO_PrepSql output inside single quotes, or
                                ' nothing when the cell is empty.
                                v_SQLString = v_SQLString & "'" & CO_PrepSql(v_DataTable.Rows(row_count)(v_SqlParameter(column_count)).ToString.Trim, v_SqlParameterFormat(column_count), "") & "'" & ","
                            End If
                    End Select
                Next
                ' Applies the same trailing-comma trim as the column list, then closes this row's
                ' VALUES list.
                v_SQLString = Mid(v_SQLString, 1, Len(v_SQLString) - 1) & " )"
            Next

            v_SQLString = v_SQLString & CO_INSERT_CustomerItem
            v_SQLString = v_SQLString & CO_CRLF
            ' @@IDENTITY holds the last identity value created in the session, including by any
            ' trigger, after the inserts and the CO_INSERT_CustomerItem text have run.
            v_SQLString = v_SQLString & "SET @CO_LogNumber = @@IDENTITY"

            v_CustomerItem_sqlcommand.Connection = CO_sConn
            v_CustomerItem_sqlcommand.CommandType = CommandType.Text
            ' The semaphore is cleared before it is set, so a value left from an earlier run does
            ' not remain; the set runs as its own command before the batch.
            v_CustomerItem_sqlcommand.CommandText = CO_ClearSemaphore
            v_CustomerItem_sqlcommand.ExecuteNonQuery()
            v_CustomerItem_sqlcommand.CommandText = CO_SetSemaphore
            Dim v_SetSemaphore As Integer = v_CustomerItem_sqlcommand.ExecuteNonQuery()

            'Get the Log Number
            v_CustomerItem_sqlcommand.CommandText = v_SQLString
            ' The output parameter lets ExecuteNonQuery hand back the log number assigned at the
            ' end of the batch, and CO_TGPSQLTimeout replaces the default timeout for the whole
            ' batch.
            v_CustomerItem_sqlcommand.Parameters.Add(CO_LOGNUMBER, CO_INT2, 4)
            v_CustomerItem_sqlcommand.Parameters(CO_LOGNUMBER).Direction = ParameterDirection.Output
            v_CustomerItem_sqlcommand.CommandTimeout = CO_TGPSQLTimeout


            Dim v_MessageLabel As Integer = v_CustomerItem_sqlcommand.ExecuteNonQuery()
            ' An unset output value is DBNull, whose ToString gives an empty string, so the
            ' success message can show a blank log number.
            v_Log_Number = (v_CustomerItem_sqlcommand.Parameters(CO_LOGNUMBER).Value).ToString
            ' The same command object is reused to clear the semaphore once the batch has
            ' finished.
            v_CustomerItem_sqlcommand.CommandText = CO_ClearSemaphore

            Dim v_ClearSemaphore As Integer = v_CustomerItem_sqlcommand.ExecuteNonQuery
            Dim v_TGPGroupbonus As Boolean = CO_advMessage(v_Log_Number.Trim, CO_NEWTEMPLATE, CO_SUCCESS, CO_HEADER, "", Color.LimeGreen, CO_CLOSE)

        Catch ex As Exception
            ' Any exception from the renaming, the column adds or the SQL calls is shown by its
            ' message with the failure header; the sub then ends without rethrowing.
            Dim v_TGPNoBonus As Boolean = CO_advMessage(ex.Message, CO_PleaseVerifyYourTGP, CO_FAILURE, CO_HEADER, "", Color.Red, CO_CLOSE)
        End Try

    End Sub

#End Region


End Class
End Namespace
