' Pastes clipboard data into the assembly entry window. The first pasted row holds column headers;
' these are mapped onto sixteen fixed assembly fields, and every data row becomes an insert in a
' single SQL text batch. The batch runs on the shared connection, taking the window's transaction
' number as an input/output parameter and returning an error string as output. Its result rows
' replace the pasted data in the same DataTable and are grouped by document number into a macro
' script that fills in each document's header, optional variance block and lines. The script is
' shown for approval when debugging is enabled, otherwise it is run; any exception inside the Try
' block is reported as a message.
Imports System.Drawing
Imports Microsoft.Dexterity.Bridge

Namespace VelveTia
    ''' <summary>
    ''' Paste data into GP Window from Excel Template
    ''' </summary>
    Partial Public Class CO_advTitaniumGP_tgpPaste
        ''' <summary>
        ''' The guards run in a fixed order: the copy-paste macro requirement, clipboard parsing,
        ''' the disabled-version check and the free-version check. Each one shows a message or opens
        ''' the template and returns before any SQL is built, so nothing is sent to the database
        ''' unless all four pass.
        ''' </summary>
        Public Shared Sub CO_AssemblyEntryPaste(ByVal e As Object, ByVal g As System.EventArgs)
            Dim gMacroString As String = ""
            Dim gSqlCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim gTemp As DataTable = New DataTable
            Dim gSQLColumn As String = ""
            ' Only blocks the paste when the feature needs the macro path and copy-paste is not
            ' enabled; the message tells the user a macro is required.
            If (CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False) And (CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True) Then
                Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Res_CheckForMacro, CO_Res_Caption, rTextNeedMacro, enumRbUtilPaste, rTextNothing, Color.Red)
                Return
            End If
            ' When the clipboard cannot be turned into a table, the paste stops; the Excel
            ' template is offered only when the template call returns enumTemplateExists.
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(gTemp) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_TemplateName, CO_Res_AssemblyEntry, enumRbUtilPaste, rFavoriteNo, enumTemplateExists) = enumTemplateExists Then
                    Call CO_advTitaniumGP_tgpPasteTemplates.CO_GetAssemblyEntryTemplate()
                End If
                Return
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Res_DisabledVersion, CO_Res_VersionCaption, rTextNothing, rInformation)
                Return
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Res_FreeVersion, CO_Res_VersionCaption, rTextNothing, rInformation)
                Return
            End If
            Try
                ' These three arrays are parallel, so index J describes one field in all of them.
                ' gFields gives the column and SQL field name, gTypes picks the formatting branch
                ' below, and gSizes is the length limit passed to string preparation. Dates use
                ' size 0. Adding a field means extending all three arrays in step.
                Dim gFields(15) As String
                Dim gSizes(15) As Integer
                Dim gTypes(15) As String
                gFields(0) = CO_ASMITNUMWTASOURCE
                gFields(1) = CO_ASMRDYDATE
                gFields(2) = CO_ASMITEMNMBR
                gFields(3) = CO_ASMUOFM
                gFields(4) = CO_ASMCOMPONENTITEMNMBR
                gFields(5) = CO_ASMITEMQTY
                gFields(6) = CO_ASMTRXSOURCE
                gFields(7) = CO_ASMITEMSHTDESC
                gFields(8) = CO_ASMEXTENDEDCOST
                gFields(9) = CO_ASMCOMMENT
                gFields(10) = CO_ASMUNITCOST
                gFields(11) = CO_ASMDATE1
                gFields(12) = CO_ASMDATE2
                gFields(13) = CO_ASMDATE3
                gFields(14) = CO_ASMVARIANCEACCT
                gFields(15) = CO_ASMITEMBINQTY
                gTypes(0) = CO_cChar
                gTypes(1) = CO_cDate
                gTypes(2) = CO_cChar
                gTypes(3) = CO_cChar
                gTypes(4) = CO_cChar
                gTypes(5) = CO_cNumeric
                gTypes(6) = CO_cNumeric
                gTypes(7) = CO_cChar
                gTypes(8) = CO_cNumeric
                gTypes(9) = CO_cChar
                gTypes(10) = CO_cNumeric
                gTypes(11) = CO_cDate
                gTypes(12) = CO_cDate
                gTypes(13) = CO_cDate
                gTypes(14) = CO_cChar
                gTypes(15) = CO_cNumeric
                gSizes(0) = rItmNmbr
                gSizes(1) = 0
                gSizes(2) = rItmNmbr
                gSizes(3) = rUOFM
                gSizes(4) = rItmNmbr
                gSizes(5) = rQty
                gSizes(6) = rQty
                gSizes(7) = rDesc31
                gSizes(8) = rQty
                gSizes(9) = rDesc31
                gSizes(10) = rQty
                gSizes(11) = 0
                gSizes(12) = 0
                gSizes(13) = 0
                gSizes(14) = rDesc31
                gSizes(15) = rQty
                ' gMaxRow is the row number written into each insert, and gPrevDocNumbr tracks
                ' document boundaries when the macro is built.
                Dim gMaxRow As Integer = 0
                Dim gPrevDocNumbr As String = ""
                ' The header text comes from the first data row, not from DataColumn names. The
                ' first list that contains the fixed header decides the new column name, and a
                ' header that matches no list keeps its original name. Two headers mapping to the
                ' same field would make the second rename raise a DuplicateNameException, which
                ' the outer Catch reports.
                For I As Integer = 0 To gTemp.Columns.Count - 1
                    Dim gColumnName As String = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(gTemp.Rows(0).Item(I).ToString)
                    ' Lists 1, 10 and 16 also require a non-empty header, so a blank header cell
                    ' can never be mapped to the source item, short description or third date
                    ' field.
                    If (gAssemblyEntryTemplateColumnNames1.Contains(gColumnName)) And (gColumnName.Length > 0) Then
                        gTemp.Columns(I).ColumnName = CO_ASMITNUMWTASOURCE
                    ElseIf (gAssemblyEntryTemplateColumnNames2.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMRDYDATE
                    ElseIf (gAssemblyEntryTemplateColumnNames3.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMITEMNMBR
                    ElseIf (gAssemblyEntryTemplateColumnNames4.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMUOFM
                    ElseIf (gAssemblyEntryTemplateColumnNames5.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMCOMPONENTITEMNMBR
                    ElseIf (gAssemblyEntryTemplateColumnNames6.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMITEMQTY
                    ElseIf (gAssemblyEntryTemplateColumnNames7.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMTRXSOURCE
                    ElseIf (gAssemblyEntryTemplateColumnNames8.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMVARIANCEACCT
                    ElseIf (gAssemblyEntryTemplateColumnNames9.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMITEMBINQTY
                    ElseIf (gAssemblyEntryTemplateColumnNames10.Contains(gColumnName)) And (gColumnName.Length > 0) Then
                        gTemp.Columns(I).ColumnName = CO_ASMITEMSHTDESC
                    ElseIf (gAssemblyEntryTemplateColumnNames11.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMEXTENDEDCOST
                    ElseIf (gAssemblyEntryTemplateColumnNames12.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMCOMMENT
                    ElseIf (gAssemblyEntryTemplateColumnNames13.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMUNITCOST
                    ElseIf (gAssemblyEntryTemplateColumnNames14.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMDATE1
                    ElseIf (gAssemblyEntryTemplateColumnNames15.Contains(gColumnName)) Then
                        gTemp.Columns(I).ColumnName = CO_ASMDATE2
                    ElseIf (gAssemblyEntryTemplateColumnNames16.Contains(gColumnName)) And (gColumnName.Length > 0) Then
                        gTemp.Columns(I).ColumnName = CO_ASMDATE3
                    End If
                Next
                ' The header, component and short description columns must be present; without any
                ' of them the paste is rejected as a template mismatch before any SQL is built.
                If (gTemp.Columns.IndexOf(CO_ASMITEMNMBR) = -1) Or (gTemp.Columns.IndexOf(CO_ASMCOMPONENTITEMNMBR) = -1) Or (gTemp.Columns.IndexOf(CO_ASMITEMSHTDESC) = -1) Then
                    Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Res_TypesDontMatch, CO_Res_AssemblyEntry, rTextOpsTemplate, rError)
                    Return
                End If
                ' Fields the sheet did not supply are added as empty columns, so each later row
                ' lookup by field name succeeds. Their DBNull values read back as empty strings
                ' and get the blank-value defaults below.
                For I As Integer = 0 To gFields.Length - 1
                    If gTemp.Columns.IndexOf(gFields(I)) = -1 Then gTemp.Columns.Add(gFields(I))
                Next
                With gSqlCmd
                    .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    .CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                    .CommandType = CommandType.StoredProcedure
                    ' The header row is deleted here so that its labels are not emitted as a data
                    ' row.
                    gTemp.Rows(0).Delete()
                    Dim gSQLString As String = CO_StartSPTransact
                    gSQLString &= CO_ASMSqlHeader1
                    gSQLString &= CO_ASMSqlHeader2
                    gSQLString &= CO_ASMSqlHeader3
                    ' gMaxRow only grows when the component item is filled in, so a row without a
                    ' component reuses the previous number. For components A, blank, B the rows
                    ' get 1, 1 and 2.
                    For I As Integer = 0 To gTemp.Rows.Count - 1
                        If gTemp.Rows(I)(CO_ASMCOMPONENTITEMNMBR).ToString.Trim <> "" Then gMaxRow += 1
                        ' Each row's insert lists all sixteen field names comma-separated. The
                        ' trailing comma is then cut off, and the row number is padded by
                        ' prefixing CO_sRowPad and keeping the rightmost rDefBatchSize characters.
                        gSQLString &= CO_ASMInsertStart
                        For J As Integer = 0 To gFields.Length - 1
                            gSQLString &= gFields(J).ToString.Trim & CO_cCom
                        Next
                        gSQLString = Mid(gSQLString, 1, Len(gSQLString) - 1) & CO_sValues & Right(CO_sRowPad & gMaxRow.ToString.Trim, rDefBatchSize) & CO_sRowEnd
                        For J As Integer = 0 To gFields.Length - 1
                            ' The transaction source text is upper-cased and mapped onto one of
                            ' three codes, with a blank source taking the third code. Text
                            ' matching no case is left as typed.
                            If gFields(J) = CO_ASMTRXSOURCE Then
                                Select Case gTemp.Rows(I)(gFields(J)).ToString.ToUpper.Trim
                                    Case CO_cSource1
                                        gTemp.Rows(I).Item(gFields(J)) = CO_cValue1
                                    Case CO_cSource2, CO_cSource2b
                                        gTemp.Rows(I).Item(gFields(J)) = CO_cValue2
                                    Case CO_cSource3, CO_cSource3b, ""
                                        gTemp.Rows(I).Item(gFields(J)) = CO_cValue3
                                End Select
                            End If
                            ' A blank ready date is replaced by CO_PrepDate, called with the empty
                            ' value and today's short date string.
                            If (gFields(J) = CO_ASMRDYDATE) And (gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "") Then
                                gTemp.Rows(I).Item(gFields(J)) =
                                    CO_advTitaniumGP_tgpFunctions.CO_PrepDate(
                                        gTemp.Rows(I).Item(gFields(J)).ToString.Trim _
                                        , Today.ToShortDateString())
                            End If
                            ' Blank quantity, extended cost, bin quantity and unit cost all
                            ' default to CO_cValue1 before formatting, so these numeric fields are
                            ' never sent empty.
                            If (gFields(J) = CO_ASMITEMQTY) And (gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "") Then
                                gTemp.Rows(I).Item(gFields(J)) = CO_cValue1
                            End If
                            If (gFields(J) = CO_ASMEXTENDEDCOST) And (gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "") Then
                                gTemp.Rows(I).Item(gFields(J)) = CO_cValue1
                            End If
                            If (gFields(J) = CO_ASMITEMBINQTY) And (gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "") Then
                                gTemp.Rows(I).Item(gFields(J)) = CO_cValue1
                            End If
                            If (gFields(J) = CO_ASMUNITCOST) And (gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "") Then
                                gTemp.Rows(I).Item(gFields(J)) = CO_cValue1
                            End If
                            ' Formatting is chosen by field type. Numbers pass through
                            ' CO_PrepAmount with the separator and two positions. Dates and text
                            ' become CO_sNull when blank; otherwise dates are wrapped in
                            ' CO_sDateStart and CO_sBreaket in North American form, and text is
                            ' limited to the field's size.
                            If (gTypes(J) = CO_cNumeric) Then
                                gSQLColumn = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(gTemp.Rows(I).Item(gFields(J)).ToString.Trim, rSeparator, rPosTwo)
                            ElseIf (gTypes(J) = CO_cDate) Then
                                If gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "" Then
                                    gSQLColumn = CO_sNull
                                Else
                                    gSQLColumn = CO_sDateStart & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(gTemp.Rows(I).Item(gFields(J)).ToString.Trim, CO_NorthAmerican) & CO_sBreaket
                                End If
                            ElseIf (gTypes(J) = CO_cChar) Then
                                If gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "" Then
                                    gSQLColumn = CO_sNull
                                Else
                                    gSQLColumn = CO_advTitaniumGP_tgpFunctions.CO_PrepString(gTemp.Rows(I).Item(gFields(J)).ToString.Trim, gSizes(J), "")
                                End If
                            Else
                                gSQLColumn = If(gTemp.Rows(I).Item(gFields(J)).ToString.Trim = "", CO_sNull,
                                                CO_advTitaniumGP_tgpFunctions.CO_PrepSql(gTemp.Rows(I).Item(gFields(J)).ToString.Trim, gSizes(J), ""))
                            End If
                            ' All three declared types, and a value equal to CO_Blank, are
                            ' appended followed by a comma; only an unlisted type would be wrapped
                            ' in apostrophes.
                            If gSQLColumn = CO_Blank Then
                                gSQLString &= gSQLColumn & CO_cCom
                            ElseIf gTypes(J) = CO_cNumeric Then
                                gSQLString &= gSQLColumn & CO_cCom
                            ElseIf gTypes(J) = CO_cDate Then
                                gSQLString &= gSQLColumn & CO_cCom
                            ElseIf gTypes(J) = CO_cChar Then
                                gSQLString &= gSQLColumn & CO_cCom
                            Else
                                gSQLString &= CO_cApo & gSQLColumn & CO_cApoCom
                            End If
                        Next
                        ' The trailing comma after the last value is removed before the
                        ' statement's closing text is appended.
                        gSQLString = Mid(gSQLString, 1, Len(gSQLString) - 1) & CO_EndSPText
                    Next
                    ' The tail pieces are added once, after every row's insert, to finish the
                    ' batch begun with CO_StartSPTransact and the headers.
                    gSQLString &= CO_ASMSqlTail1
                    gSQLString &= CO_ASMSqlTail2
                    gSQLString &= CO_ASMSqlTail3
                    gSQLString &= CO_ASMSqlTail4
                    gSQLString &= CO_ASMSqlTail5
                    gSQLString &= CO_ASMSqlTail6
                    gSQLString &= CO_ASMSqlTail7
                    gSQLString &= CO_ASMSqlTail8
                    ' The command is switched to Text here because the whole generated batch is
                    ' sent as raw SQL, overriding the StoredProcedure type set earlier.
                    .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    .CommandType = CommandType.Text
                    .CommandText = gSQLString
                    ' The window's current transaction number is passed as TrxID, which is
                    ' declared as an input and output.
                    Dim gxSQLResult As SqlClient.SqlParameter = .Parameters.AddWithValue("TrxID", CType(CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.TrxId, FieldReadWrite(Of String)).Value.ToString.Trim)
                    .Parameters.Item("TrxID").Direction = ParameterDirection.InputOutput
                    ' The error output parameter is sized by rsConnTwo; any non-empty text it
                    ' returns stops the paste before a macro is built.
                    Dim gxErrString As SqlClient.SqlParameter = .Parameters.Add(CO_StrErrs, SqlDbType.NVarChar, rsConnTwo)
                    .Parameters.Item(CO_StrErrs).Direction = ParameterDirection.Output
                    Call CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_Res_Starting, CO_sString, gMacroString)
                    ' The result set replaces the pasted rows in gTemp. From here on, columns such
                    ' as CO_DEFTGDOCNUMBR, CO_ASMQtyFactor and CO_ASMRowOption are read from these
                    ' rows, so the batch must return them.
                    Dim gSQLReader As SqlClient.SqlDataReader = .ExecuteReader
                    gTemp.Clear()
                    gTemp.Load(gSQLReader)
                    Dim gResult As String = .Parameters(CO_StrErrs).Value.ToString.Trim
                    If gResult <> "" Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(gResult, CO_sErrorsText, CO_rOpsTemplate_frmResults, rTextNothing, "", Color.Red)
                        Return
                    End If
                    ' The macro is built row by row in result order. A change of document number
                    ' closes the previous document and opens a new one, so rows of one document
                    ' must arrive together.
                    gMacroString = ""
                    gPrevDocNumbr = ""
                    gMacroString &= CO_StartMacroAssignment
                    gMacroString &= CO_StartMacroCode
                    ' ItemNum counts lines within a document. It starts at 0 for the first
                    ' document and is reset to 2 for each later one, and it decides how the cursor
                    ' is moved before a comment is written.
                    Dim ItemNum As Integer = 0
                    For Each c As DataRow In gTemp.Rows
                        ' This block closes the document just finished, so it is skipped for the
                        ' very first row, where gPrevDocNumbr is still empty.
                        If (gPrevDocNumbr <> c(CO_DEFTGDOCNUMBR)) And (gPrevDocNumbr <> "") Then
                            gMacroString &= CO_ASMMacro01
                            gMacroString &= CO_ASMMacro02
                            gMacroString &= CO_ASMMacro03
                            gMacroString &= CO_ASMMacro04
                            ItemNum = 2
                        End If
                        If gPrevDocNumbr <> c(CO_DEFTGDOCNUMBR) Then
                            gMacroString &= CO_ASMMacro01
                            ' The ready date is keyed only when the result row has one; it is
                            ' converted with CDate and written in CO_ASMDateFormat.
                            If c(CO_ASMRDYDATE).ToString.Trim <> "" Then
                                gMacroString &= CO_ASMMacro05
                                gMacroString &= CO_ASMMacro06 & CDate(c(CO_ASMRDYDATE)).ToString(CO_ASMDateFormat) & CO_ASMMacroEnd1
                            End If
                            gMacroString &= CO_ASMMacro07
                            gMacroString &= CO_ASMMacro08 & c(CO_ASMITEMNMBR).ToString.Trim & CO_ASMMacroEnd1
                            gMacroString &= CO_ASMMacro09
                            gMacroString &= CO_ASMMacro10 & c(CO_ASMUOFM).ToString.Trim & CO_ASMMacroEnd1
                            gMacroString &= CO_ASMMacro11
                            gMacroString &= CO_ASMMacro12 & c(CO_ASMCOMPONENTITEMNMBR).ToString.Trim & CO_ASMMacroEnd1
                            gMacroString &= CO_ASMMacro13
                            ' The quantity is multiplied by the row's quantity factor and
                            ' converted with CInt. CInt rounds halves to even, so 2.5 becomes 2
                            ' and 3.5 becomes 4.
                            gMacroString &= CO_ASMMacro14 & CInt(c(CO_ASMITEMQTY) * c(CO_ASMQtyFactor)).ToString.Trim & CO_ASMMacroEnd2
                            gMacroString &= CO_ASMMacro15
                            ' The source text is matched after upper-casing and stripping
                            ' CO_ASMSourceStrip, and either the typed name or the stored code
                            ' selects the macro. A value matching no case adds no source macro.
                            Select Case c(CO_ASMTRXSOURCE).ToString.ToUpper.Replace(CO_ASMSourceStrip, "").Trim
                                Case CO_cSource1, CO_cValue1
                                    gMacroString &= CO_ASMMacro16
                                Case CO_cSource2, CO_cValue2
                                    gMacroString &= CO_ASMMacro17
                                Case CO_cSource3, CO_cValue3
                                    gMacroString &= CO_ASMMacro18
                            End Select
                            ' The variance account block, which also keys the bin quantity times
                            ' the factor, is added only when the row has a variance account.
                            If c(CO_ASMVARIANCEACCT).ToString.Trim <> "" Then
                                gMacroString &= CO_ASMMacro01
                                gMacroString &= CO_ASMMacro19
                                gMacroString &= CO_ASMMacro20
                                gMacroString &= CO_ASMMacro21
                                gMacroString &= CO_ASMMacro22
                                gMacroString &= CO_ASMMacro23 & c(CO_ASMVARIANCEACCT).ToString.Trim & CO_ASMMacroEnd1
                                gMacroString &= CO_ASMMacro24
                                gMacroString &= CO_ASMMacro25 & CInt(c(CO_ASMITEMBINQTY) * c(CO_ASMQtyFactor)).ToString.Trim & CO_ASMMacroEnd1
                                gMacroString &= CO_ASMMacro26
                                gMacroString &= CO_ASMMacro27
                                gMacroString &= CO_ASMMacro28
                                gMacroString &= CO_ASMMacro29
                                gMacroString &= CO_ASMMacro01
                                gMacroString &= CO_ASMMacro02
                            End If
                        End If
                        ' The document number is recorded after the header logic, so the next
                        ' row's comparison sees the document that was just opened.
                        gPrevDocNumbr = CStr(c(CO_DEFTGDOCNUMBR))
                        gMacroString &= CO_ASMMacro30
                        gMacroString &= CO_ASMMacro31
                        gMacroString &= CO_ASMMacro32
                        gMacroString &= CO_ASMMacro33
                        Dim gLineMoves As String = ""
                        Dim gComments As String = ""
                        ' CO_ASMRowOption selects the comment form. Option 1 writes only the
                        ' comment; option 2 writes the comment plus the unit cost times the
                        ' quantity factor. Any other option, or a blank comment, adds no comment
                        ' macro.
                        Dim gRowOption As Integer = CInt(c(CO_ASMRowOption))
                        If (gRowOption = 1) And (c(CO_ASMCOMMENT).ToString.Trim <> "") Then
                            gComments &= CO_ASMMacro34
                            gComments &= CO_ASMMacro35
                            gComments &= CO_ASMMacro36
                            gComments &= CO_ASMMacro37
                            gComments &= CO_ASMMacro38
                            gComments &= CO_ASMMacro39
                            gComments &= CO_ASMMacro40
                            gComments &= CO_ASMMacro41
                            gComments &= CO_ASMMacro36
                            gComments &= CO_ASMMacro42
                            gComments &= CO_ASMMacro43 & c(CO_ASMCOMMENT).ToString.Trim & CO_ASMMacroEnd3
                            gComments &= CO_ASMMacro44
                            gComments &= CO_ASMMacro45
                            gComments &= CO_ASMMacro46
                            gComments &= CO_ASMMacro47
                            gComments &= CO_StartMacroAssignment
                            gComments &= CO_ASMMacro48
                        End If
                        If (gRowOption = 2) And (c(CO_ASMCOMMENT).ToString.Trim <> "") Then
                            gComments &= CO_ASMMacro34
                            gComments &= CO_ASMMacro35
                            gComments &= CO_ASMMacro36
                            gComments &= CO_ASMMacro37
                            gComments &= CO_ASMMacro38
                            gComments &= CO_ASMMacro39
                            gComments &= CO_ASMMacro40
                            gComments &= CO_ASMMacro41
                            gComments &= CO_ASMMacro36
                            gComments &= CO_ASMMacro49
                            gComments &= CO_ASMMacro50 & c(CO_ASMCOMMENT).ToString.Trim & CO_ASMMacroEnd3
                            gComments &= CO_ASMMacro51
                            gComments &= CO_ASMMacro52 & CInt(c(CO_ASMUNITCOST) * c(CO_ASMQtyFactor)).ToString.Trim & CO_ASMMacroEnd3
                            gComments &= CO_ASMMacro44
                            gComments &= CO_ASMMacro45
                            gComments &= CO_ASMMacro46
                            gComments &= CO_ASMMacro47
                            gComments &= CO_StartMacroAssignment
                            gComments &= CO_StartMacroCode
                        End If
                        If gComments.Trim <> "" Then
                            If ItemNum < 10 Then
                                gLineMoves &= CO_ASMMacro53 & ItemNum.ToString & CO_ASMMacro54
                            Else
                                For x As Integer = 1 To ItemNum
                                    gLineMoves &= CO_ASMMacro55
                                    gLineMoves &= CO_ASMMacro56
                                    gLineMoves &= CO_ASMMacro57
                                Next
                            End If
                        End If
                        gMacroString &= gLineMoves & gComments
                        gMacroString &= CO_ASMMacro58
                        ItemNum += 1
                    Next
                    ' The last document is closed after the loop, and only if at least one result
                    ' row was processed.
                    If gPrevDocNumbr <> "" Then
                        gMacroString &= CO_ASMMacro01
                        gMacroString &= CO_ASMMacro02
                        gMacroString &= CO_ASMMacro03
                        gMacroString &= CO_ASMMacro04
                    End If
                    ' With debugging on, the generated macro is shown for approval instead of
                    ' being run.
                    If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled Then
                        Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(gMacroString, CO_sApprovMessage, rApprove, rInformation)
                    Else
                        Call CO_advTitaniumGP_tgpFunctions.CO_RunMacroFile(gMacroString)
                    End If
                End With
            Catch ex As Exception
                ' Any exception inside the Try block, including column, conversion and SQL
                ' failures, ends the paste with its message shown in red; nothing is rethrown.
                Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Res_MacroText & ex.Message, CO_Res_CantPrepare, rTextNothing, rError, "", Color.Red)
            End Try
        End Sub
    End Class
End Namespace
