' Pastes clipboard rows into site and bin maintenance by building one SQL batch around
' taAddUpdateLocationSiteBin, with one statement per pasted row. CO_SiteBinMaintPaste reads the
' clipboard into a DataTable through CO_Clipboard2DataTable. It then checks feature, registration
' and window-state flags held in CO_advTitaniumGP_TitaniumGP, and renames the pasted columns to
' dictionary field names using the first row as headers. Each data row becomes a statement whose
' values are prepared by CO_advTitaniumGP_tgpFunctions helpers, and the batch runs on the shared
' connection CO_sConn after a begin command and a prepare command. The @pMessage output text is
' shown to the user, and any exception triggers a rollback of an open transaction.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Bridge
Imports System.Web.Services
Imports TGP = TGPResources

#End Region

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Site and Bin Paste"
    ''' <summary>
    ''' The signature fits an event handler, but e and g are never read. Any check that fails before
    ''' the Try leaves without building or running SQL.
    ''' </summary>
    Public Shared Sub CO_SiteBinMaintPaste(ByVal e As Object, ByVal g As System.EventArgs)

        ' l and m receive the affected-row counts returned by ExecuteNonQuery, while iRowCount and
        ' iColCount index the pasted DataTable.
        Dim l, iRowCount, iColCount, m As Integer
        Dim vLoc As String
        Dim vResult As String
        ' One command object is reused for the begin, prepare and batch commands, so the @pMessage
        ' output parameter is added to it only once, just before the batch runs.
        Dim cmdCommand As New SqlCommand
        Dim vSQLStr As String
        ' CO_Clipboard2DataTable fills this table, and its row CO_ZERO_ROW is read as the header
        ' row when the columns are renamed.
        Dim dtPaste As New DataTable
        ' The three arrays are parallel: the same Paste_SBM_* index gives a field's dictionary
        ' name, its type and its maximum length.
        Dim vSBMFieldLengths() As Integer
        Dim vSBMNames() As String
        Dim vSBMFieldTypes() As String

        '***************************************************************************************
        'Check for Template Extended
        '***************************************************************************************
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False

        'Check for Copy Paste Enabled
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = TRUE2 And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True Then
            ' Runs when both the CO_EnabledCopyPaste and CO_rFeatureCopyPaste flags hold; it shows
            ' a red message and leaves before the clipboard is read.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Utilities to import data are not available", _
            DictMessage(18219), Paste_Err_Msg38, TitaniumGP_Utilities2a_Msg14, Paste_Err_Msg39, System.Drawing.Color.Red) 'User does not have the appropriate role for Copy/Paste.
            Exit Sub
        End If
        '***************************************************************************************
        'Check for data on the clipboard - if Custom Template is enabled check for the template
        '***************************************************************************************
        If Not (CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dtPaste)) Then
            'check for custom paste
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("Templates File", "SITE AND BIN MAINTENANCE Template", Paste_Err_Msg2, Paste_Err_Msg3, TitaniumGP_InvDoc_Msg6) = FALSE1 Then
                '*************************************************************
                'Now we are going to check for the Custom Template
                'for SITE AND BIN MAINTENANCE Template
                '*************************************************************
                Call CO_advTitaniumGP_tgpPasteTemplates.CO_GetSiteBinMaintenanceTemplate()
                '*************************************************************
            End If
            ' Reached whether or not the template routine ran, so nothing is pasted when the
            ' clipboard gives no table.
            Exit Sub
        End If
        '***************************************************************************************
        'Check Registration
        '***************************************************************************************
        'Check for Disabled
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
            ' The registration checks come after the clipboard read, so a disabled or free install
            ' still runs CO_Clipboard2DataTable first.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(Paste_Msg_Disabled, Paste_Msg_Registration, Paste_Err_Msg4, Paste_Err_Msg5)
            Exit Sub
        End If
        'Check for Free Version Type
        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then ' BEGIN FREE VERSION
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(Paste_Msg_FreeVersion, Paste_Msg_Registration, Paste_Err_Msg6, Paste_Err_Msg7)
            Exit Sub
        End If ' END FREE VERSION
        '***************************************************************************************
        'Now we will insert the records
        '***************************************************************************************
        'Open connection if it isn't
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(TRUE2)
        'Check for the Window of Site and Bin Maint.
        If CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.IsChanged() = True Then
            ' A window that reports changes stops the paste before any SQL is built or any
            ' transaction is opened.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(DictMessage(114782), DictMessage(34199), Paste_Err_Msg8, TitaniumGP_InvDoc_Msg11)
            Exit Sub
        End If
        '***************************************************************************************
        'Begining the copy paste process
        '***************************************************************************************
        Try
            '***************************************************************************************
            'Creating the field lists for Site and Bin Maintenance
            '***************************************************************************************
            ReDim vSBMNames(Paste_UB_SBMNames)
            ' Each array is sized by its own upper-bound constant, but only the Name, Bin and
            ' Description slots are filled below, while the column loops walk vSBMNames to its
            ' full length.
            ReDim vSBMFieldTypes(Paste_UB_SBMDefaultFields)
            ReDim vSBMFieldLengths(Paste_UB_ColMatch)

            ' These dictionary names become both the DataTable column names and the column list of
            ' every generated statement, so header mapping and SQL depend on the same strings.
            vSBMNames(Paste_SBM_NameField) = DictField(TNLocSiteBin.SITE_NAME)
            vSBMNames(Paste_SBM_BinField) = DictField(TNLocSiteBin.USER_BIN_NUM)
            vSBMNames(Paste_SBM_DescriptionField) = DictField(TNLocSiteBin.DESCRIPTION)

            vSBMFieldTypes(Paste_SBM_NameField) = Paste_Field_Type_String
            vSBMFieldTypes(Paste_SBM_BinField) = Paste_Field_Type_String
            vSBMFieldTypes(Paste_SBM_DescriptionField) = Paste_Field_Type_String

            ' The lengths are handed to CO_PrepString together with each string value.
            vSBMFieldLengths(Paste_SBM_NameField) = DictLength(TNLocSiteBin.SITE_NAME)
            vSBMFieldLengths(Paste_SBM_BinField) = DictLength(TNLocSiteBin.USER_BIN_NUM)
            vSBMFieldLengths(Paste_SBM_DescriptionField) = DictLength(TNLocSiteBin.DESCRIPTION)

            '****************************************************************************
            'Fixing Column Names
            '****************************************************************************
            For iColCount = CO_FIRST To dtPaste.Columns.Count - 1
                vLoc = Paste_Const_SBM_DefaultNotUsed & UCase(Replace(Replace(dtPaste.Rows(CO_ZERO_ROW).Item(iColCount).ToString.ToUpper.TrimEnd, Paste_Const_SBM_Description, ""), Paste_Const_SBM_DefaultNotUsed, "")) & Paste_Const_SBM_DefaultNotUsed 'Fix the difference in case and the burrow Name for SBM Documents
                ' CO_FixColumnName normalizes the first-row header, and its result is what every
                ' branch below compares.
                vLoc = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dtPaste.Rows(CO_ZERO_ROW).Item(iColCount).ToString)
                ' A header matches when its normalized text is longer than three characters and
                ' appears inside the string form of a Paste_Num_SBM* constant. Branches are tried
                ' in order and the first hit wins, and a header that matches nothing keeps its
                ' pasted name and is never sent.
                If CStr(Paste_Num_SBMName).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = vSBMNames(Paste_SBM_NameField)
                ElseIf CStr(Paste_Num_SBMNumber).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = vSBMNames(Paste_SBM_BinField)
                ElseIf CStr(Paste_Num_SBMDescription).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = vSBMNames(Paste_SBM_DescriptionField)
                ElseIf CStr(Paste_Num_SBMExtra1).Contains(vLoc) And vLoc.Length > 3 Then
                    ' Extra columns get fixed names that are not in vSBMNames, so their values
                    ' never reach the generated SQL.
                    dtPaste.Columns(iColCount).ColumnName = Paste_Const_SBMExtraColumn1
                ElseIf CStr(Paste_Num_SBMExtra2).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = Paste_Const_SBMExtraColumn2
                ElseIf CStr(Paste_Num_SBMExtra3).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = Paste_Const_SBMExtraColumn3
                ElseIf CStr(Paste_Num_SBMExtra4).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = Paste_Const_SBMExtraColumn4
                ElseIf CStr(Paste_Num_SBMExtra5).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = Paste_Const_SBMExtraColumn5
                ElseIf CStr(Paste_Num_SBMExtra6).Contains(vLoc) And vLoc.Length > 3 Then
                    dtPaste.Columns(iColCount).ColumnName = Paste_Const_SBMExtraColumn6
                End If

            Next
            ' Site name and bin are required; if either is missing the user gets a message and
            ' nothing runs, while Description is optional.
            If dtPaste.Columns.IndexOf(vSBMNames(Paste_SBM_NameField)) = CO_NOVALUEFOUND _
            Or dtPaste.Columns.IndexOf(vSBMNames(Paste_SBM_BinField)) = CO_NOVALUEFOUND Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(Paste_Err_Msg9, _
                DictMessage(34199), _
                Paste_Err_Msg40, Paste_Err_Msg41)
                Exit Sub
            End If
            ' Adds any expected field column the paste lacked, such as Description, so the lookups
            ' by name below do not throw. Cells of an added column are DBNull, whose ToString
            ' gives an empty string that goes to CO_PrepString with Paste_Const_EmptyValue as its
            ' empty fallback.
            For iColCount = CO_FIRST To vSBMNames.Length - CO_SINGLE
                If dtPaste.Columns.IndexOf(vSBMNames(iColCount)) = CO_NOVALUEFOUND Then
                    Dim vSBMColumn As DataColumn = dtPaste.Columns.Add(vSBMNames(iColCount))
                End If
            Next
            '***************************************************************************************
            'Creating the Insert script and the Data
            '***************************************************************************************
            vSQLStr = "exec taAddUpdateLocationSiteBin "
            ' The header constants are appended once, right after the exec text; per-row text
            ' follows, and the footers close the batch, so the whole paste runs as one command
            ' string.
            vSQLStr = vSQLStr & Paste_Const_SBMHeader2
            vSQLStr = vSQLStr & Paste_Const_SBMHeader3
            'Creating the rows for inserting the records
            For iRowCount = CO_FIRST To dtPaste.Rows.Count - CO_SINGLE
                ' For each pasted row this appends Paste_Const_SBMRowStart, a comma list of the
                ' field names, then Select and a comma list of prepared values. The trailing comma
                ' of the name list is cut with Mid before Select is added.
                vSQLStr = vSQLStr & Paste_Const_SBMRowStart
                'Add the fields to insert on each row
                For iColCount = CO_FIRST To vSBMNames.Length - CO_SINGLE
                    vSQLStr = vSQLStr & vSBMNames(iColCount).ToString.Trim & ","
                Next
                'Start the Select
                vSQLStr = Mid(vSQLStr, CO_FIRST, Len(vSQLStr) - 1) & Chr(13) & "Select" & Chr(13)
                'Add the values for each field
                For iColCount = CO_FIRST To vSBMNames.Length - CO_SINGLE
                    ' Dispatches by declared type. Integers go through CO_PrepAmount, non-blank
                    ' dates get prefix, formatted date and suffix, strings go through
                    ' CO_PrepString with the field length, and any other type goes through
                    ' CO_PrepSql.
                    If vSBMFieldTypes(iColCount) = Paste_Type_Integer Then
                        vSQLStr = vSQLStr + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtPaste.Rows(iRowCount).Item(vSBMNames(iColCount)).ToString.Trim, Paste_Const_EmptyValue, Paste_Num_FieldLength100) + Chr(44)
                    ElseIf vSBMFieldTypes(iColCount) = Paste_Type_Date Then
                        vSQLStr = vSQLStr & If(dtPaste.Rows(iRowCount).Item(vSBMNames(iColCount)).ToString.Trim = "", Paste_Const_EmptyValue, _
                            Paste_Const_DatePrefix & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dtPaste.Rows(iRowCount).Item(vSBMNames(iColCount)).ToString.Trim, Paste_Const_DateFormat) & Paste_Const_DateSuffix) & Chr(44)
                    ElseIf vSBMFieldTypes(iColCount) = Paste_Field_Type_String Then
                        ' Values are trimmed before preparation, so a cell holding only spaces
                        ' counts as empty.
                        vSQLStr = vSQLStr & CO_advTitaniumGP_tgpFunctions.CO_PrepString(dtPaste.Rows(iRowCount).Item(vSBMNames(iColCount)).ToString.Trim, vSBMFieldLengths(iColCount), Paste_Const_EmptyValue) & Chr(44)
                    Else
                        vSQLStr = vSQLStr & If(dtPaste.Rows(iRowCount).Item(vSBMNames(iColCount)).ToString.Trim = "", Paste_Const_EmptyValue, _
                            "" & vbCrLf & " " & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dtPaste.Rows(iRowCount).Item(vSBMNames(iColCount)).ToString.Trim, vSBMFieldLengths(iColCount), "") & "" & vbCrLf & " ") & Chr(44)
                    End If
                Next
                ' Cuts the comma after the last value and ends the row statement with two carriage
                ' returns. For example, a row with site, bin and description ends as three
                ' comma-separated values followed by Chr(13) Chr(13).
                vSQLStr = Mid(vSQLStr, CO_FIRST, Len(vSQLStr) - 1) & Chr(13) & Chr(13)
            Next
            ' The footers are added once after all rows, so with no data rows the batch holds only
            ' the header and footer text.
            vSQLStr = vSQLStr & Paste_Const_SBMFooter1
            vSQLStr = vSQLStr & Paste_Const_SBMFooter2
            vSQLStr = vSQLStr & Paste_Const_SBMFooter3
            '***************************************************************************************
            'Now just execute the script as one batch
            '***************************************************************************************
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(TRUE2)
            cmdCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' Paste_Const_BeginTrans runs first on CO_sConn, so the prepare step and the batch can
            ' be rolled back by the Catch block.
            cmdCommand.CommandText = Paste_Const_BeginTrans
            cmdCommand.ExecuteNonQuery()
            ' The prepare command runs on its own before the batch, and its row count in l is
            ' overwritten by the batch call.
            cmdCommand.CommandText = Paste_Const_SBMPrepare
            l = cmdCommand.ExecuteNonQuery()
            '***************************************************************************************
            'Execute the Batch Paste
            '***************************************************************************************
            cmdCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmdCommand.CommandType = CommandType.Text
            cmdCommand.CommandText = vSQLStr
            ' @pMessage is a fixed Char of length Paste_Num_FieldLength8000, so the returned text
            ' comes back space-padded, which is why it is trimmed when shown.
            Dim parm2 As SqlParameter = cmdCommand.Parameters.Add("@pMessage", SqlDbType.Char, Paste_Num_FieldLength8000)
            cmdCommand.Parameters("@pMessage").Direction = ParameterDirection.Output
            ' Uses the configured timeout, since this single command carries every pasted row.
            cmdCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            l = cmdCommand.ExecuteNonQuery()
            vResult = cmdCommand.Parameters("@pMessage").Value.ToString
            ' The same command object is reused with the Paste_Const_BeginTrans text, and the
            ' @pMessage parameter stays attached to it.
            cmdCommand.CommandText = Paste_Const_BeginTrans
            m = cmdCommand.ExecuteNonQuery()
            ' Shows whatever text the batch returned in @pMessage, in green, whatever its content.
            ' The clipboard is cleared only after this point, so a failed paste leaves the data in
            ' place.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(vResult.Trim, _
            DictMessage(114316), _
            Paste_Err_Msg43, Paste_Err_Msg44, _
            "", _
            System.Drawing.Color.LimeGreen)
            '***************************************************************************************
            'Clear the clipboard
            '***************************************************************************************
            Clipboard.Clear()
        Catch ex As Exception
            ' The rollback runs only when @@TRANCOUNT is above zero, so an error raised before the
            ' begin command does not cause a second error. Any failure of the rollback itself is
            ' swallowed, so the original exception is the one reported.
            Try
                Using cmdRollback As New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION", CO_advTitaniumGP_TitaniumGP.CO_sConn)
                    cmdRollback.ExecuteNonQuery()
                End Using
            Catch
            End Try
            ' Shows the exception text in red, and the clipboard is left unchanged for another
            ' attempt.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, DictMessage(114320), Paste_Err_Msg46, Paste_Err_Msg47, "", System.Drawing.Color.Red)
        End Try

    End Sub

#End Region

End Class
End Namespace
