' Imports rows pasted from the clipboard into the database as one generated SQL batch.
' PasteEmployeeMaintenance first checks add-in flags and reads the clipboard into a DataTable. It
' then renames each column by matching its first-row header against stored lists and adds any of
' the 65 target columns still missing. Each later row is turned into text: coded values are folded
' to canonical strings, amounts and dates are formatted, and text goes through a per-field size.
' Two setup commands run on the shared connection before the batch, DictionaryAddIn.BypassTriggers
' is held True while the batch runs, a closing command follows it, and the batch's output
' parameter text is shown to the user.
Imports System.Data.SqlClient
Imports System.Drawing

Namespace App
Partial Friend Class ClickHandlers

    ''' <summary>
    ''' Click handler; sender and e are never read. The guards run in a fixed order: the add-in
    ''' flags, then the clipboard paste, then the error, processing and unsaved-window checks. Each
    ''' failing guard shows a message and returns, and only when all pass does the import build and
    ''' run its SQL. The clipboard is read before the later checks, so a paste still happens when
    ''' one of those then stops the import.
    ''' </summary>
    Public Shared Sub PasteEmployeeMaintenance(sender As System.Object, e As System.EventArgs)

        ' One command object serves all four executions: the two setup texts, the built batch, and
        ' the closing text. Its parameter collection stays empty until the batch step.
        Dim importCommand As New SqlCommand
        ' Holds the whole batch in memory, and its length grows with rows times fields. For
        ' example, 100 data rows write the 65-name column list 100 times plus 6,500 values.
        Dim sqlText As String = ""
        ' Filled by PasteClipboardIntoTable. Row 0 is read as the header row and every later row
        ' as data.
        Dim importTable As New DataTable


        ' The import goes on only when at least one of DeferredFlag and FlagBit1 is True. With
        ' both False a red message is shown and the clipboard is not read. VB And evaluates both
        ' operands here.
        If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
            Dim shownFlag As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790),
                                                                  StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            Exit Sub
        Else
            ' A False result means the clipboard could not be turned into a table, so the user
            ' gets an options dialog instead of an import.
            If Not LookupHandlers.PasteClipboardIntoTable(importTable) Then
                ' Only a dialog result of 6 leads to BuildReport2. The handler returns after the
                ' dialog whatever the answer, so a failed paste never reaches the import.
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1547456), StringTable.ReadString(1547708), 0, 4, 16) = 6 Then
                    ClipboardReporter.BuildReport2()
                End If
                Exit Sub
            End If
        End If

        ' The three checks hold in this order, and the first that is True shows its message and
        ' returns: HasErrors, then IsProcessing, then IsChanged on PaUprEmployeeMntWindow. The
        ' first two share a caption string and pass no colour.
        If DictionaryAddIn.HasErrors = True Then

            Dim shownCompany As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762),
                                                                     StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub

        ElseIf DictionaryAddIn.IsProcessing = True Then
            Dim shownEntity As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045),
                                                                    StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub

        ElseIf DictionaryAddIn.PaUprEmployeeMntWindow.IsChanged = True Then
            ' Checked last, so an error or processing state is reported before unsaved changes in
            ' the window. This message passes 16 where the two before it pass 0.
            Dim shownSave As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1446145),
                                                                  StringTable.ReadString(1547763), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Exit Sub

        Else

            ' headerText is overwritten for every pasted column. resultMessage is assigned only
            ' after the batch returns normally.
            Dim headerText As String
            Dim resultMessage As String

            ' Three parallel arrays of 65 elements each, since VB array bounds are inclusive (0 to
            ' 64). Index i describes one target field by name, type string and size, and every
            ' later loop uses the same index. Adding a field means setting all three arrays and
            ' raising the bound together.
            Dim fieldNames(64) As String
            Dim fieldSizes(64) As Integer
            Dim fieldTypes(64) As String

            ' Target column names. The header chain renames pasted columns to these, and the
            ' column list of every row's block is written from them in this order.
            fieldNames(0) = StringTable.ReadString(787209)
            fieldNames(1) = StringTable.ReadString(1547812)
            fieldNames(2) = StringTable.ReadString(1142074)
            fieldNames(3) = StringTable.ReadString(1547829)
            fieldNames(4) = StringTable.ReadString(1547846)
            fieldNames(5) = StringTable.ReadString(1547863)
            fieldNames(6) = StringTable.ReadString(1547880)
            fieldNames(7) = StringTable.ReadString(1547897)
            fieldNames(8) = StringTable.ReadString(1547914)
            fieldNames(9) = StringTable.ReadString(1547931)
            fieldNames(10) = StringTable.ReadString(1547948)
            fieldNames(11) = StringTable.ReadString(1547965)
            fieldNames(12) = StringTable.ReadString(1547982)
            fieldNames(13) = StringTable.ReadString(1547999)
            fieldNames(14) = StringTable.ReadString(1548016)
            fieldNames(15) = StringTable.ReadString(1548037)
            fieldNames(16) = StringTable.ReadString(1548058)
            fieldNames(17) = StringTable.ReadString(1548079)
            fieldNames(18) = StringTable.ReadString(1548100)
            fieldNames(19) = StringTable.ReadString(1548121)
            fieldNames(20) = StringTable.ReadString(1548142)
            fieldNames(21) = StringTable.ReadString(1548163)
            fieldNames(22) = StringTable.ReadString(1548184)
            fieldNames(23) = StringTable.ReadString(1548205)
            fieldNames(24) = StringTable.ReadString(1548226)
            fieldNames(25) = StringTable.ReadString(1548247)
            fieldNames(26) = StringTable.ReadString(1548268)
            fieldNames(27) = StringTable.ReadString(1548289)
            fieldNames(28) = StringTable.ReadString(1548310)
            fieldNames(29) = StringTable.ReadString(1548331)
            fieldNames(30) = StringTable.ReadString(1548352)
            fieldNames(31) = StringTable.ReadString(1548373)
            fieldNames(32) = StringTable.ReadString(1548394)
            fieldNames(33) = StringTable.ReadString(1548415)
            fieldNames(34) = StringTable.ReadString(1548436)
            fieldNames(35) = StringTable.ReadString(1548453)
            fieldNames(36) = StringTable.ReadString(1548470)
            fieldNames(37) = StringTable.ReadString(1548517)
            fieldNames(38) = StringTable.ReadString(1548534)
            fieldNames(39) = StringTable.ReadString(1548551)
            fieldNames(40) = StringTable.ReadString(1548568)
            fieldNames(41) = StringTable.ReadString(1548587)
            fieldNames(42) = StringTable.ReadString(1548606)
            fieldNames(43) = StringTable.ReadString(1548625)
            fieldNames(44) = StringTable.ReadString(1548644)
            fieldNames(45) = StringTable.ReadString(1548663)
            fieldNames(46) = StringTable.ReadString(1548682)
            fieldNames(47) = StringTable.ReadString(1548705)
            fieldNames(48) = StringTable.ReadString(1548748)
            fieldNames(49) = StringTable.ReadString(1548773)
            fieldNames(50) = StringTable.ReadString(1548792)
            fieldNames(51) = StringTable.ReadString(1319372)
            fieldNames(52) = StringTable.ReadString(1548811)
            fieldNames(53) = StringTable.ReadString(1548840)
            fieldNames(54) = StringTable.ReadString(1548859)
            fieldNames(55) = StringTable.ReadString(1548878)
            fieldNames(56) = StringTable.ReadString(787192)
            fieldNames(57) = StringTable.ReadString(1093407)
            fieldNames(58) = StringTable.ReadString(916354)
            fieldNames(59) = StringTable.ReadString(888720)
            fieldNames(60) = StringTable.ReadString(888739)
            fieldNames(61) = StringTable.ReadString(888758)
            fieldNames(62) = StringTable.ReadString(888777)
            fieldNames(63) = StringTable.ReadString(888796)
            fieldNames(64) = StringTable.ReadString(1548901)


            ' Only three type strings occur. The 107892 string selects the FormatAmount2 branch
            ' and the 107705 string the FormatDate branch, and the 95057 string falls to the text
            ' branch. Only indexes 3, 4 and 49 use the 107705 type.
            fieldTypes(0) = StringTable.ReadString(95057)
            fieldTypes(1) = StringTable.ReadString(95057)
            fieldTypes(2) = StringTable.ReadString(107892)
            fieldTypes(3) = StringTable.ReadString(107705)
            fieldTypes(4) = StringTable.ReadString(107705)
            fieldTypes(5) = StringTable.ReadString(107892)
            fieldTypes(6) = StringTable.ReadString(107892)
            fieldTypes(7) = StringTable.ReadString(107892)
            fieldTypes(8) = StringTable.ReadString(107892)
            fieldTypes(9) = StringTable.ReadString(107892)
            fieldTypes(10) = StringTable.ReadString(107892)
            fieldTypes(11) = StringTable.ReadString(107892)
            fieldTypes(12) = StringTable.ReadString(107892)
            fieldTypes(13) = StringTable.ReadString(107892)
            fieldTypes(14) = StringTable.ReadString(107892)
            fieldTypes(15) = StringTable.ReadString(107892)
            fieldTypes(16) = StringTable.ReadString(107892)
            fieldTypes(17) = StringTable.ReadString(107892)
            fieldTypes(18) = StringTable.ReadString(107892)
            fieldTypes(19) = StringTable.ReadString(107892)
            fieldTypes(20) = StringTable.ReadString(107892)
            fieldTypes(21) = StringTable.ReadString(107892)
            fieldTypes(22) = StringTable.ReadString(107892)
            fieldTypes(23) = StringTable.ReadString(107892)
            fieldTypes(24) = StringTable.ReadString(107892)
            fieldTypes(25) = StringTable.ReadString(107892)
            fieldTypes(26) = StringTable.ReadString(107892)
            fieldTypes(27) = StringTable.ReadString(107892)
            fieldTypes(28) = StringTable.ReadString(107892)
            fieldTypes(29) = StringTable.ReadString(107892)
            fieldTypes(30) = StringTable.ReadString(107892)
            fieldTypes(31) = StringTable.ReadString(107892)
            fieldTypes(32) = StringTable.ReadString(107892)
            fieldTypes(33) = StringTable.ReadString(107892)
            fieldTypes(34) = StringTable.ReadString(107892)
            fieldTypes(35) = StringTable.ReadString(107892)
            fieldTypes(36) = StringTable.ReadString(107892)
            fieldTypes(37) = StringTable.ReadString(107892)
            fieldTypes(38) = StringTable.ReadString(107892)


            ' From index 39 to 45 the type alternates between the 95057 and 107892 strings, in
            ' step with the sizes 6 and 2 set for the same indexes.
            fieldTypes(39) = StringTable.ReadString(95057)
            fieldTypes(40) = StringTable.ReadString(107892)

            fieldTypes(41) = StringTable.ReadString(95057)
            fieldTypes(42) = StringTable.ReadString(107892)

            fieldTypes(43) = StringTable.ReadString(95057)
            fieldTypes(44) = StringTable.ReadString(107892)
            fieldTypes(45) = StringTable.ReadString(95057)
            fieldTypes(46) = StringTable.ReadString(107892)
            fieldTypes(47) = StringTable.ReadString(107892)

            fieldTypes(48) = StringTable.ReadString(95057)
            fieldTypes(49) = StringTable.ReadString(107705)
            fieldTypes(50) = StringTable.ReadString(95057)
            fieldTypes(51) = StringTable.ReadString(95057)
            fieldTypes(52) = StringTable.ReadString(107892)
            fieldTypes(53) = StringTable.ReadString(107892)
            fieldTypes(54) = StringTable.ReadString(95057)
            fieldTypes(55) = StringTable.ReadString(95057)
            fieldTypes(56) = StringTable.ReadString(95057)
            fieldTypes(57) = StringTable.ReadString(107892)
            fieldTypes(58) = StringTable.ReadString(107892)
            fieldTypes(59) = StringTable.ReadString(95057)
            fieldTypes(60) = StringTable.ReadString(95057)
            fieldTypes(61) = StringTable.ReadString(95057)
            fieldTypes(62) = StringTable.ReadString(95057)
            fieldTypes(63) = StringTable.ReadString(95057)
            fieldTypes(64) = StringTable.ReadString(107892)


            ' Sizes are read only in the text branch, where they are passed to
            ' ExtractLeadingSegment. For amount and date fields they are never used, so the 8 at
            ' index 3, a 107705 field, has no effect.
            fieldSizes(0) = 15
            fieldSizes(1) = 6
            fieldSizes(2) = 1
            fieldSizes(3) = 8
            fieldSizes(4) = 8
            fieldSizes(5) = 1
            fieldSizes(6) = 2
            fieldSizes(7) = 1
            fieldSizes(8) = 1
            fieldSizes(9) = 1
            fieldSizes(10) = 1
            fieldSizes(11) = 2
            fieldSizes(12) = 2
            fieldSizes(13) = 2
            fieldSizes(14) = 21
            fieldSizes(15) = 21
            fieldSizes(16) = 21
            fieldSizes(17) = 21
            fieldSizes(18) = 21
            fieldSizes(19) = 21
            fieldSizes(20) = 21
            fieldSizes(21) = 21
            fieldSizes(22) = 21
            fieldSizes(23) = 21
            fieldSizes(24) = 21
            fieldSizes(25) = 21
            fieldSizes(26) = 21
            fieldSizes(27) = 21
            fieldSizes(28) = 21
            fieldSizes(29) = 21
            fieldSizes(30) = 21
            fieldSizes(31) = 21
            fieldSizes(32) = 21
            fieldSizes(33) = 21
            fieldSizes(34) = 21
            fieldSizes(35) = 21
            fieldSizes(36) = 21
            fieldSizes(37) = 21
            fieldSizes(38) = 2
            fieldSizes(39) = 6
            fieldSizes(40) = 2
            fieldSizes(41) = 6
            fieldSizes(42) = 2
            fieldSizes(43) = 6
            fieldSizes(44) = 2
            fieldSizes(45) = 6
            fieldSizes(46) = 1
            fieldSizes(47) = 2
            fieldSizes(48) = 15
            fieldSizes(49) = 8
            fieldSizes(50) = 31
            fieldSizes(51) = 31
            fieldSizes(52) = 21
            fieldSizes(53) = 21
            fieldSizes(54) = 15
            fieldSizes(55) = 15
            fieldSizes(56) = 15
            fieldSizes(57) = 1
            fieldSizes(58) = 2
            fieldSizes(59) = 50
            fieldSizes(60) = 50
            fieldSizes(61) = 50
            ' Indexes 62 and 63 pass 8000 to ExtractLeadingSegment, and indexes 59 to 61 pass 50.
            ' These are the largest sizes in the table.
            fieldSizes(62) = 8000
            fieldSizes(63) = 8000
            fieldSizes(64) = 1

            Try

                Dim fieldValue As String

                ' Renames each pasted column from its row-0 header. A column whose header matches
                ' no list keeps its name, and later loops reach columns only through the names in
                ' fieldNames, so its data is never written.
                For t As Integer = 0 To importTable.Columns.Count - 1
                    ' If the table has columns but no rows, Rows(0) throws here and the outer
                    ' Catch shows the error. Each header cell is reduced to its alphanumeric token
                    ' before matching.
                    headerText = CStr(LookupHandlers.ExtractAlphanumericToken(importTable.Rows(0).Item(t).ToString()))
                    ' Each list string is searched for the token as a substring, and the first
                    ' branch that matches wins, so the order of the chain decides when a token
                    ' fits several lists. An empty header gives an empty token: Contains would
                    ' accept it, but the length test rejects it, as it does any token of one or
                    ' two characters. If two pasted columns resolve to the same target name, the
                    ' second rename throws DuplicateNameException, which the Catch reports.
                    If StringTable.ReadString(1548924).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(787209)
                    ElseIf StringTable.ReadString(1548967).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547812)
                    ElseIf StringTable.ReadString(1549008).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1142074)
                    ElseIf StringTable.ReadString(1549047).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547829)
                    ElseIf StringTable.ReadString(1549106).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547846)
                    ElseIf StringTable.ReadString(1549161).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547863)
                    ElseIf StringTable.ReadString(1549218).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547880)
                    ElseIf StringTable.ReadString(1549277).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547897)
                    ElseIf StringTable.ReadString(1549400).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547914)
                    ElseIf StringTable.ReadString(1549463).Contains(headerText) And headerText.Length > 2 Then
                        ' Index 64 of fieldNames is matched here, between the branches for indexes
                        ' 8 and 9. Moving this branch changes which target wins when one token
                        ' fits both neighbouring lists.
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548901)
                    ElseIf StringTable.ReadString(1549542).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547931)
                    ElseIf StringTable.ReadString(1549607).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547948)
                    ElseIf StringTable.ReadString(1549672).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547965)
                    ElseIf StringTable.ReadString(1549723).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547982)
                    ElseIf StringTable.ReadString(1549776).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1547999)
                    ElseIf StringTable.ReadString(1549831).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548016)
                    ElseIf StringTable.ReadString(1549898).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548037)
                    ElseIf StringTable.ReadString(1549965).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548058)
                    ElseIf StringTable.ReadString(1550032).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548079)
                    ElseIf StringTable.ReadString(1550099).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548100)
                    ElseIf StringTable.ReadString(1550166).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548121)
                    ElseIf StringTable.ReadString(1550225).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548142)
                    ElseIf StringTable.ReadString(1550284).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548163)
                    ElseIf StringTable.ReadString(1550343).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548184)
                    ElseIf StringTable.ReadString(1550402).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548205)
                    ElseIf StringTable.ReadString(1550461).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548226)
                    ElseIf StringTable.ReadString(1550530).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548247)
                    ElseIf StringTable.ReadString(1550599).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548268)
                    ElseIf StringTable.ReadString(1550668).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548289)
                    ElseIf StringTable.ReadString(1550737).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548310)
                    ElseIf StringTable.ReadString(1550806).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548331)
                    ElseIf StringTable.ReadString(1550885).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548352)
                    ElseIf StringTable.ReadString(1550964).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548373)
                    ElseIf StringTable.ReadString(1551043).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548394)
                    ElseIf StringTable.ReadString(1551122).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548415)
                    ElseIf StringTable.ReadString(1551201).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548436)
                    ElseIf StringTable.ReadString(1551274).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548453)
                    ElseIf StringTable.ReadString(1551337).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548470)
                    ElseIf StringTable.ReadString(1551442).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548517)
                    ElseIf StringTable.ReadString(1551505).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548534)
                    ElseIf StringTable.ReadString(1551550).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548551)
                    ElseIf StringTable.ReadString(1551593).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548568)
                    ElseIf StringTable.ReadString(1551642).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548587)
                    ElseIf StringTable.ReadString(1551689).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548606)
                    ElseIf StringTable.ReadString(1551738).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548625)
                    ElseIf StringTable.ReadString(1551785).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548644)
                    ElseIf StringTable.ReadString(1551834).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548663)
                    ElseIf StringTable.ReadString(1551881).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548682)
                    ElseIf StringTable.ReadString(1551942).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548705)
                    ElseIf StringTable.ReadString(1552043).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548748)
                    ElseIf StringTable.ReadString(1552098).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548773)
                    ElseIf StringTable.ReadString(1552141).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548792)
                    ElseIf StringTable.ReadString(1552184).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1319372)
                    ElseIf StringTable.ReadString(1552227).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548811)
                    ElseIf StringTable.ReadString(1552290).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548840)
                    ElseIf StringTable.ReadString(1552337).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548859)
                    ElseIf StringTable.ReadString(1552408).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1548878)
                    ElseIf StringTable.ReadString(1552479).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(787192)
                    ElseIf StringTable.ReadString(1552518).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(1552658).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(889603).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(889694).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(889785).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(889876).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(889967).Contains(headerText) And headerText.Length > 2 Then
                        importTable.Columns(t).ColumnName = StringTable.ReadString(888796)
                    End If
                Next


                ' Indexes 0 and 1 of fieldNames are required. If the header chain produced either
                ' name nowhere, the import stops before any column is added, so missing key
                ' headers are reported rather than filled in as empty columns.
                If importTable.Columns.IndexOf(StringTable.ReadString(787209)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(1547812)) = -1 Then
                    Dim shownColumns As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1454457),
                                                                             StringTable.ReadString(1547708), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If


                ' Adds every target column still missing so the value loop can read each field by
                ' name. An added column holds DBNull in every row, whose ToString is empty, so
                ' that field is written as the 841564 string.
                For i As Integer = 0 To fieldNames.Length - 1
                    If importTable.Columns.IndexOf(fieldNames(i)) = -1 Then
                        importTable.Columns.Add(fieldNames(i))
                    End If
                Next

                ' Tests the same two names again after the add loop, with a different message and
                ' caption from the first test.
                If importTable.Columns.IndexOf(StringTable.ReadString(787209)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(1547812)) = -1 Then
                    Dim shownMissing As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1552743),
                                                                             StringTable.ReadString(1552947), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' Batch prefix, written once before any row. The 1553004 string used here is
                ' appended again near the end of the suffix.
                sqlText = StringTable.ReadString(1157721)
                sqlText &= StringTable.ReadString(1553004)
                sqlText &= StringTable.ReadString(1553190)
                sqlText &= StringTable.ReadString(1063538)

                fieldValue = ""

                ' Starts at 1 because row 0 is the header row. With only a header row the body
                ' never runs and the batch holds only its prefix and suffix. For three pasted
                ' rows, rows 1 and 2 each add one block starting with the 1556702 string.
                For x As Integer = 1 To importTable.Rows.Count - 1

                    sqlText &= StringTable.ReadString(1556702)


                    ' The full column list is written again for every row, in fieldNames order,
                    ' each name trimmed and followed by the 798982 separator string.
                    For d As Integer = 0 To fieldNames.Length - 1
                        sqlText = sqlText & fieldNames(d).ToString().Trim() & StringTable.ReadString(798982)
                    Next

                    ' Mid keeps all but the last two characters of the text built so far, which
                    ' end with the separator added after the final name. The 892211 string then
                    ' comes before the values.
                    sqlText = Mid(sqlText, 1, Len(sqlText) - 2) & StringTable.ReadString(892211)

                    ' Values come in the same index order as the column list, so the n-th value of
                    ' each row lines up with fieldNames(n).
                    For f As Integer = 0 To fieldNames.Length - 1
                        ' The add loop guarantees that every name exists as a column, so this
                        ' lookup does not fail on a missing column. A DBNull cell gives an empty
                        ' string here.
                        fieldValue = importTable.Rows(x).Item(fieldNames(f)).ToString().Trim()

                        ' Index 2 only. The value has the 108849 and 114459 strings removed and is
                        ' upper-cased, and three spellings fold to the 13381 string and three to
                        ' the 13378 string. A value matching neither case is kept unchanged.
                        If fieldNames(f) = StringTable.ReadString(1142074) Then
                            Select Case UCase(Replace(Replace(fieldValue, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                Case StringTable.ReadString(1142074), StringTable.ReadString(13381), StringTable.ReadString(39355)
                                    fieldValue = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1053814), StringTable.ReadString(13378), StringTable.ReadString(89498)
                                    fieldValue = StringTable.ReadString(13378)
                            End Select

                        End If


                        ' Index 6 is upper-cased, has the 108849 string removed and is trimmed,
                        ' and then eight case groups each pick one canonical string. Unlike the
                        ' index 2 block, Case Else empties the value, so an unrecognised entry is
                        ' written as the 841564 string.
                        If fieldNames(f) = StringTable.ReadString(1547880) Then

                            Select Case fieldValue.ToUpper().Replace(StringTable.ReadString(108849), "").Trim()
                                Case StringTable.ReadString(1556773), StringTable.ReadString(1556786), StringTable.ReadString(95051), StringTable.ReadString(13381)
                                    fieldValue = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1556791), StringTable.ReadString(1556808), StringTable.ReadString(1556817), StringTable.ReadString(13384)
                                    fieldValue = StringTable.ReadString(13384)
                                Case StringTable.ReadString(1556822), StringTable.ReadString(1556845), StringTable.ReadString(95048), StringTable.ReadString(13387)
                                    fieldValue = StringTable.ReadString(13387)
                                Case StringTable.ReadString(1556854), StringTable.ReadString(1556869), StringTable.ReadString(13390)
                                    fieldValue = StringTable.ReadString(13390)
                                Case StringTable.ReadString(1556876), StringTable.ReadString(1556895), StringTable.ReadString(1556902), StringTable.ReadString(13393)
                                    fieldValue = StringTable.ReadString(13393)
                                Case StringTable.ReadString(1556905), StringTable.ReadString(1556928), StringTable.ReadString(108231), StringTable.ReadString(842347)
                                    fieldValue = StringTable.ReadString(842347)
                                Case StringTable.ReadString(1556939), StringTable.ReadString(1160277), StringTable.ReadString(1100630)
                                    fieldValue = StringTable.ReadString(1100630)
                                Case StringTable.ReadString(1556956), StringTable.ReadString(1426656), StringTable.ReadString(1100653)
                                    fieldValue = StringTable.ReadString(1100653)
                                Case Else
                                    fieldValue = ""

                            End Select

                        End If


                        ' Indexes 5, 7, 8, 64, 9, 10, 46 and 47 share one folding to the 13381 or
                        ' 13378 string after three strings are removed. Unmatched values pass
                        ' through unchanged to the FormatAmount2 branch, because all these indexes
                        ' carry the 107892 type.
                        If fieldNames(f) = StringTable.ReadString(1547863) _
                            Or fieldNames(f) = StringTable.ReadString(1547897) _
                            Or fieldNames(f) = StringTable.ReadString(1547914) _
                            Or fieldNames(f) = StringTable.ReadString(1548901) _
                            Or fieldNames(f) = StringTable.ReadString(1547931) _
                            Or fieldNames(f) = StringTable.ReadString(1547948) _
                            Or fieldNames(f) = StringTable.ReadString(1548682) _
                            Or fieldNames(f) = StringTable.ReadString(1548705) Then

                            Select Case UCase(Replace(Replace(Replace(fieldValue, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""), StringTable.ReadString(96365), ""))
                                Case StringTable.ReadString(13381), StringTable.ReadString(5582), StringTable.ReadString(39355)
                                    fieldValue = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13378), StringTable.ReadString(95054), StringTable.ReadString(89498)
                                    fieldValue = StringTable.ReadString(13378)

                            End Select

                        End If

                        ' Index 11 has its own case lists but the same two results, and no Case
                        ' Else, so other values are kept.
                        If fieldNames(f) = StringTable.ReadString(1547965) Then
                            Select Case UCase(Replace(Replace(Replace(fieldValue, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""), StringTable.ReadString(96365), ""))
                                Case StringTable.ReadString(13381), StringTable.ReadString(95057), StringTable.ReadString(1556975), StringTable.ReadString(1556988)
                                    fieldValue = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13378), StringTable.ReadString(1160277), StringTable.ReadString(92630)
                                    fieldValue = StringTable.ReadString(13378)

                            End Select
                        End If


                        ' Index 12 reads the cell again rather than fieldValue. Because no earlier
                        ' block touches this index, the input is the same text, trimmed only after
                        ' the 108849 string is removed. Unmatched values become empty.
                        If fieldNames(f) = StringTable.ReadString(1547982) Then
                            Select Case importTable.Rows(x).Item(fieldNames(f)).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim()
                                Case StringTable.ReadString(1557005), StringTable.ReadString(1557050), StringTable.ReadString(13381)
                                    fieldValue = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1557057), StringTable.ReadString(1557098), StringTable.ReadString(13384)
                                    fieldValue = StringTable.ReadString(13384)
                                Case StringTable.ReadString(1557105), StringTable.ReadString(845139), StringTable.ReadString(13387)
                                    fieldValue = StringTable.ReadString(13387)
                                Case StringTable.ReadString(1557128), StringTable.ReadString(1557155), StringTable.ReadString(13390)
                                    fieldValue = StringTable.ReadString(13390)
                                Case StringTable.ReadString(1557162), StringTable.ReadString(1557211), StringTable.ReadString(13393)
                                    fieldValue = StringTable.ReadString(13393)
                                Case Else
                                    fieldValue = ""

                            End Select
                        End If


                        ' Index 13 folds its cases to the 13381 or 13378 string. The 95057 string
                        ' maps to 13378 here, while the index 11 block maps the same string to
                        ' 13381.
                        If fieldNames(f) = StringTable.ReadString(1547999) Then
                            Select Case UCase(Replace(Replace(Replace(fieldValue, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""), StringTable.ReadString(96365), ""))
                                Case StringTable.ReadString(13381), StringTable.ReadString(95048), StringTable.ReadString(1557218)
                                    fieldValue = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13378), StringTable.ReadString(95057), StringTable.ReadString(1462213)
                                    fieldValue = StringTable.ReadString(13378)

                            End Select

                        End If

                        ' Formatting by type. In every branch an empty value becomes the 841564
                        ' string, which the append step writes bare. Non-empty amounts go through
                        ' FormatAmount2 with the 13378 string and 2.
                        If fieldTypes(f) = StringTable.ReadString(107892) Then

                            fieldValue = CStr(If(fieldValue = "",
                                                 StringTable.ReadString(841564),
                                                 LookupHandlers.FormatAmount2(fieldValue, StringTable.ReadString(13378), 2)
                                                 ))
                        ElseIf fieldTypes(f) = StringTable.ReadString(107705) Then
                            ' Dates are formatted with the 95327 pattern string, and every single
                            ' quote is doubled so that it cannot close the SQL literal early. They
                            ' are wrapped between the 928979 and 892273 strings here, so the
                            ' append step adds only the separator.
                            fieldValue = If(fieldValue = "",
                                            StringTable.ReadString(841564),
                                            StringTable.ReadString(928979) & Replace(LookupHandlers.FormatDate(fieldValue, StringTable.ReadString(95327)), "'", "''") & StringTable.ReadString(892273)
                                            )
                        Else
                            ' Text is passed to ExtractLeadingSegment with its field size, for
                            ' example 31 for indexes 50 and 51, and its single quotes are then
                            ' doubled. Its wrapper is added at append time instead.
                            fieldValue = If(fieldValue = "",
                                            StringTable.ReadString(841564),
                                            Replace(LookupHandlers.ExtractLeadingSegment(fieldValue, fieldSizes(f), ""), "'", "''")
                                            )

                        End If


                        ' Any value equal to the 841564 string takes this branch, including a text
                        ' value that equals it after processing, which is therefore written
                        ' without the text wrapper.
                        If fieldValue = StringTable.ReadString(841564) Then

                            sqlText = sqlText &
                                      fieldValue &
                                      StringTable.ReadString(798982)

                        ElseIf fieldTypes(f) = StringTable.ReadString(107892) Then
                            ' Amounts are appended as formatted, with no wrapper, followed by the
                            ' separator.
                            sqlText = sqlText &
                                      fieldValue &
                                      StringTable.ReadString(798982)
                        ElseIf fieldTypes(f) = StringTable.ReadString(107705) Then
                            ' Dates already carry their wrapper from the formatting step, so only
                            ' the separator is added.
                            sqlText = sqlText &
                                      fieldValue &
                                      StringTable.ReadString(798982)
                        Else

                            ' Text values get the 18808 and 827095 strings around them, and the
                            ' closing string takes the place of the separator the other branches
                            ' append.
                            sqlText = sqlText &
                                      StringTable.ReadString(18808) &
                                      fieldValue &
                                      StringTable.ReadString(827095)
                        End If

                    Next

                    ' Trims the last two characters of the row text, as was done after the column
                    ' list, then the 794957 string closes this row's block.
                    sqlText = Mid(sqlText, 1, Len(sqlText) - 2) & StringTable.ReadString(794957)
                Next

                ' Batch suffix, written once after all rows.
                sqlText &= StringTable.ReadString(1063644)
                sqlText &= StringTable.ReadString(1063663)
                sqlText &= StringTable.ReadString(1160320)
                sqlText &= StringTable.ReadString(1063924)
                sqlText &= StringTable.ReadString(1160558)
                ' The 806818 placeholder in the 1557235 string is replaced with
                ' DictionaryAddIn.ServerName2, so the batch text depends on the current server
                ' name.
                sqlText = sqlText &
                          StringTable.ReadString(1557235).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) &
                          StringTable.ReadString(87886)
                sqlText &= StringTable.ReadString(1553004)
                sqlText &= StringTable.ReadString(910160)

                ' EnsureConnected(False) is called before the shared DictionaryAddIn.Connection is
                ' assigned. The command only borrows that connection, and this handler never
                ' closes it.
                DictionaryAddIn.EnsureConnected(False)
                importCommand.Connection = DictionaryAddIn.Connection
                importCommand.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                importCommand.CommandType = CommandType.Text
                ' Setup runs in order: the 910211 text, then the 910425 text. Both run before the
                ' batch, with no parameters attached.
                importCommand.CommandText = StringTable.ReadString(910211)

                Dim firstResult As Integer = importCommand.ExecuteNonQuery()

                importCommand.CommandText = StringTable.ReadString(910425)

                Dim secondResult As Integer = importCommand.ExecuteNonQuery()


                importCommand.CommandText = sqlText
                ' The batch reports back through one output parameter of up to 4000 characters. It
                ' is added only now, so the setup commands ran without it.
                Dim outputParameter As SqlParameter = importCommand.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                importCommand.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                importCommand.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                ' BypassTriggers is True only while the batch runs and is reset in Finally, so it
                ' is False again whether the batch succeeds or throws.
                DictionaryAddIn.BypassTriggers = True
                Try
                    ' If this throws, resultMessage stays unassigned, the Finally still resets the
                    ' flag and runs the closing command, and the exception then reaches the outer
                    ' Catch. An exception thrown inside Finally would replace the one already in
                    ' flight.
                    Dim insertResult As Integer = importCommand.ExecuteNonQuery()
                    ' Read only after ExecuteNonQuery has returned, since the output value is set
                    ' on the parameter once the batch has finished.
                    resultMessage = importCommand.Parameters(StringTable.ReadString(912677)).Value.ToString()
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    ' Runs the same text as the first setup command once the batch has finished,
                    ' also when it throws.
                    importCommand.CommandText = StringTable.ReadString(910211)
                    Dim lastResult As Integer = importCommand.ExecuteNonQuery()
                End Try

                ' Success message: the 1599409 string followed by the trimmed output text, shown
                ' in LimeGreen.
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1599409) & resultMessage.Trim(), StringTable.ReadString(1599520), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))


            Catch ex As Exception
                ' Any exception from header mapping, SQL building or the commands ends here. The
                ' handler shows the error text and returns, and none of the remaining steps in the
                ' Try block run but the closing command of a failed batch.
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1547708), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                ' Leaves after reporting the error, so the success message is never shown for a
                ' failed import.
                Exit Sub
            End Try

        End If

        ' Only a completed import reaches this point; every guard and the Catch leave earlier
        ' through their own Exit Sub.
        Exit Sub

    End Sub

End Class

End Namespace
