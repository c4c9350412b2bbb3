' Turns a table pasted from the clipboard into one long text script built row by row, then shows
' that script or hands it to an external tool. The handler runs a fixed sequence: state guards,
' the paste, renaming header cells to fixed column names, a check for required columns, and
' padding with any missing columns. It then loops over the data rows. For each row it runs one
' database lookup on the shared DictionaryAddIn connection and appends table-string fragments
' carrying the row's values to the script. Each error path shows a message and ends the handler,
' except for split-count mismatches, which only skip part of a row.
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers

        ''' <summary>
        ''' Shared click handler. Everything it needs comes from DictionaryAddIn state, the
        ''' clipboard and StringTable, and its only outputs are messages, the external tool and
        ''' clearing the clipboard.
        ''' </summary>
        Public Shared Sub PasteProjectInventoryTransfer(ByVal sender As Object, ByVal e As System.EventArgs)
            ' A single command object is reused for every per-row lookup. Only its CommandText
            ' changes between rows.
            Dim PADS0257CL As New SqlCommand
            Dim PADS0257DR As SqlDataReader
            ' Holds the most recent per-row lookup text. The Catch at the end appends it to the
            ' error message, so it stays empty if a failure happens before the first lookup is
            ' built.
            Dim PADS0257SQL As String = ""
            Dim PADS0257DT As New DataTable
            Dim PADS0257Colvalu As String
            Dim PADS0257Query As String
            Dim PADS0257SQLValues As String
            ' Running row number that is spliced into every per-row fragment. It starts at 1 and
            ' rises once per data row, so it always equals the data row index Rn.
            Dim PADS0257Line As Integer = 0

            ' Runs only when at least one of the two DictionaryAddIn flags is set. With both
            ' false, a red message is shown and nothing is read from the clipboard.
            If ((DictionaryAddIn.DeferredFlag = False) And (DictionaryAddIn.FlagBit1 = False)) Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            ' This text is reused inside the titles and bodies of later dialogs, so all of them
            ' name the same target.
            PADS0257Query = StringTable.ReadString(1974379)

            ' PasteClipboardIntoTable fills the table and reports success. On failure, a dialog
            ' result of 6 copies a short report before leaving. Any other result falls through to
            ' the end of the sub, because the whole processing branch sits in the Else.
            If Not LookupHandlers.PasteClipboardIntoTable(PADS0257DT) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1091106) & PADS0257Query & StringTable.ReadString(795755), StringTable.ReadString(1091320) & PADS0257Query, 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyShortReport()
                    Exit Sub
                End If
            Else
                ' These two checks run only after a successful paste. Pending errors or an
                ' operation still in progress block the run before any column work is done.
                If DictionaryAddIn.HasErrors Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                If DictionaryAddIn.IsProcessing Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' Receives the parts of a dash-separated cell in the two split blocks near the end
                ' of the row loop. It is reassigned for each cell that gets split.
                Dim PADS0257AR As Array
                ' Taken from the lookup row as a stored value minus 1, and used as the power of
                ' ten that scales the quantity.
                Dim PADS0257Seq As Integer
                ' Taken from the lookup row. Only the values 3 and 2 add the extra blocks for the
                ' 1976308 column; any other value, including 0 when the lookup finds nothing, adds
                ' none.
                Dim PADS0257LengthDecimal As Integer
                Dim PADS0257Val As Decimal

                Dim PADS0257QryfinalList() As String
                ' ReDim with upper bound 90 gives 91 slots, indices 0 through 90. The two arrays
                ' below use the same bound.
                ReDim PADS0257QryfinalList(90)
                Dim PADS0257FieldLength(90) As Integer
                Dim PADS0257Fieldtype(90) As String

                ' Fixed column names the rest of the handler reads cells by. After header mapping,
                ' every name here that the pasted table lacks is added as an empty column, so
                ' later lookups by name do not fail on optional columns. The index order only
                ' decides the order in which those added columns appear.
                PADS0257QryfinalList(0) = StringTable.ReadString(1974422)
                PADS0257QryfinalList(1) = StringTable.ReadString(1974455)
                PADS0257QryfinalList(2) = StringTable.ReadString(787307)
                PADS0257QryfinalList(3) = StringTable.ReadString(1974492)
                PADS0257QryfinalList(4) = StringTable.ReadString(1849273)
                PADS0257QryfinalList(5) = StringTable.ReadString(1912186)
                PADS0257QryfinalList(6) = StringTable.ReadString(1849371)
                PADS0257QryfinalList(7) = StringTable.ReadString(1849380)
                PADS0257QryfinalList(8) = StringTable.ReadString(1849405)
                PADS0257QryfinalList(9) = StringTable.ReadString(787124)
                PADS0257QryfinalList(10) = StringTable.ReadString(1974519)
                PADS0257QryfinalList(11) = StringTable.ReadString(787141)
                PADS0257QryfinalList(12) = StringTable.ReadString(1233186)
                PADS0257QryfinalList(13) = StringTable.ReadString(1974556)
                PADS0257QryfinalList(14) = StringTable.ReadString(915880)
                PADS0257QryfinalList(15) = StringTable.ReadString(1849499)
                PADS0257QryfinalList(16) = StringTable.ReadString(1974577)
                PADS0257QryfinalList(17) = StringTable.ReadString(1849520)
                PADS0257QryfinalList(18) = StringTable.ReadString(1974610)
                PADS0257QryfinalList(19) = StringTable.ReadString(1974645)
                PADS0257QryfinalList(20) = StringTable.ReadString(1974674)
                PADS0257QryfinalList(21) = StringTable.ReadString(1974713)
                PADS0257QryfinalList(22) = StringTable.ReadString(1974738)
                PADS0257QryfinalList(23) = StringTable.ReadString(1974755)
                PADS0257QryfinalList(24) = StringTable.ReadString(1974774)
                PADS0257QryfinalList(25) = StringTable.ReadString(1974815)
                PADS0257QryfinalList(26) = StringTable.ReadString(1974842)
                PADS0257QryfinalList(27) = StringTable.ReadString(1849441)
                PADS0257QryfinalList(28) = StringTable.ReadString(1974857)
                PADS0257QryfinalList(29) = StringTable.ReadString(1974884)
                PADS0257QryfinalList(30) = StringTable.ReadString(1974909)
                PADS0257QryfinalList(31) = StringTable.ReadString(1974930)
                PADS0257QryfinalList(32) = StringTable.ReadString(1974949)
                PADS0257QryfinalList(33) = StringTable.ReadString(1974966)
                PADS0257QryfinalList(34) = StringTable.ReadString(1974983)
                PADS0257QryfinalList(35) = StringTable.ReadString(1975008)
                PADS0257QryfinalList(36) = StringTable.ReadString(1975039)
                PADS0257QryfinalList(37) = StringTable.ReadString(1975068)
                PADS0257QryfinalList(38) = StringTable.ReadString(1975095)
                PADS0257QryfinalList(39) = StringTable.ReadString(1975134)
                PADS0257QryfinalList(40) = StringTable.ReadString(1975167)
                PADS0257QryfinalList(41) = StringTable.ReadString(1975198)
                PADS0257QryfinalList(42) = StringTable.ReadString(1975245)
                PADS0257QryfinalList(43) = StringTable.ReadString(1975294)
                PADS0257QryfinalList(44) = StringTable.ReadString(1975343)
                PADS0257QryfinalList(45) = StringTable.ReadString(1975374)
                PADS0257QryfinalList(46) = StringTable.ReadString(1975397)
                PADS0257QryfinalList(47) = StringTable.ReadString(1975424)
                PADS0257QryfinalList(48) = StringTable.ReadString(1975457)
                PADS0257QryfinalList(49) = StringTable.ReadString(1975492)
                PADS0257QryfinalList(50) = StringTable.ReadString(1975535)
                PADS0257QryfinalList(51) = StringTable.ReadString(1975582)
                PADS0257QryfinalList(52) = StringTable.ReadString(1975609)
                PADS0257QryfinalList(53) = StringTable.ReadString(1975636)
                PADS0257QryfinalList(54) = StringTable.ReadString(1975667)
                PADS0257QryfinalList(55) = StringTable.ReadString(1975696)
                PADS0257QryfinalList(56) = StringTable.ReadString(1975731)
                PADS0257QryfinalList(57) = StringTable.ReadString(1975754)
                PADS0257QryfinalList(58) = StringTable.ReadString(1975789)
                PADS0257QryfinalList(59) = StringTable.ReadString(1975810)
                PADS0257QryfinalList(60) = StringTable.ReadString(1975851)
                PADS0257QryfinalList(61) = StringTable.ReadString(1975880)
                PADS0257QryfinalList(62) = StringTable.ReadString(1154403)
                PADS0257QryfinalList(63) = StringTable.ReadString(1975927)
                PADS0257QryfinalList(64) = StringTable.ReadString(1975960)
                PADS0257QryfinalList(65) = StringTable.ReadString(1912049)
                PADS0257QryfinalList(66) = StringTable.ReadString(1912094)
                PADS0257QryfinalList(67) = StringTable.ReadString(916180)
                PADS0257QryfinalList(68) = StringTable.ReadString(1912111)
                PADS0257QryfinalList(69) = StringTable.ReadString(1975983)
                PADS0257QryfinalList(70) = StringTable.ReadString(1912032)
                PADS0257QryfinalList(71) = StringTable.ReadString(1976002)
                PADS0257QryfinalList(72) = StringTable.ReadString(1976023)
                PADS0257QryfinalList(73) = StringTable.ReadString(1261597)
                PADS0257QryfinalList(74) = StringTable.ReadString(1976050)
                PADS0257QryfinalList(75) = StringTable.ReadString(1976075)
                PADS0257QryfinalList(76) = StringTable.ReadString(1976112)
                PADS0257QryfinalList(77) = StringTable.ReadString(1976159)
                PADS0257QryfinalList(78) = StringTable.ReadString(1976202)
                PADS0257QryfinalList(79) = StringTable.ReadString(1976219)
                PADS0257QryfinalList(80) = StringTable.ReadString(1320075)
                PADS0257QryfinalList(81) = StringTable.ReadString(1976236)
                PADS0257QryfinalList(82) = StringTable.ReadString(1976253)
                PADS0257QryfinalList(83) = StringTable.ReadString(1976270)
                PADS0257QryfinalList(84) = StringTable.ReadString(1320058)
                PADS0257QryfinalList(85) = StringTable.ReadString(1320245)
                PADS0257QryfinalList(86) = StringTable.ReadString(1320041)
                PADS0257QryfinalList(87) = StringTable.ReadString(1976287)
                PADS0257QryfinalList(88) = StringTable.ReadString(1976308)
                PADS0257QryfinalList(89) = StringTable.ReadString(1976327)
                PADS0257QryfinalList(90) = StringTable.ReadString(1976340)

                PADS0257Fieldtype(0) = StringTable.ReadString(95057)
                PADS0257Fieldtype(1) = StringTable.ReadString(107892)
                PADS0257Fieldtype(2) = StringTable.ReadString(107892)
                PADS0257Fieldtype(3) = StringTable.ReadString(107892)
                PADS0257Fieldtype(4) = StringTable.ReadString(95057)
                PADS0257Fieldtype(5) = StringTable.ReadString(107892)
                PADS0257Fieldtype(6) = StringTable.ReadString(107705)
                PADS0257Fieldtype(7) = StringTable.ReadString(95057)
                PADS0257Fieldtype(8) = StringTable.ReadString(95057)
                PADS0257Fieldtype(9) = StringTable.ReadString(95057)
                PADS0257Fieldtype(10) = StringTable.ReadString(107892)
                PADS0257Fieldtype(11) = StringTable.ReadString(95057)
                PADS0257Fieldtype(12) = StringTable.ReadString(107892)
                PADS0257Fieldtype(13) = StringTable.ReadString(107892)
                PADS0257Fieldtype(14) = StringTable.ReadString(95057)
                PADS0257Fieldtype(15) = StringTable.ReadString(107892)
                PADS0257Fieldtype(16) = StringTable.ReadString(107892)
                PADS0257Fieldtype(17) = StringTable.ReadString(107892)
                PADS0257Fieldtype(18) = StringTable.ReadString(107892)
                PADS0257Fieldtype(19) = StringTable.ReadString(107892)
                PADS0257Fieldtype(20) = StringTable.ReadString(107892)
                PADS0257Fieldtype(21) = StringTable.ReadString(107892)
                PADS0257Fieldtype(22) = StringTable.ReadString(95057)
                PADS0257Fieldtype(23) = StringTable.ReadString(107892)
                PADS0257Fieldtype(24) = StringTable.ReadString(107892)
                PADS0257Fieldtype(25) = StringTable.ReadString(107892)
                PADS0257Fieldtype(26) = StringTable.ReadString(107892)
                PADS0257Fieldtype(27) = StringTable.ReadString(107892)
                PADS0257Fieldtype(28) = StringTable.ReadString(107892)
                PADS0257Fieldtype(29) = StringTable.ReadString(95057)
                PADS0257Fieldtype(30) = StringTable.ReadString(107705)
                PADS0257Fieldtype(31) = StringTable.ReadString(107892)
                PADS0257Fieldtype(32) = StringTable.ReadString(107892)
                PADS0257Fieldtype(33) = StringTable.ReadString(107892)
                PADS0257Fieldtype(34) = StringTable.ReadString(107892)
                PADS0257Fieldtype(35) = StringTable.ReadString(107892)
                PADS0257Fieldtype(36) = StringTable.ReadString(107892)
                PADS0257Fieldtype(37) = StringTable.ReadString(107892)
                PADS0257Fieldtype(38) = StringTable.ReadString(107892)
                PADS0257Fieldtype(39) = StringTable.ReadString(107892)
                PADS0257Fieldtype(40) = StringTable.ReadString(107892)
                PADS0257Fieldtype(41) = StringTable.ReadString(107892)
                PADS0257Fieldtype(42) = StringTable.ReadString(107892)
                PADS0257Fieldtype(43) = StringTable.ReadString(107892)
                PADS0257Fieldtype(44) = StringTable.ReadString(107892)
                PADS0257Fieldtype(45) = StringTable.ReadString(107892)
                PADS0257Fieldtype(46) = StringTable.ReadString(107892)
                PADS0257Fieldtype(47) = StringTable.ReadString(107892)
                PADS0257Fieldtype(48) = StringTable.ReadString(107892)
                PADS0257Fieldtype(49) = StringTable.ReadString(107892)
                PADS0257Fieldtype(50) = StringTable.ReadString(107892)
                PADS0257Fieldtype(51) = StringTable.ReadString(95057)
                PADS0257Fieldtype(52) = StringTable.ReadString(107892)
                PADS0257Fieldtype(53) = StringTable.ReadString(107892)
                PADS0257Fieldtype(54) = StringTable.ReadString(107892)
                PADS0257Fieldtype(55) = StringTable.ReadString(107892)
                PADS0257Fieldtype(56) = StringTable.ReadString(107892)
                PADS0257Fieldtype(57) = StringTable.ReadString(107892)
                PADS0257Fieldtype(58) = StringTable.ReadString(107892)
                PADS0257Fieldtype(59) = StringTable.ReadString(107892)
                PADS0257Fieldtype(60) = StringTable.ReadString(107892)
                PADS0257Fieldtype(61) = StringTable.ReadString(107892)
                PADS0257Fieldtype(62) = StringTable.ReadString(107892)
                PADS0257Fieldtype(63) = StringTable.ReadString(107892)
                PADS0257Fieldtype(64) = StringTable.ReadString(107892)
                PADS0257Fieldtype(65) = StringTable.ReadString(107892)
                PADS0257Fieldtype(66) = StringTable.ReadString(95057)
                PADS0257Fieldtype(67) = StringTable.ReadString(107892)
                PADS0257Fieldtype(68) = StringTable.ReadString(107892)
                PADS0257Fieldtype(69) = StringTable.ReadString(107892)
                PADS0257Fieldtype(70) = StringTable.ReadString(95057)
                PADS0257Fieldtype(71) = StringTable.ReadString(95057)
                PADS0257Fieldtype(72) = StringTable.ReadString(107892)
                PADS0257Fieldtype(73) = StringTable.ReadString(95057)
                PADS0257Fieldtype(74) = StringTable.ReadString(95057)
                PADS0257Fieldtype(75) = StringTable.ReadString(107892)
                PADS0257Fieldtype(76) = StringTable.ReadString(107892)
                PADS0257Fieldtype(77) = StringTable.ReadString(107892)
                PADS0257Fieldtype(78) = StringTable.ReadString(107892)
                PADS0257Fieldtype(79) = StringTable.ReadString(107892)
                PADS0257Fieldtype(80) = StringTable.ReadString(107705)
                PADS0257Fieldtype(81) = StringTable.ReadString(95057)
                PADS0257Fieldtype(82) = StringTable.ReadString(107892)
                PADS0257Fieldtype(83) = StringTable.ReadString(107892)
                PADS0257Fieldtype(84) = StringTable.ReadString(95057)
                PADS0257Fieldtype(85) = StringTable.ReadString(107705)
                PADS0257Fieldtype(86) = StringTable.ReadString(107892)
                PADS0257Fieldtype(87) = StringTable.ReadString(107892)
                PADS0257Fieldtype(88) = StringTable.ReadString(95057)
                PADS0257Fieldtype(89) = StringTable.ReadString(95057)
                PADS0257Fieldtype(90) = StringTable.ReadString(95057)

                PADS0257Fieldtype(0) = 17
                PADS0257Fieldtype(1) = 2
                PADS0257Fieldtype(2) = 4
                PADS0257Fieldtype(3) = 4
                PADS0257Fieldtype(4) = 17
                PADS0257Fieldtype(5) = 4
                PADS0257Fieldtype(6) = 8
                PADS0257Fieldtype(7) = 15
                PADS0257Fieldtype(8) = 15
                PADS0257Fieldtype(9) = 31
                PADS0257Fieldtype(10) = 1
                PADS0257Fieldtype(11) = 11
                PADS0257Fieldtype(12) = 9
                PADS0257Fieldtype(13) = 9
                PADS0257Fieldtype(14) = 9
                PADS0257Fieldtype(15) = 9
                PADS0257Fieldtype(16) = 9
                PADS0257Fieldtype(17) = 9
                PADS0257Fieldtype(18) = 9
                PADS0257Fieldtype(19) = 9
                PADS0257Fieldtype(20) = 9
                PADS0257Fieldtype(21) = 9
                PADS0257Fieldtype(22) = 15
                PADS0257Fieldtype(23) = 9
                PADS0257Fieldtype(24) = 9
                PADS0257Fieldtype(25) = 9
                PADS0257Fieldtype(26) = 9
                PADS0257Fieldtype(27) = 2
                PADS0257Fieldtype(28) = 9
                PADS0257Fieldtype(29) = 11
                PADS0257Fieldtype(30) = 8
                PADS0257Fieldtype(31) = 9
                PADS0257Fieldtype(32) = 9
                PADS0257Fieldtype(33) = 9
                PADS0257Fieldtype(34) = 2
                PADS0257Fieldtype(35) = 9
                PADS0257Fieldtype(36) = 9
                PADS0257Fieldtype(37) = 9
                PADS0257Fieldtype(38) = 9
                PADS0257Fieldtype(39) = 9
                PADS0257Fieldtype(40) = 9
                PADS0257Fieldtype(41) = 9
                PADS0257Fieldtype(42) = 9
                PADS0257Fieldtype(43) = 9
                PADS0257Fieldtype(44) = 9
                PADS0257Fieldtype(45) = 9
                PADS0257Fieldtype(46) = 9
                PADS0257Fieldtype(47) = 9
                PADS0257Fieldtype(48) = 9
                PADS0257Fieldtype(49) = 9
                PADS0257Fieldtype(50) = 4
                PADS0257Fieldtype(51) = 15
                PADS0257Fieldtype(52) = 9
                PADS0257Fieldtype(53) = 2
                PADS0257Fieldtype(54) = 1
                PADS0257Fieldtype(55) = 2
                PADS0257Fieldtype(56) = 4
                PADS0257Fieldtype(57) = 4
                PADS0257Fieldtype(58) = 4
                PADS0257Fieldtype(59) = 4
                PADS0257Fieldtype(60) = 4
                PADS0257Fieldtype(61) = 4
                PADS0257Fieldtype(62) = 4
                PADS0257Fieldtype(63) = 4
                PADS0257Fieldtype(64) = 4
                PADS0257Fieldtype(65) = 2
                PADS0257Fieldtype(66) = 15
                PADS0257Fieldtype(67) = 9
                PADS0257Fieldtype(68) = 9
                PADS0257Fieldtype(69) = 9
                PADS0257Fieldtype(70) = 11
                PADS0257Fieldtype(71) = 17
                PADS0257Fieldtype(72) = 1
                PADS0257Fieldtype(73) = 11
                PADS0257Fieldtype(74) = 15
                PADS0257Fieldtype(75) = 9
                PADS0257Fieldtype(76) = 9
                PADS0257Fieldtype(77) = 9
                PADS0257Fieldtype(78) = 2
                PADS0257Fieldtype(79) = 9
                PADS0257Fieldtype(80) = 8
                PADS0257Fieldtype(81) = 15
                PADS0257Fieldtype(82) = 2
                PADS0257Fieldtype(83) = 2
                PADS0257Fieldtype(84) = 15
                PADS0257Fieldtype(85) = 8
                PADS0257Fieldtype(86) = 9
                PADS0257Fieldtype(87) = 4
                PADS0257Fieldtype(88) = 21
                PADS0257Fieldtype(89) = 35
                PADS0257Fieldtype(90) = 35

                ' One Try covers header mapping, the lookups and script assembly. Any exception,
                ' such as a renaming clash or an unconvertible quantity, ends in the single
                ' message at the Catch.
                Try
                    Dim PADS0257Colindex As Integer
                    ' Row 0 of the pasted table is taken as the header row. With no rows at all,
                    ' Rows(0) throws and the Catch reports it.
                    For PADS0257Colindex = 0 To PADS0257DT.Columns.Count - 1
                        ' Each header cell is reduced to a token by ExtractAlphanumericToken
                        ' before matching. This lets spacing or punctuation differences in pasted
                        ' headers still match.
                        PADS0257Colvalu = CStr(LookupHandlers.ExtractAlphanumericToken(PADS0257DT.Rows(0)(PADS0257Colindex).ToString))
                        ' Matching is a substring test in the direction
                        ' alias-text.Contains(token), so a header matches when its token appears
                        ' anywhere inside that alias text. Length > 2 rejects the empty token,
                        ' which Contains always accepts, and very short tokens that would match by
                        ' accident. The first branch that matches wins, so a token found in two
                        ' alias texts gets the earlier name. Two headers mapped to the same name
                        ' make ColumnName throw a duplicate-name exception, which lands in the
                        ' Catch.
                        If StringTable.ReadString(1976357).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1849380)
                        ElseIf StringTable.ReadString(1976414).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1849405)
                        ElseIf StringTable.ReadString(1976471).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(787124)
                        ElseIf StringTable.ReadString(1976516).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(787141)
                        ElseIf StringTable.ReadString(1976551).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1233186)
                        ElseIf StringTable.ReadString(1976572).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(915880)
                        ElseIf StringTable.ReadString(1850824).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1849499)
                        ElseIf StringTable.ReadString(1976585).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1849441)
                        ElseIf StringTable.ReadString(1976646).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1974738)
                        ElseIf StringTable.ReadString(1976691).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1976327)
                        ElseIf StringTable.ReadString(1976720).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1976340)
                        ElseIf StringTable.ReadString(1976753).Contains(PADS0257Colvalu) And PADS0257Colvalu.Length > 2 Then
                            PADS0257DT.Columns(PADS0257Colindex).ColumnName = StringTable.ReadString(1976308)
                        End If
                    Next

                    ' Five mapped names are required. If any is missing, the handler stops before
                    ' touching the database.
                    If PADS0257DT.Columns.IndexOf(StringTable.ReadString(1849380)) = -1 Or PADS0257DT.Columns.IndexOf(StringTable.ReadString(1849405)) = -1 Or
                        PADS0257DT.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or PADS0257DT.Columns.IndexOf(StringTable.ReadString(787141)) = -1 Or
                        PADS0257DT.Columns.IndexOf(StringTable.ReadString(1233186)) = -1 Then

                        ' The message text is a prefix, then a fragment for each of the first four
                        ' checked names that is absent (the IIf adds an empty string when
                        ' present), then a suffix. The 16 passed here differs from the 0 used by
                        ' the earlier guard messages.
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(1706390) _
                                           + IIf(PADS0257DT.Columns.IndexOf(StringTable.ReadString(1849380)) = -1, StringTable.ReadString(1976812), "") _
                                           + IIf(PADS0257DT.Columns.IndexOf(StringTable.ReadString(1849405)) = -1, StringTable.ReadString(1976845), "") _
                                           + IIf(PADS0257DT.Columns.IndexOf(StringTable.ReadString(787124)) = -1, StringTable.ReadString(1976876), "") _
                                           + IIf(PADS0257DT.Columns.IndexOf(StringTable.ReadString(787141)) = -1, StringTable.ReadString(1976903), "") _
                                           + StringTable.ReadString(1706563), StringTable.ReadString(1091320) & PADS0257Query, 0, 16, "", Nothing, StringTable.ReadString(12546))

                        Exit Sub

                    End If

                    ' Columns added here are plain text columns with no values. Their cells read
                    ' as DBNull, whose ToString is empty, so the blank tests below treat them as
                    ' not supplied.
                    For PADS0257Colindex = 0 To PADS0257QryfinalList.Length - 1
                        If PADS0257DT.Columns.IndexOf(PADS0257QryfinalList(PADS0257Colindex)) = -1 Then
                            PADS0257DT.Columns.Add(PADS0257QryfinalList(PADS0257Colindex))
                        End If
                    Next

                    ' The script starts with two fixed header fragments. It is only assembled
                    ' here, never executed; the only SQL sent to the server is the per-row lookup.
                    PADS0257Line = 1
                    PADS0257SQLValues = ""
                    PADS0257SQLValues += StringTable.ReadString(1976924)
                    PADS0257SQLValues += StringTable.ReadString(1976955)

                    ' The connection is made ready once, before the loop, and every lookup in the
                    ' loop uses this same connection.
                    DictionaryAddIn.EnsureConnected(False)
                    PADS0257CL.Connection = DictionaryAddIn.Connection
                    PADS0257CL.CommandType = CommandType.Text

                    ' When the switch on the appraisal window is set to 1, two more fixed
                    ' fragments go into the script header. Any other value leaves the header as
                    ' the two fragments above.
                    If (DictionaryAddIn.AppraisalWindow.ScrollExpandSwitch.Value = 1) Then
                        PADS0257SQLValues += StringTable.ReadString(1977201)
                        PADS0257SQLValues += StringTable.ReadString(1977302)
                    End If

                    ' Starts at 1 to skip the header row. A paste with only a header gives a
                    ' script holding just the header fragments.
                    For PADS0257Rn As Integer = 1 To PADS0257DT.Rows.Count - 1
                        ' The trimmed value from the required 787124 column is placed inside the
                        ' lookup text with every apostrophe doubled, so a value like O'Hara is
                        ' sent as O''Hara and stays one literal.
                        PADS0257SQL = StringTable.ReadString(1977407) & PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(787124)).ToString.Trim().Replace("'", "''") & StringTable.ReadString(18808)
                        PADS0257CL.CommandText = PADS0257SQL

                        ' The reader is closed in Finally, even when a read fails. The next row
                        ' reuses the same command on the same connection, which would otherwise
                        ' still hold an open reader.
                        PADS0257DR = PADS0257CL.ExecuteReader()
                        Try
                            ' Only the first returned row is used. With no match, both scale
                            ' values fall back to 0, which means a factor of 1 and no extra blocks
                            ' for this row.
                            If PADS0257DR.Read() Then
                                Dim PADS0257LocCode As String = PADS0257DR(StringTable.ReadString(787124))
                                ' The stored value is reduced by one before use. A stored 3 gives
                                ' Seq 2 and a factor of 100 below; a stored 0 gives -1 and a
                                ' factor of 0.1.
                                PADS0257Seq = CInt(PADS0257DR(StringTable.ReadString(1053557)) - 1)
                                PADS0257LengthDecimal = CInt(PADS0257DR(StringTable.ReadString(1053574)))
                            Else
                                PADS0257Seq = 0
                                PADS0257LengthDecimal = 0
                            End If
                        Finally
                            PADS0257DR.Close()
                        End Try

                        ' Scales the quantity cell by 10^Seq. For example, a cell "2.5" with Seq 2
                        ' gives 250, and with Seq 0 it stays 2.5. The cell is an Object, so the
                        ' multiplication converts it at run time: text that is not a number,
                        ' including an empty cell, throws and ends in the Catch.
                        PADS0257Val = Val(PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1233186)) * Math.Pow(10, PADS0257Seq))

                        ' A recurring pattern starts here. A 1056302 fragment with the row number
                        ' always opens a field. A 1056420 … 1056540 pair wraps a cell value,
                        ' spliced in after the row number, and is appended only when the
                        ' conditions below allow it.
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1977551)

                        ' The value of the 1849380 column is written when non-blank, and always
                        ' for the first data row. The CDbl comparison is true only when Line is 1,
                        ' so row 1 gets this fragment even with an empty cell.
                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849380)).ToString.Trim <> "" Or CDbl(PADS0257Line.ToString.Trim) = CDbl(1.0) Then
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1977678) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849380)).ToString.Trim + StringTable.ReadString(1056540)
                        End If
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1977808)

                        ' Optional column: when the cell is blank, only the surrounding fixed
                        ' fragment is written and the value pair is skipped. The 915880 and
                        ' 1849499 blocks below follow the same rule.
                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849405)).ToString.Trim <> "" Then
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1977940) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849405)).ToString.Trim + StringTable.ReadString(1056540)
                        End If
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978074)

                        ' The required 787124 value is always written. Unlike the lookup text,
                        ' this copy is trimmed but its apostrophes are not doubled.
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978189) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(787124)).ToString.Trim + StringTable.ReadString(1056540)
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978306)

                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(915880)).ToString.Trim <> "" Then
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978411) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(915880)).ToString.Trim + StringTable.ReadString(1056540)
                        End If
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978518)

                        ' The scaled quantity from the lookup step is always written, as
                        ' Decimal.ToString in the current culture.
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978613) + PADS0257Val.ToString.Trim + StringTable.ReadString(1056540)
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978710)

                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849499)).ToString.Trim <> "" Then
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978827) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849499)).ToString.Trim + StringTable.ReadString(1056540)
                        End If
                        PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978946)

                        ' The 1849441 cell is compared upper-cased and trimmed. A blank cell or
                        ' the 1855309 value takes the default fragment, and two other codes get
                        ' their own fragments. Any other value shows a message naming that value
                        ' and leaves the sub, so the script built so far is neither shown nor sent
                        ' and the clipboard is kept.
                        Select Case PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849441)).ToString.ToUpper().Trim()
                            Case "", StringTable.ReadString(1855309)
                                PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1979102) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978946)
                            Case StringTable.ReadString(1979088)
                                PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1979102) + PADS0257Line.ToString.Trim + StringTable.ReadString(1979135)
                            Case StringTable.ReadString(1979095)
                                PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1979102) + PADS0257Line.ToString.Trim + StringTable.ReadString(1979277)
                            Case Else
                                DictionaryAddIn.ShowMessage(StringTable.ReadString(1979419) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1849441)).ToString.ToUpper().Trim(), StringTable.ReadString(1979462), 0, 0, "", Nothing, StringTable.ReadString(12546))
                                Exit Sub
                        End Select

                        ' Block used when the 1976308 cell is non-blank and the lookup gave 3. It
                        ' embeds both that cell's value and the scaled quantity. The block for 2
                        ' below embeds only the cell value, through its own fragments, so the two
                        ' never apply to the same row.
                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976308)).ToString.Trim <> "" And PADS0257LengthDecimal = 3 Then
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978710)
                            PADS0257SQLValues += StringTable.ReadString(1979523)
                            PADS0257SQLValues += StringTable.ReadString(1979606)
                            PADS0257SQLValues += StringTable.ReadString(1979693)
                            PADS0257SQLValues += StringTable.ReadString(1090051)
                            PADS0257SQLValues += StringTable.ReadString(1090126)
                            PADS0257SQLValues += StringTable.ReadString(1979933)
                            PADS0257SQLValues += StringTable.ReadString(1090343)
                            PADS0257SQLValues += StringTable.ReadString(1979693)
                            PADS0257SQLValues += StringTable.ReadString(1090388)
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1090449) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976308)).ToString.Trim + StringTable.ReadString(1056540)
                            PADS0257SQLValues += StringTable.ReadString(1088187)
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1088252) + PADS0257Val.ToString.Trim + StringTable.ReadString(1056540)
                            PADS0257SQLValues += StringTable.ReadString(1088319)
                            PADS0257SQLValues += StringTable.ReadString(1088386)
                            PADS0257SQLValues += StringTable.ReadString(1980083)
                            PADS0257SQLValues += StringTable.ReadString(1980415)
                            PADS0257SQLValues += StringTable.ReadString(1980657)
                        End If

                        ' Same gate with LengthDecimal 2. It shares the opening fragments with the
                        ' block above but uses different inner fragments.
                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976308)).ToString.Trim <> "" And PADS0257LengthDecimal = 2 Then
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1978710)
                            PADS0257SQLValues += StringTable.ReadString(1979523)
                            PADS0257SQLValues += StringTable.ReadString(1979606)
                            PADS0257SQLValues += StringTable.ReadString(1980903)
                            PADS0257SQLValues += StringTable.ReadString(1090051)
                            PADS0257SQLValues += StringTable.ReadString(1090126)
                            PADS0257SQLValues += StringTable.ReadString(1979933)
                            PADS0257SQLValues += StringTable.ReadString(1090343)
                            PADS0257SQLValues += StringTable.ReadString(1980903)
                            PADS0257SQLValues += StringTable.ReadString(1981149)
                            PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1231553) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976308)).ToString.Trim + StringTable.ReadString(1056540)
                            PADS0257SQLValues += StringTable.ReadString(1981216)
                            PADS0257SQLValues += StringTable.ReadString(1088319)
                            PADS0257SQLValues += StringTable.ReadString(1088386)
                            PADS0257SQLValues += StringTable.ReadString(1981307)
                            PADS0257SQLValues += StringTable.ReadString(1980415)
                            PADS0257SQLValues += StringTable.ReadString(1980657)
                        End If

                        ' Only cells containing the 108101 text are split. The split itself is on
                        ' '-'. The part count must equal RecordCount + 1: with RecordCount 2,
                        ' "A-B-C" gives 3 parts and is accepted, while "A-B" is reported.
                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976327)).ToString.Trim.Contains(StringTable.ReadString(108101)) Then
                            PADS0257AR = PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976327)).ToString.Trim.Split("-"c)
                            ' A count mismatch shows a red message but does not stop the handler.
                            ' The row keeps its other fragments and only this cell's parts are
                            ' left out.
                            If PADS0257AR.Length <> DictionaryAddIn.RecordCount + 1 Then
                                DictionaryAddIn.ShowMessage(StringTable.ReadString(1981645) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976327)).ToString.Trim, StringTable.ReadString(1981724), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                            Else
                                PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1981779)
                                ' Numbering is 1-based in the script while the array is 0-based,
                                ' so position 1 writes AR(0). Each part gets its own numbered pair
                                ' under the current row number.
                                For PADS0257Colindex = 1 To PADS0257AR.Length
                                    PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1981898) + PADS0257Colindex.ToString.Trim + StringTable.ReadString(1982070)
                                    PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1981898) + PADS0257Colindex.ToString.Trim + StringTable.ReadString(1982085) & PADS0257AR(PADS0257Colindex - 1) & StringTable.ReadString(1056540)
                                Next
                            End If
                        End If

                        ' Same split and count rule for the 1976340 column, but without the
                        ' opening fragment that the block above writes before its loop.
                        If PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976340)).ToString.Trim.Contains(StringTable.ReadString(108101)) Then
                            PADS0257AR = PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976340)).ToString.Trim.Split("-"c)
                            If PADS0257AR.Length <> DictionaryAddIn.RecordCount + 1 Then
                                DictionaryAddIn.ShowMessage(StringTable.ReadString(1981645) + PADS0257DT.Rows(PADS0257Rn)(StringTable.ReadString(1976340)).ToString.Trim, StringTable.ReadString(1981724), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                            Else
                                For PADS0257Colindex = 1 To PADS0257AR.Length
                                    PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056302) + PADS0257Line.ToString.Trim + StringTable.ReadString(1981898) + PADS0257Colindex.ToString.Trim + StringTable.ReadString(1982102)
                                    PADS0257SQLValues = PADS0257SQLValues + StringTable.ReadString(1056420) + PADS0257Line.ToString.Trim + StringTable.ReadString(1981898) + PADS0257Colindex.ToString.Trim + StringTable.ReadString(1982117) & PADS0257AR(PADS0257Colindex - 1) & StringTable.ReadString(1056540)
                                Next
                            End If
                        End If

                        ' Closes the row's section. The row number then advances so the next row's
                        ' fragments carry a new number.
                        PADS0257SQLValues += StringTable.ReadString(1982134)
                        PADS0257Line = PADS0257Line + 1
                    Next

                    ' When ShowErrorMessages is set, the finished script is shown in a message and
                    ' the clipboard is kept. Otherwise it goes to the external tool and the
                    ' clipboard is cleared, so the same table is not pasted twice by accident.
                    If DictionaryAddIn.ShowErrorMessages Then
                        DictionaryAddIn.ShowMessage(PADS0257SQLValues, StringTable.ReadString(1982245), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Else
                        LookupHandlers.ShowTextInExternalTool(PADS0257SQLValues)
                        Clipboard.Clear()
                    End If

                Catch localException As Exception
                    ' The report adds the last lookup text to the exception message. When the
                    ' failure happened during header mapping or column checks, that text is still
                    ' empty.
                    DictionaryAddIn.ShowMessage(localException.Message + StringTable.ReadString(16995) + PADS0257SQL, StringTable.ReadString(1979462), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                End Try
            End If
        End Sub
    End Class
End Namespace
