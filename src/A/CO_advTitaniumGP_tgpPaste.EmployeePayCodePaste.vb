' Builds one SQL batch from tabular text taken from the clipboard, runs it on the shared
' connection, and shows the text the batch returns. CO_EmployeePayCodePaste first checks shared
' settings, the clipboard content, the CO_DisabledTitaniumGP and CO_FreeVersion flags, and the
' state of the pay code window; when a check fails it shows a message and returns. It then renames
' the pasted columns by matching the first row against alias sets, adds any of the 46 known
' columns that are missing, and writes one value list for each later row. Each cell is formatted
' by the kind and length held at the same index of three parallel arrays. The batch is wrapped in
' fixed template text and run after two prepared commands, and the first of those commands runs
' again afterwards; errors raised in this part are caught and shown in red.
Option Compare Text

Imports System.Data.SqlClient

Namespace A

    Partial Public Class CO_advTitaniumGP_tgpPaste

        ''' <summary>
        ''' The signature has the standard event-handler shape, so the method can be attached
        ''' directly to a control event; everything it needs comes from shared members of
        ''' CO_advTitaniumGP_TitaniumGP and module-level values.
        ''' </summary>
        Public Shared Sub CO_EmployeePayCodePaste(ByVal e As System.Object, ByVal g As System.EventArgs)
            ' One command object is reused for all four executions below, so its connection,
            ' timeout and parameter collection carry over from one execution to the next.
            Dim sqlcmd As New SqlCommand
            ' This table is filled by CO_Clipboard2DataTable. Its first row is read as column
            ' titles and every later row as data.
            Dim ds As New DataTable
            ' This is set before any check, so the shared template mode changes even when the
            ' paste stops at one of the early exits.
            CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = displayTemplate
            ' Both comparisons use And, so both sides are always evaluated. When the two shared
            ' copy-paste settings equal these values, the paste is refused before the clipboard is
            ' read.
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = copyPasteEnabled And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = copyPasteFeature Then
                ' The message is shown in red, and the numeric impossibleActivity value is passed
                ' as text through CStr.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(integratorMessage, integratorMessage2, EmployeePayCodeForm, CopyAction, CStr(impossibleActivity), Color.Red, messageConfig)
                Exit Sub
            ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(ds) Then
                ' When the clipboard gives no usable table, the user is offered a template
                ' instead. Only the answer templateYes leads to the pay code template being
                ' produced, and either answer ends the paste.
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(templateNotFound, templateNotFound2, EmployeePayCodeForm, EmployeePayCodeWindow, CopyAction) = templateYes Then
                    ' The template is produced, and the method returns without touching the
                    ' database.
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetEmployeePayCodeTemplate()
                End If
                ' The method leaves whether or not a template was produced, because ds holds
                ' nothing usable.
                Exit Sub
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                ' This check sits after the clipboard read, so a disabled state is reported only
                ' for an otherwise valid paste.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(disabledTitaniumGP, disabledConfig2, EmployeePayCodeForm, CopyAction, "", Nothing, messageConfig)
                Exit Sub
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                ' This uses the same second text and settings as the disabled message, with a
                ' different first text.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(freeIntegration, disabledConfig2, EmployeePayCodeForm, CopyAction, "", Nothing, messageConfig)
                Exit Sub
            End If
            ' The shared connection is opened or reopened here, before the window check. It is
            ' outside the Try, so a failure here goes to the caller instead of the red message
            ' below.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(sConnReopen)
            ' When the pay code window reports IsChanged, nothing is written, so the pasted rows
            ' cannot mix with edits the window still holds.
            If CO_advTitaniumGP_TitaniumGP.CO_tnEmployeePayCodeWindow.IsChanged Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(employeePayCodeWindowOpen, employeePayCodeWindowOpen2, EmployeePayCodeForm, CopyAction, "", Nothing, messageConfig)
                Exit Sub
            End If
            Try
                ' The three arrays are parallel, each with 46 slots (indexes 0 to 45). Slot i of
                ' Headers, Methods and Length describes the same target column. Adding or removing
                ' a column means changing all three arrays, the alias chain and the header
                ' constants together.
                Dim Headers(45) As String
                Dim Methods(45) As String
                Dim Length(45) As Integer
                ' The order of Headers sets the order of names in the column list and of values in
                ' every row, so the two always line up.
                Headers(0) = PayCodeHeader01
                Headers(1) = PayCodeHeader02
                Headers(2) = PayCodeHeader03
                Headers(3) = PayCodeHeader04
                Headers(4) = PayCodeHeader05
                Headers(5) = PayCodeHeader06
                Headers(6) = PayCodeHeader07
                Headers(7) = PayCodeHeader08
                Headers(8) = PayCodeHeader09
                Headers(9) = PayCodeHeader10
                Headers(10) = PayCodeHeader11
                Headers(11) = PayCodeHeader12
                Headers(12) = PayCodeHeader13
                Headers(13) = PayCodeHeader14
                Headers(14) = PayCodeHeader15
                Headers(15) = PayCodeHeader16
                Headers(16) = PayCodeHeader17
                Headers(17) = PayCodeHeader18
                Headers(18) = PayCodeHeader19
                Headers(19) = PayCodeHeader20
                Headers(20) = PayCodeHeader21
                Headers(21) = PayCodeHeader22
                Headers(22) = PayCodeHeader23
                Headers(23) = PayCodeHeader24
                Headers(24) = PayCodeHeader25
                Headers(25) = PayCodeHeader26
                Headers(26) = PayCodeHeader27
                Headers(27) = PayCodeHeader28
                Headers(28) = PayCodeHeader29
                Headers(29) = PayCodeHeader30
                Headers(30) = PayCodeHeader31
                Headers(31) = PayCodeHeader32
                Headers(32) = PayCodeHeader33
                Headers(33) = PayCodeHeader34
                Headers(34) = PayCodeHeader35
                Headers(35) = PayCodeHeader36
                Headers(36) = PayCodeHeader37
                Headers(37) = PayCodeHeader38
                Headers(38) = PayCodeHeader39
                Headers(39) = PayCodeHeader40
                Headers(40) = PayCodeHeader41
                Headers(41) = PayCodeHeader42
                Headers(42) = PayCodeHeader43
                Headers(43) = PayCodeHeader44
                Headers(44) = PayCodeHeader45
                Headers(45) = PayCodeHeader46
                ' Each slot is set to either StringData or AmountData. This choice picks the
                ' formatting branch used for the column when the values are written.
                Methods(0) = StringData
                Methods(1) = StringData
                Methods(2) = AmountData
                Methods(3) = StringData
                ' Slot 4 pairs with PayCodeHeader05, the one amount column that is formatted with
                ' rateAmountDecimals instead of amountDecimals.
                Methods(4) = AmountData
                Methods(5) = StringData
                Methods(6) = AmountData
                Methods(7) = AmountData
                Methods(8) = AmountData
                Methods(9) = AmountData
                Methods(10) = AmountData
                Methods(11) = AmountData
                Methods(12) = AmountData
                Methods(13) = AmountData
                Methods(14) = AmountData
                Methods(15) = StringData
                Methods(16) = AmountData
                Methods(17) = AmountData
                Methods(18) = AmountData
                Methods(19) = AmountData
                Methods(20) = AmountData
                Methods(21) = AmountData
                Methods(22) = AmountData
                Methods(23) = AmountData
                Methods(24) = StringData
                Methods(25) = AmountData
                Methods(26) = StringData
                Methods(27) = AmountData
                Methods(28) = StringData
                Methods(29) = AmountData
                Methods(30) = StringData
                Methods(31) = AmountData
                Methods(32) = StringData
                Methods(33) = AmountData
                Methods(34) = AmountData
                Methods(35) = AmountData
                Methods(36) = StringData
                Methods(37) = AmountData
                Methods(38) = AmountData
                Methods(39) = AmountData
                Methods(40) = AmountData
                Methods(41) = StringData
                Methods(42) = StringData
                Methods(43) = StringData
                Methods(44) = StringData
                Methods(45) = StringData
                ' Length(i) is the maximum text length passed to the string or SQL formatter for
                ' column i. Amount columns ignore it.
                Length(0) = PayCodeLength01
                Length(1) = PayCodeLength02
                Length(2) = PayCodeLength03
                Length(3) = PayCodeLength04
                Length(4) = PayCodeLength05
                Length(5) = PayCodeLength06
                Length(6) = PayCodeLength07
                Length(7) = PayCodeLength08
                Length(8) = PayCodeLength09
                Length(9) = PayCodeLength10
                Length(10) = PayCodeLength11
                Length(11) = PayCodeLength12
                Length(12) = PayCodeLength13
                Length(13) = PayCodeLength14
                Length(14) = PayCodeLength15
                Length(15) = PayCodeLength16
                Length(16) = PayCodeLength17
                Length(17) = PayCodeLength18
                Length(18) = PayCodeLength19
                Length(19) = PayCodeLength20
                Length(20) = PayCodeLength21
                Length(21) = PayCodeLength22
                Length(22) = PayCodeLength23
                Length(23) = PayCodeLength24
                Length(24) = PayCodeLength25
                Length(25) = PayCodeLength26
                Length(26) = PayCodeLength27
                Length(27) = PayCodeLength28
                Length(28) = PayCodeLength29
                Length(29) = PayCodeLength30
                Length(30) = PayCodeLength31
                Length(31) = PayCodeLength32
                Length(32) = PayCodeLength33
                Length(33) = PayCodeLength34
                Length(34) = PayCodeLength35
                Length(35) = PayCodeLength36
                Length(36) = PayCodeLength37
                Length(37) = PayCodeLength38
                Length(38) = PayCodeLength39
                Length(39) = PayCodeLength40
                Length(40) = PayCodeLength41
                Length(41) = PayCodeLength42
                Length(42) = PayCodeLength43
                Length(43) = PayCodeLength44
                Length(44) = PayCodeLength45
                Length(45) = PayCodeLength46
                ' iColumn is reused by four loops: over pasted columns, over headers for adding
                ' columns, over the column list, and over each row's values.
                Dim iColumn As Int32
                Dim FixColumnName As String
                ' This loop goes over the pasted columns, not the known headers. Its job is to
                ' give each pasted column the canonical name of the first alias set that matches
                ' its title.
                For iColumn = 0 To (ds.Columns.Count - 1)
                    ' The title cell in row 0 is normalized by CO_FixColumnName before matching.
                    ' If the table has columns but no rows, this lookup throws, and the Catch
                    ' below reports the error.
                    FixColumnName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(ds.Rows(0).Item(iColumn).ToString)
                    ' The branches are tried in order and the first match wins, so a title found
                    ' in two alias sets takes the earlier header. The Length check keeps empty
                    ' titles from matching. A column that matches nothing keeps its original name
                    ' and is never read below.
                    If PayCodeAliases01.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ' If two pasted titles map to the same header, the second rename clashes
                        ' with an existing column name. DataTable then throws
                        ' DuplicateNameException, which is shown as a red message.
                        ds.Columns(iColumn).ColumnName = PayCodeHeader01
                    ElseIf PayCodeAliases02.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader02
                    ElseIf PayCodeAliases03.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader03
                    ElseIf PayCodeAliases04.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader04
                    ElseIf PayCodeAliases05.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader05
                    ElseIf PayCodeAliases06.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader06
                    ElseIf PayCodeAliases07.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader07
                    ElseIf PayCodeAliases08.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader08
                    ElseIf PayCodeAliases09.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader09
                    ElseIf PayCodeAliases10.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader10
                    ElseIf PayCodeAliases11.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader11
                    ElseIf PayCodeAliases12.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader12
                    ElseIf PayCodeAliases13.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader13
                    ElseIf PayCodeAliases14.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader14
                    ElseIf PayCodeAliases15.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader15
                    ElseIf PayCodeAliases16.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader16
                    ElseIf PayCodeAliases17.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader17
                    ElseIf PayCodeAliases18.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader18
                    ElseIf PayCodeAliases19.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader19
                    ElseIf PayCodeAliases20.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader20
                    ElseIf PayCodeAliases21.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader21
                    ElseIf PayCodeAliases22.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader22
                    ElseIf PayCodeAliases23.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader23
                    ElseIf PayCodeAliases24.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader24
                    ElseIf PayCodeAliases25.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader25
                    ElseIf PayCodeAliases26.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader26
                    ElseIf PayCodeAliases27.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader27
                    ElseIf PayCodeAliases28.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader28
                    ElseIf PayCodeAliases29.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader29
                    ElseIf PayCodeAliases30.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader30
                    ElseIf PayCodeAliases31.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader31
                    ElseIf PayCodeAliases32.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader32
                    ElseIf PayCodeAliases33.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader33
                    ElseIf PayCodeAliases34.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader34
                    ElseIf PayCodeAliases35.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader35
                    ElseIf PayCodeAliases36.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader36
                    ElseIf PayCodeAliases37.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader37
                    ElseIf PayCodeAliases38.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader38
                    ElseIf PayCodeAliases39.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader39
                    ElseIf PayCodeAliases40.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader40
                    ElseIf PayCodeAliases41.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader41
                    ElseIf PayCodeAliases42.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader42
                    ElseIf PayCodeAliases43.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader43
                    ElseIf PayCodeAliases44.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader44
                    ElseIf PayCodeAliases45.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader45
                    ElseIf PayCodeAliases46.Contains(FixColumnName) And FixColumnName.Length > 0 Then
                        ds.Columns(iColumn).ColumnName = PayCodeHeader46
                    End If
                Next
                ' Only the first two headers are required, and Or checks both. Every other known
                ' column may be missing and is filled in as empty below.
                If ds.Columns.IndexOf(PayCodeHeader01) = -1 Or ds.Columns.IndexOf(PayCodeHeader02) = -1 Then
                    ' The message pairs the wrong-headers text with the Excel template hint, and
                    ' no SQL is run.
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(wrongHeaders, wrongHeadersExcelTemplate, EmployeePayCodeForm, CopyAction, "", Nothing, messageConfig)
                    Exit Sub
                End If
                ' Each missing known column is added with no values, so every row reads DBNull
                ' there. DBNull.ToString is an empty string, which lets the formatters below see
                ' an empty cell instead of failing on a missing column.
                For iColumn = 0 To (Headers.Length - 1)
                    If ds.Columns.IndexOf(Headers(iColumn)) = -1 Then
                        ds.Columns.Add(Headers(iColumn))
                    End If
                Next
                Dim message As String
                Dim meString As String
                ' The batch starts with three fixed template pieces. Data rows are appended after
                ' them and three more pieces close it after the loop.
                message = EmployeePayCodeExcelTemplate
                message = message & EmployeePayCodeExcelTemplate1
                message = message & EmployeePayCodeExcelTemplate2
                ' The column-list text is built once and repeated for every data row. It lists the
                ' 46 trimmed header names in array order, each followed by ", ".
                meString = EmployeePayCodeInsertColumns
                For iColumn = 0 To (Headers.Length - 1)
                    meString = meString & Headers(iColumn).ToString.Trim & ", "
                Next
                ' Mid keeps all but the last two characters, which drops the trailing ", ". For
                ' example, "A, B, " has length 6, and Mid(…, 1, 4) gives "A, B". The values opener
                ' is then appended.
                meString = Mid(meString, 1, (Len(meString) - 2)) & EmployeePayCodeInsertValues
                Dim iRows As Int32
                Dim sColumn As String
                ' One value list is written for each row of ds after the title row, in the pasted order.
                For iRows = 1 To ds.Rows.Count - 1
                    ' Each data row gets its own copy of the column list. The batch therefore
                    ' holds one statement per row, and with only the title row pasted it holds
                    ' nothing but the template pieces.
                    message = message & meString
                    For iColumn = 0 To (Headers.Length - 1)
                        ' The cell is read by header name rather than position. This works because
                        ' the rename and add loops above guarantee that all 46 names exist
                        ' whatever order the columns were pasted in.
                        sColumn = ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim
                        ' Under Option Compare Text, the = comparisons in this method compare
                        ' case-insensitively, so header and synonym matching does not depend on
                        ' letter case.
                        If Headers(iColumn) = PayCodeHeader03 Then
                            ' Commas and periods are removed and the text is upper-cased before
                            ' matching. For example, "a.b,c" becomes "ABC". When no synonym
                            ' matches, sColumn stays as the trimmed original.
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeHeader03 OrElse cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym01 OrElse cTmp = PayCodeSynonym02 Then
                                ' The header text itself counts as a synonym here, so a cell that
                                ' repeats the column title maps to PayCodeValue1.
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeSynonym03 OrElse cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym04 OrElse cTmp = PayCodeSynonym05 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        ' This and the similar blocks below map two families of synonyms onto
                        ' PayCodeValue1 and PayCodeValue2 for one column each. The chain is tested
                        ' top-down, so a text in both families takes the first value.
                        If Headers(iColumn) = PayCodeHeader08 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader08 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        ' This block uses the same synonym set and normalization as the
                        ' PayCodeHeader08 block, applied to PayCodeHeader09.
                        If Headers(iColumn) = PayCodeHeader09 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader10 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader11 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader12 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader13 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader14 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader15 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        ' This column is normalized differently: only commas are removed, periods
                        ' are kept, and Trim is applied. For example, " a.b, " becomes "A.B". The
                        ' text is mapped onto eight canonical values, and the first matching
                        ' branch wins.
                        If Headers(iColumn) = PayCodeHeader07 Then
                            Dim cTmp As String = sColumn.ToUpper.Replace(",", "").Trim
                            If cTmp = PayCodeSynonym08 OrElse cTmp = PayCodeSynonym09 OrElse cTmp = PayCodeSynonym10 OrElse cTmp = PayCodeValue1 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeSynonym11 OrElse cTmp = PayCodeSynonym12 OrElse cTmp = PayCodeSynonym13 OrElse cTmp = PayCodeValue3 Then
                                sColumn = PayCodeValue3
                            ElseIf cTmp = PayCodeSynonym14 OrElse cTmp = PayCodeSynonym15 OrElse cTmp = PayCodeSynonym16 OrElse cTmp = PayCodeValue4 Then
                                sColumn = PayCodeValue4
                            ElseIf cTmp = PayCodeSynonym17 OrElse cTmp = PayCodeSynonym18 OrElse cTmp = PayCodeSynonym16 OrElse cTmp = PayCodeValue5 Then
                                sColumn = PayCodeValue5
                            ElseIf cTmp = PayCodeSynonym19 OrElse cTmp = PayCodeSynonym20 OrElse cTmp = PayCodeSynonym21 OrElse cTmp = PayCodeValue6 Then
                                sColumn = PayCodeValue6
                            ElseIf cTmp = PayCodeSynonym22 OrElse cTmp = PayCodeSynonym23 OrElse cTmp = PayCodeSynonym24 OrElse cTmp = PayCodeValue7 Then
                                sColumn = PayCodeValue7
                            ElseIf cTmp = PayCodeSynonym25 OrElse cTmp = PayCodeSynonym05 OrElse cTmp = PayCodeValue8 Then
                                sColumn = PayCodeValue8
                            ElseIf cTmp = PayCodeSynonym26 OrElse cTmp = PayCodeSynonym27 OrElse cTmp = PayCodeValue9 Then
                                sColumn = PayCodeValue9
                            End If
                        End If
                        ' Here the first family includes DateData and PayCodeSynonym28. The second
                        ' family includes PayCodeValue3 but maps to PayCodeValue2.
                        If Headers(iColumn) = PayCodeHeader21 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = DateData OrElse cTmp = PayCodeSynonym28 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue3 OrElse cTmp = PayCodeSynonym02 OrElse cTmp = PayCodeSynonym29 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader24 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader35 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader36 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader39 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        ' This column uses its own synonym set, PayCodeSynonym30 to 32 plus
                        ' AmountData, instead of the shared set used by the other two-value
                        ' columns.
                        If Headers(iColumn) = PayCodeHeader40 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym30 OrElse cTmp = PayCodeSynonym31 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = AmountData OrElse cTmp = PayCodeSynonym32 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        If Headers(iColumn) = PayCodeHeader41 Then
                            Dim cTmp As String = UCase(Replace(Replace(sColumn, ",", ""), ".", ""))
                            If cTmp = PayCodeValue1 OrElse cTmp = PayCodeSynonym06 OrElse cTmp = PayCodeSynonym01 Then
                                sColumn = PayCodeValue1
                            ElseIf cTmp = PayCodeValue2 OrElse cTmp = PayCodeSynonym07 OrElse cTmp = PayCodeSynonym04 Then
                                sColumn = PayCodeValue2
                            End If
                        End If
                        ' The formatter is chosen by Methods(iColumn). Each formatter receives the
                        ' freshly read, trimmed cell text, and every value is followed by ", ",
                        ' which is removed after the last column.
                        If Methods(iColumn) = AmountData Then
                            If Headers(iColumn) = PayCodeHeader05 Then
                                ' The rate column is formatted with rateAmountDecimals.
                                ' CO_PrepAmount also receives NullData, which it uses for the
                                ' empty-cell case.
                                message = message + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim, NullData, rateAmountDecimals) + ", "
                            Else
                                ' Every other amount column uses amountDecimals.
                                message = message + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim, NullData, amountDecimals) + ", "
                            End If
                        ElseIf Methods(iColumn) = DateData Then
                            ' An empty cell becomes NullData. Any other value is passed through
                            ' CO_PrepDate with dateFormat and wrapped in dateOpen and dateClose.
                            message = message & If(ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim = "", NullData, dateOpen & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim, dateFormat) & dateClose) & ", "
                        ElseIf Methods(iColumn) = StringData Then
                            ' CO_PrepString receives the column's maximum length and NullData, so
                            ' limiting the length and handling empty cells both happen inside that
                            ' helper.
                            message = message & CO_advTitaniumGP_tgpFunctions.CO_PrepString(ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim, Length(iColumn), NullData) & ", "
                        Else
                            ' For any other kind, an empty cell becomes NullData. Otherwise the
                            ' text goes through CO_PrepSql with the column length and is wrapped
                            ' in single quotes.
                            message = message & If(ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim = "", NullData, "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(ds.Rows(iRows).Item(Headers(iColumn)).ToString.Trim, Length(iColumn), "") & "'") & ", "
                        End If
                    Next
                    ' The last ", " is dropped and the value list is closed with ")". Headers
                    ' always has 46 entries, so at least one value precedes the separator being
                    ' removed.
                    message = Mid(message, 1, (Len(message) - 2)) & ")"
                Next
                ' The closing template pieces are added once, after all rows, to finish the batch.
                message = message & EmployeePayCodeExcelTemplate5
                message = message & EmployeePayCodeExcelTemplate6
                message = message & EmployeePayCodeExcelTemplate7
                ' The shared connection opened earlier is used. Template3 runs before Template4
                ' and again after the pasted batch, so it brackets the paste work.
                sqlcmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                sqlcmd.CommandText = EmployeePayCodeExcelTemplate3
                sqlcmd.ExecuteNonQuery()
                sqlcmd.CommandText = EmployeePayCodeExcelTemplate4
                ' The count returned by ExecuteNonQuery is the number of rows affected by
                ' Template4.
                Dim IntSQLReturn As Integer = sqlcmd.ExecuteNonQuery
                sqlcmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                sqlcmd.CommandType = CommandType.Text
                ' The whole built text, including every pasted row, is sent as a single text
                ' command.
                sqlcmd.CommandText = message
                ' The output parameter is NVarChar with size integratorMaxSqlReturn. Text the
                ' batch assigns to it beyond that size is not returned. The parameter stays in the
                ' command's collection for the final execution too.
                Dim sqlPaste As SqlParameter = sqlcmd.Parameters.Add(sqlString, SqlDbType.NVarChar, integratorMaxSqlReturn)
                sqlcmd.Parameters(sqlString).Direction = ParameterDirection.Output
                ' The shared timeout is applied before the long batch runs and stays on the
                ' command for the final Template3 call.
                sqlcmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                sqlcmd.ExecuteNonQuery()
                ' If the batch never assigns the output parameter, Value is DBNull and ToString
                ' gives an empty string, so the success message is still shown.
                Dim SqlOutString As String = sqlcmd.Parameters(sqlString).Value.ToString
                ' Template3 runs again on the same command after the batch.
                sqlcmd.CommandText = EmployeePayCodeExcelTemplate3
                Dim IntSQLReturn2 As Integer = sqlcmd.ExecuteNonQuery()
                ' The text returned by the batch becomes the main message, shown in LimeGreen with
                ' the end-of-integration text.
                Dim showMessage As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(SqlOutString.Trim, integratorEndMessage, EmployeePayCodeForm, CopyAction, "", Color.LimeGreen, messageConfig)
            Catch ex As Exception
                ' Any exception from the renaming, formatting or any of the SQL executions lands
                ' here and is shown in red with the template hint. The checks before Try are not
                ' covered, so their exceptions reach the caller.
                Dim showMessage As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, wrongHeadersExcelTemplate, EmployeePayCodeForm, CopyAction, "", Color.Red, messageConfig)
            End Try
        End Sub

    End Class
End Namespace
