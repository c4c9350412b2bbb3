Imports System.Data.SqlClient
Imports System.Threading

Namespace App
    Partial Friend Class ClickHandlers
        Public Shared Sub ImportPayablesVouchers(sender As Object, e As EventArgs)
            'Paste Clipboard
            Dim cmd As New SqlCommand
            Dim reader As SqlDataReader
            Dim sql As String = ""
            Dim lastNumber As String = ""
            Dim importTable As New DataTable

            Dim openedAt As DateTime = Now
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(importTable) Then
                'Clipboard contents failed format validation
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1700205), StringTable.ReadString(1700461), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyFullReport()
                End If
            Else
                Dim validatedAt As DateTime = Now
                If DictionaryAddIn.HasErrors Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                ElseIf DictionaryAddIn.IsProcessing Then
                    Dim busyShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                ElseIf DictionaryAddIn.EntryWindow.IsChanged Then
                    Dim changedShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1700520), StringTable.ReadString(1700619), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Else
                    Dim splash As New WaitSplash
                    Dim headerText, headerKey, prevInvoice, prevNumber, lookupValue As String
                    Dim groupSeq, lineSeq As Integer
                    Dim importStart As DateTime
                    Dim elapsed As TimeSpan
                    Dim worker As New Thread(AddressOf ImportWorker.Instance.Idle)
                    DictionaryAddIn.CurrentBounds.Left = 0
                    DictionaryAddIn.CurrentBounds.Top = 0
                    DictionaryAddIn.CurrentBounds.Right = 0
                    DictionaryAddIn.CurrentBounds.Bottom = 0
                    DictionaryAddIn.GetWindowRect(DictionaryAddIn.FindWindowByTitle(DictionaryAddIn.MessageKey23), DictionaryAddIn.CurrentBounds)
                    Dim fieldNames(78) As String
                    Dim fieldLengths(78) As Integer
                    Dim fieldTypes(78) As String

                    fieldNames(0) = StringTable.ReadString(787492)
                    fieldNames(1) = StringTable.ReadString(787458)
                    fieldNames(2) = StringTable.ReadString(787192)
                    fieldNames(3) = StringTable.ReadString(787392)
                    fieldNames(4) = StringTable.ReadString(787443)
                    fieldNames(5) = StringTable.ReadString(1319342)
                    fieldNames(6) = StringTable.ReadString(1154591)
                    fieldNames(7) = StringTable.ReadString(1700648)
                    fieldNames(8) = StringTable.ReadString(1700665)
                    fieldNames(9) = StringTable.ReadString(1700682)
                    fieldNames(10) = StringTable.ReadString(787969)
                    fieldNames(11) = StringTable.ReadString(1319406)
                    fieldNames(12) = StringTable.ReadString(1320009)
                    fieldNames(13) = StringTable.ReadString(1319899)
                    fieldNames(14) = StringTable.ReadString(1320024)
                    fieldNames(15) = StringTable.ReadString(1700699)
                    fieldNames(16) = StringTable.ReadString(1700716)
                    fieldNames(17) = StringTable.ReadString(1319542)
                    fieldNames(18) = StringTable.ReadString(1700733)
                    fieldNames(19) = StringTable.ReadString(1700750)
                    fieldNames(20) = StringTable.ReadString(1700767)
                    fieldNames(21) = StringTable.ReadString(1700784)
                    fieldNames(22) = StringTable.ReadString(1319610)
                    fieldNames(23) = StringTable.ReadString(1700801)
                    fieldNames(24) = StringTable.ReadString(1319678)
                    fieldNames(25) = StringTable.ReadString(1700818)
                    fieldNames(26) = StringTable.ReadString(1319712)
                    fieldNames(27) = StringTable.ReadString(1700835)
                    fieldNames(28) = StringTable.ReadString(1319661)
                    fieldNames(29) = StringTable.ReadString(1700852)
                    fieldNames(30) = StringTable.ReadString(1700869)
                    fieldNames(31) = StringTable.ReadString(1319763)
                    fieldNames(32) = StringTable.ReadString(787024)
                    fieldNames(33) = StringTable.ReadString(1392342)
                    fieldNames(34) = StringTable.ReadString(917835)
                    fieldNames(35) = StringTable.ReadString(916180)
                    fieldNames(36) = StringTable.ReadString(918538)
                    fieldNames(37) = StringTable.ReadString(1700886)
                    fieldNames(38) = StringTable.ReadString(1700905)
                    fieldNames(39) = StringTable.ReadString(1700922)
                    fieldNames(40) = StringTable.ReadString(1319389)
                    fieldNames(41) = StringTable.ReadString(1700939)
                    fieldNames(42) = StringTable.ReadString(1319814)
                    fieldNames(43) = StringTable.ReadString(1700956)
                    fieldNames(44) = StringTable.ReadString(1700973)
                    fieldNames(45) = StringTable.ReadString(1700990)
                    fieldNames(46) = StringTable.ReadString(1701007)
                    fieldNames(47) = StringTable.ReadString(1701022)
                    fieldNames(48) = StringTable.ReadString(1701039)
                    fieldNames(49) = StringTable.ReadString(1701056)
                    fieldNames(50) = StringTable.ReadString(1701073)
                    fieldNames(51) = StringTable.ReadString(1701090)
                    fieldNames(52) = StringTable.ReadString(787761)
                    fieldNames(53) = StringTable.ReadString(1320041)
                    fieldNames(54) = StringTable.ReadString(1320058)
                    fieldNames(55) = StringTable.ReadString(916379)
                    fieldNames(56) = StringTable.ReadString(1320075)
                    fieldNames(57) = StringTable.ReadString(1320092)
                    fieldNames(58) = StringTable.ReadString(1320109)
                    fieldNames(59) = StringTable.ReadString(1320126)
                    fieldNames(60) = StringTable.ReadString(1320143)
                    fieldNames(61) = StringTable.ReadString(1320160)
                    fieldNames(62) = StringTable.ReadString(1320177)
                    fieldNames(63) = StringTable.ReadString(1320194)
                    fieldNames(64) = StringTable.ReadString(1320211)
                    fieldNames(65) = StringTable.ReadString(1320228)
                    fieldNames(66) = StringTable.ReadString(1320245)
                    fieldNames(67) = StringTable.ReadString(1319982)
                    fieldNames(68) = StringTable.ReadString(1320290)
                    fieldNames(69) = StringTable.ReadString(916354)
                    fieldNames(70) = StringTable.ReadString(888720)
                    fieldNames(71) = StringTable.ReadString(888739)
                    fieldNames(72) = StringTable.ReadString(888758)
                    fieldNames(73) = StringTable.ReadString(888777)
                    fieldNames(74) = StringTable.ReadString(888796)
                    fieldNames(75) = StringTable.ReadString(1701107)
                    fieldNames(76) = StringTable.ReadString(1701126)
                    fieldNames(77) = StringTable.ReadString(922042)
                    fieldNames(78) = StringTable.ReadString(1701155)

                    fieldTypes(0) = StringTable.ReadString(95057)
                    fieldTypes(1) = StringTable.ReadString(95057)
                    fieldTypes(2) = StringTable.ReadString(95057)
                    fieldTypes(3) = StringTable.ReadString(95057)
                    fieldTypes(4) = StringTable.ReadString(107892)
                    fieldTypes(5) = StringTable.ReadString(107892)
                    fieldTypes(6) = StringTable.ReadString(107705)
                    fieldTypes(7) = StringTable.ReadString(107705)
                    fieldTypes(8) = StringTable.ReadString(95057)
                    fieldTypes(9) = StringTable.ReadString(95057)
                    fieldTypes(10) = StringTable.ReadString(95057)
                    fieldTypes(11) = StringTable.ReadString(95057)
                    fieldTypes(12) = StringTable.ReadString(107705)
                    fieldTypes(13) = StringTable.ReadString(107892)
                    fieldTypes(14) = StringTable.ReadString(107705)
                    fieldTypes(15) = StringTable.ReadString(107892)
                    fieldTypes(16) = StringTable.ReadString(107892)
                    fieldTypes(17) = StringTable.ReadString(107892)
                    fieldTypes(18) = StringTable.ReadString(95057)
                    fieldTypes(19) = StringTable.ReadString(95057)
                    fieldTypes(20) = StringTable.ReadString(107705)
                    fieldTypes(21) = StringTable.ReadString(95057)
                    fieldTypes(22) = StringTable.ReadString(107892)
                    fieldTypes(23) = StringTable.ReadString(95057)
                    fieldTypes(24) = StringTable.ReadString(107705)
                    fieldTypes(25) = StringTable.ReadString(95057)
                    fieldTypes(26) = StringTable.ReadString(107892)
                    fieldTypes(27) = StringTable.ReadString(95057)
                    fieldTypes(28) = StringTable.ReadString(95057)
                    fieldTypes(29) = StringTable.ReadString(95057)
                    fieldTypes(30) = StringTable.ReadString(95057)
                    fieldTypes(31) = StringTable.ReadString(107705)
                    fieldTypes(32) = StringTable.ReadString(95057)
                    fieldTypes(33) = StringTable.ReadString(95057)
                    fieldTypes(34) = StringTable.ReadString(107892)
                    fieldTypes(35) = StringTable.ReadString(107892)
                    fieldTypes(36) = StringTable.ReadString(107892)
                    fieldTypes(37) = StringTable.ReadString(107892)
                    fieldTypes(38) = StringTable.ReadString(107892)
                    fieldTypes(39) = StringTable.ReadString(95057)
                    fieldTypes(40) = StringTable.ReadString(95057)
                    fieldTypes(41) = StringTable.ReadString(107892)
                    fieldTypes(42) = StringTable.ReadString(107892)
                    fieldTypes(43) = StringTable.ReadString(107892)
                    fieldTypes(44) = StringTable.ReadString(95057)
                    fieldTypes(45) = StringTable.ReadString(107705)
                    fieldTypes(46) = StringTable.ReadString(95057)
                    fieldTypes(47) = StringTable.ReadString(95057)
                    fieldTypes(48) = StringTable.ReadString(95057)
                    fieldTypes(49) = StringTable.ReadString(95057)
                    fieldTypes(50) = StringTable.ReadString(107892)
                    fieldTypes(51) = StringTable.ReadString(107705)
                    fieldTypes(52) = StringTable.ReadString(95057)
                    fieldTypes(53) = StringTable.ReadString(107892)
                    fieldTypes(54) = StringTable.ReadString(95057)
                    fieldTypes(55) = StringTable.ReadString(107705)
                    fieldTypes(56) = StringTable.ReadString(107705)
                    fieldTypes(57) = StringTable.ReadString(95057)
                    fieldTypes(58) = StringTable.ReadString(95057)
                    fieldTypes(59) = StringTable.ReadString(107892)
                    fieldTypes(60) = StringTable.ReadString(107892)
                    fieldTypes(61) = StringTable.ReadString(107892)
                    fieldTypes(62) = StringTable.ReadString(107892)
                    fieldTypes(63) = StringTable.ReadString(107892)
                    fieldTypes(64) = StringTable.ReadString(107892)
                    fieldTypes(65) = StringTable.ReadString(107892)
                    fieldTypes(66) = StringTable.ReadString(107705)
                    fieldTypes(67) = StringTable.ReadString(95057)
                    fieldTypes(68) = StringTable.ReadString(107892)
                    fieldTypes(69) = StringTable.ReadString(107892)
                    fieldTypes(70) = StringTable.ReadString(95057)
                    fieldTypes(71) = StringTable.ReadString(95057)
                    fieldTypes(72) = StringTable.ReadString(95057)
                    fieldTypes(73) = StringTable.ReadString(95057)
                    fieldTypes(74) = StringTable.ReadString(95057)
                    fieldTypes(75) = StringTable.ReadString(107892)
                    fieldTypes(76) = StringTable.ReadString(107892)
                    fieldTypes(77) = StringTable.ReadString(95057)
                    fieldTypes(78) = StringTable.ReadString(95057)

                    fieldLengths(0) = 15
                    fieldLengths(1) = 17
                    fieldLengths(2) = 15
                    fieldLengths(3) = 20
                    fieldLengths(4) = 2
                    fieldLengths(5) = 21
                    fieldLengths(6) = 16
                    fieldLengths(7) = 16
                    fieldLengths(8) = 15
                    fieldLengths(9) = 15
                    fieldLengths(10) = 20
                    fieldLengths(11) = 15
                    fieldLengths(12) = 16
                    fieldLengths(13) = 21
                    fieldLengths(14) = 16
                    fieldLengths(15) = 21
                    fieldLengths(16) = 21
                    fieldLengths(17) = 21
                    fieldLengths(18) = 15
                    fieldLengths(19) = 20
                    fieldLengths(20) = 16
                    fieldLengths(21) = 20
                    fieldLengths(22) = 21
                    fieldLengths(23) = 15
                    fieldLengths(24) = 16
                    fieldLengths(25) = 20
                    fieldLengths(26) = 21
                    fieldLengths(27) = 20
                    fieldLengths(28) = 20
                    fieldLengths(29) = 15
                    fieldLengths(30) = 20
                    fieldLengths(31) = 16
                    fieldLengths(32) = 15
                    fieldLengths(33) = 30
                    fieldLengths(34) = 21
                    fieldLengths(35) = 21
                    fieldLengths(36) = 21
                    fieldLengths(37) = 21
                    fieldLengths(38) = 21
                    fieldLengths(39) = 20
                    fieldLengths(40) = 15
                    fieldLengths(41) = 21
                    fieldLengths(42) = 21
                    fieldLengths(43) = 21
                    fieldLengths(44) = 15
                    fieldLengths(45) = 16
                    fieldLengths(46) = 15
                    fieldLengths(47) = 15
                    fieldLengths(48) = 15
                    fieldLengths(49) = 15
                    fieldLengths(50) = 21
                    fieldLengths(51) = 16
                    fieldLengths(52) = 15
                    fieldLengths(53) = 21
                    fieldLengths(54) = 15
                    fieldLengths(55) = 16
                    fieldLengths(56) = 16
                    fieldLengths(57) = 30
                    fieldLengths(58) = 50
                    fieldLengths(59) = 2
                    fieldLengths(60) = 2
                    fieldLengths(61) = 21
                    fieldLengths(62) = 2
                    fieldLengths(63) = 2
                    fieldLengths(64) = 2
                    fieldLengths(65) = 2
                    fieldLengths(66) = 16
                    fieldLengths(67) = 15
                    fieldLengths(68) = 2
                    fieldLengths(69) = 2
                    fieldLengths(70) = 50
                    fieldLengths(71) = 50
                    fieldLengths(72) = 50
                    fieldLengths(73) = 8000
                    fieldLengths(74) = 8000
                    fieldLengths(75) = 2
                    fieldLengths(76) = 2
                    fieldLengths(77) = 8000
                    fieldLengths(78) = 200

                    '---------------------------------------------- Custom Job Distribution Lines ---------------------------------------
                    Dim distFields(9), distTypes(9) As String
                    distFields(0) = StringTable.ReadString(787392)
                    distFields(1) = StringTable.ReadString(1320334)
                    distFields(2) = StringTable.ReadString(106183)
                    distFields(3) = StringTable.ReadString(1320351)
                    distFields(4) = StringTable.ReadString(1320364)
                    distFields(5) = StringTable.ReadString(1701170)
                    distFields(6) = StringTable.ReadString(1701197)
                    distFields(7) = StringTable.ReadString(1701224)
                    distFields(8) = StringTable.ReadString(1701251)
                    distFields(9) = StringTable.ReadString(1701278)
                    distTypes(0) = StringTable.ReadString(95057)
                    distTypes(1) = StringTable.ReadString(107892)
                    distTypes(2) = StringTable.ReadString(95057)
                    distTypes(3) = StringTable.ReadString(107892)
                    distTypes(4) = StringTable.ReadString(95057)
                    distTypes(5) = StringTable.ReadString(95057)
                    distTypes(6) = StringTable.ReadString(95057)
                    distTypes(7) = StringTable.ReadString(95057)
                    distTypes(8) = StringTable.ReadString(95057)
                    distTypes(9) = StringTable.ReadString(95057)
                    Dim jobFields(4), jobLengths(4), jobTypes(4) As Object
                    jobFields(0) = StringTable.ReadString(1701305)
                    jobFields(1) = StringTable.ReadString(1701322)
                    jobFields(2) = StringTable.ReadString(1701357)
                    jobFields(3) = StringTable.ReadString(788076)
                    jobFields(4) = StringTable.ReadString(788093)

                    jobLengths(0) = 21
                    jobLengths(1) = 9
                    jobLengths(2) = 31
                    jobLengths(3) = 31
                    jobLengths(4) = 31

                    jobTypes(0) = StringTable.ReadString(95057)
                    jobTypes(1) = StringTable.ReadString(95057)
                    jobTypes(2) = StringTable.ReadString(107892)
                    jobTypes(3) = StringTable.ReadString(107892)
                    jobTypes(4) = StringTable.ReadString(95057)

                    '---------------------------------------------------------------------------------------------------------------------
                    Try
                        Dim indexText As String
                        Dim col, groupRow As Integer
                        Dim hasAccount, hasDistType, hasAmount, hasJob, hasPhase, hasCostCode As Boolean
                        Dim accountNumber As String
                        Dim distType As Integer
                        Dim amount1, amount2, amount3 As Decimal
                        Dim distReference, extraRef, userText1, userText2, userText3, noteText1, noteText2, jobText, phaseText, costText As String
                        Dim hasJobQty, hasJobAmount, hasJobFlag, hasCategory, lineFlag1, lineFlag2, lineFlag3, lineFlag4, lineFlag5, lineFlag6, lineFlag7, lineFlag8 As Boolean
                        Dim jobQuantity, jobAmount As Decimal
                        Dim jobCount As Integer
                        Dim category As String
                        Dim jobPeriod As Integer
                        Dim jobBillable As Boolean
                        Dim jobDate As DateTime
                        Dim jobSequence As Integer

                        'Get first line that list field names
                        For col = 0 To importTable.Columns.Count - 1
                            headerText = CStr(LookupHandlers.ExtractAlphanumericToken(importTable.Rows(0)(col).ToString()))
                            If StringTable.ReadString(1701376).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787492)
                            ElseIf StringTable.ReadString(1701437).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787458)
                            ElseIf StringTable.ReadString(1701522).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787192)
                            ElseIf StringTable.ReadString(1701601).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787392)
                            ElseIf StringTable.ReadString(1701704).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787443)
                            ElseIf StringTable.ReadString(1701759).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319342)
                            ElseIf StringTable.ReadString(1320549).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1154591)
                            ElseIf StringTable.ReadString(1701828).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700648)
                            ElseIf StringTable.ReadString(1701875).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700665)
                            ElseIf StringTable.ReadString(1701988).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700682)
                            ElseIf StringTable.ReadString(1702093).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787969)
                            ElseIf StringTable.ReadString(1702198).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319406)
                            ElseIf StringTable.ReadString(1702273).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320009)
                            ElseIf StringTable.ReadString(1702310).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319899)
                            ElseIf StringTable.ReadString(1702375).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320024)
                            ElseIf StringTable.ReadString(1702424).Contains(headerText) And headerText.Length > 2 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(922042)
                            ElseIf StringTable.ReadString(1702487).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700699)
                            ElseIf StringTable.ReadString(1702677).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700716)
                            ElseIf StringTable.ReadString(1702746).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319542)
                            ElseIf StringTable.ReadString(1702807).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700733)
                            ElseIf StringTable.ReadString(1702874).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700750)
                            ElseIf StringTable.ReadString(1702981).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700767)
                            ElseIf StringTable.ReadString(1703034).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700784)
                            ElseIf StringTable.ReadString(1703105).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319610)
                            ElseIf StringTable.ReadString(1703170).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700801)
                            ElseIf StringTable.ReadString(1703239).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319678)
                            ElseIf StringTable.ReadString(1703314).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700818)
                            ElseIf StringTable.ReadString(1703375).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319712)
                            ElseIf StringTable.ReadString(1703432).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700835)
                            ElseIf StringTable.ReadString(1703503).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319661)
                            ElseIf StringTable.ReadString(1703626).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700852)
                            ElseIf StringTable.ReadString(1703699).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700869)
                            ElseIf StringTable.ReadString(1703770).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319763)
                            ElseIf StringTable.ReadString(1703835).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787024)
                            ElseIf StringTable.ReadString(1703882).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1392342)
                            ElseIf StringTable.ReadString(1703973).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701155)
                            ElseIf StringTable.ReadString(1704042).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(917835)
                            ElseIf StringTable.ReadString(1704159).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(916180)
                            ElseIf StringTable.ReadString(1704220).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(918538)
                            ElseIf StringTable.ReadString(1704305).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700886)
                            ElseIf StringTable.ReadString(1704352).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701107)
                            ElseIf StringTable.ReadString(1704395).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701126)
                            ElseIf StringTable.ReadString(1704502).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700905)
                            ElseIf StringTable.ReadString(1704603).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700922)
                            ElseIf StringTable.ReadString(1704706).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319389)
                            ElseIf StringTable.ReadString(1704759).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700939)
                            ElseIf StringTable.ReadString(1704868).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319814)
                            ElseIf StringTable.ReadString(1704931).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700956)
                            ElseIf StringTable.ReadString(1705008).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700973)
                            ElseIf StringTable.ReadString(1705061).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1700990)
                            ElseIf StringTable.ReadString(1705106).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701007)
                            ElseIf StringTable.ReadString(1705153).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701022)
                            ElseIf StringTable.ReadString(1705214).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701039)
                            ElseIf StringTable.ReadString(1705273).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701056)
                            ElseIf StringTable.ReadString(1705344).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701073)
                            ElseIf StringTable.ReadString(1705399).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701090)
                            ElseIf StringTable.ReadString(921003).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(787761)
                            ElseIf StringTable.ReadString(1393355).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320041)
                            ElseIf StringTable.ReadString(1393404).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320058)
                            ElseIf StringTable.ReadString(1156828).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(916379)
                            ElseIf StringTable.ReadString(1393449).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320075)
                            ElseIf StringTable.ReadString(1393498).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320092)
                            ElseIf StringTable.ReadString(1393565).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320109)
                            ElseIf StringTable.ReadString(1393626).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320126)
                            ElseIf StringTable.ReadString(1705438).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320143)
                            ElseIf StringTable.ReadString(1393774).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320160)
                            ElseIf StringTable.ReadString(1393823).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320177)
                            ElseIf StringTable.ReadString(1393892).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320194)
                            ElseIf StringTable.ReadString(1393959).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320211)
                            ElseIf StringTable.ReadString(1394022).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320228)
                            ElseIf StringTable.ReadString(1394067).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320245)
                            ElseIf StringTable.ReadString(1393276).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1319982)
                            ElseIf StringTable.ReadString(1705493).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1320290)
                            ElseIf StringTable.ReadString(1705689).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(916354)
                            ElseIf StringTable.ReadString(1258923).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(888720)
                            ElseIf StringTable.ReadString(1258974).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(888739)
                            ElseIf StringTable.ReadString(1259025).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(888758)
                            ElseIf StringTable.ReadString(1259076).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(888777)
                            ElseIf StringTable.ReadString(1259127).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(888796)
                            ElseIf StringTable.ReadString(1705762).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701170)
                            ElseIf StringTable.ReadString(1705859).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701197)
                            ElseIf StringTable.ReadString(1705956).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701224)
                            ElseIf StringTable.ReadString(1706053).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701251)
                            ElseIf StringTable.ReadString(1706150).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701278)
                            ElseIf StringTable.ReadString(1706247).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701305)
                            ElseIf StringTable.ReadString(1706270).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701322)
                            ElseIf StringTable.ReadString(1706313).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(1701357)
                            ElseIf StringTable.ReadString(1706336).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(788076)
                            ElseIf StringTable.ReadString(1706359).Contains(headerText) And headerText.Length > 1 Then
                                importTable.Columns(col).ColumnName = StringTable.ReadString(788093)
                            End If
                        Next
                        'Proper header
                        If importTable.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(787192)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(787392)) = -1 Or importTable.Columns.IndexOf(StringTable.ReadString(1700699)) = -1 Then
                            Dim missingShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1706390) + IIf(importTable.Columns.IndexOf(StringTable.ReadString(787492)) = -1, StringTable.ReadString(1706441), "") +
                                IIf(importTable.Columns.IndexOf(StringTable.ReadString(787192)) = -1, StringTable.ReadString(1706470), "") +
                                IIf(importTable.Columns.IndexOf(StringTable.ReadString(787392)) = -1, StringTable.ReadString(1706493), "") +
                                IIf(importTable.Columns.IndexOf(StringTable.ReadString(1700699)) = -1, StringTable.ReadString(1706528), "") + StringTable.ReadString(1706563),
                                StringTable.ReadString(1700461), 0, 16, "", Nothing, StringTable.ReadString(12546))
                            Return
                        End If
                        Dim bSingleJobEntry As Boolean = (importTable.Columns.IndexOf(StringTable.ReadString(1701305)) <> -1 Or importTable.Columns.IndexOf(StringTable.ReadString(1701322)) <> -1 Or importTable.Columns.IndexOf(StringTable.ReadString(1701357)) <> -1 Or importTable.Columns.IndexOf(StringTable.ReadString(788076)) <> -1 Or importTable.Columns.IndexOf(StringTable.ReadString(788093)) <> -1)

                        'Insert missing fields to makes Insert process more generic
                        For col = 0 To fieldNames.Length - 1
                            If importTable.Columns.IndexOf(fieldNames(col)) = -1 Then
                                importTable.Columns.Add(fieldNames(col))
                            End If
                        Next
                        Dim rowIdColumn As DataColumn = importTable.Columns.Add(StringTable.ReadString(1706654))
                        Dim extraColumn As DataColumn = importTable.Columns.Add(StringTable.ReadString(1706675))
                        importTable.Columns.Add(StringTable.ReadString(1706704))

                        importStart = Now
                        DictionaryAddIn.StatusText = ""
                        Dim showSplash As Boolean = Not DictionaryAddIn.UseDexWarnings And importTable.Rows.Count > 20
                        If showSplash And LookupHandlers.LookupValue2(StringTable.ReadString(1706733), DictionaryAddIn.MessageKey23, DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                            worker = New Thread(AddressOf StartMainForm)
                            worker.SetApartmentState(ApartmentState.STA)
                            worker.IsBackground = True
                            worker.Start()
                        End If
                        prevInvoice = ""
                        prevNumber = ""
                        sql = StringTable.ReadString(108849)
                        sql &= StringTable.ReadString(1706764)
                        sql &= StringTable.ReadString(1706891)
                        sql &= StringTable.ReadString(1707033)
                        sql &= StringTable.ReadString(1707175)
                        sql &= StringTable.ReadString(1711551)
                        sql &= StringTable.ReadString(1712463)
                        elapsed = Now - importStart
                        DictionaryAddIn.StatusText = StringTable.ReadString(1713829) & elapsed.Duration.ToString & StringTable.ReadString(12139)
                        Application.DoEvents()

                        For rowIndex As Integer = 1 To importTable.Rows.Count - 1
                            elapsed = Now - importStart
                            DictionaryAddIn.StatusText = rowIndex.ToString & StringTable.ReadString(1713860) & importTable.Rows.Count.ToString & StringTable.ReadString(113201) & elapsed.Duration.ToString & StringTable.ReadString(12139)
                            Application.DoEvents()
                            importTable.Rows(rowIndex)(StringTable.ReadString(1706654)) = Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(rowIndex))), 8)
                            If Not (importTable.Rows(rowIndex)(StringTable.ReadString(787492)).ToString.Trim = "" And
                                    importTable.Rows(rowIndex)(StringTable.ReadString(787192)).ToString.Trim = "" And
                                    importTable.Rows(rowIndex)(StringTable.ReadString(787392)).ToString.Trim = "" Or
                                    importTable.Rows(rowIndex)(StringTable.ReadString(787192)).ToString.Trim.ToUpper = prevInvoice And importTable.Rows(rowIndex)(StringTable.ReadString(787392)).ToString.Trim.ToUpper = prevNumber) Then
                                sql &= StringTable.ReadString(1713869)
                                For col = 0 To fieldNames.Length - 1
                                    sql = sql & fieldNames(col).ToString.Trim & StringTable.ReadString(798982)
                                Next
                                sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(928945) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(rowIndex))), 8) & StringTable.ReadString(794799)
                                For col = 0 To fieldNames.Length - 1
                                    lookupValue = ""
                                    If fieldNames(col) = StringTable.ReadString(1701107) Then
                                        Select Case importTable.Rows(rowIndex)(StringTable.ReadString(1701107)).ToString.Trim.ToUpper
                                            Case StringTable.ReadString(13384), StringTable.ReadString(107705), StringTable.ReadString(1713928), StringTable.ReadString(1713935)
                                                lookupValue = StringTable.ReadString(13384)
                                            Case StringTable.ReadString(13387), StringTable.ReadString(782546), StringTable.ReadString(875887), StringTable.ReadString(1713952)
                                                lookupValue = StringTable.ReadString(13387)
                                            Case StringTable.ReadString(13390), StringTable.ReadString(95048), StringTable.ReadString(782620), StringTable.ReadString(782647), StringTable.ReadString(1713969)
                                                lookupValue = StringTable.ReadString(13390)
                                            Case StringTable.ReadString(13393), StringTable.ReadString(1713976), StringTable.ReadString(1713983), StringTable.ReadString(1713990)
                                                lookupValue = StringTable.ReadString(13393)
                                        End Select
                                    End If
                                    If fieldNames(col) = StringTable.ReadString(1701126) And importTable.Columns.IndexOf(StringTable.ReadString(1701107)) <> -1 Then
                                        Select Case importTable.Rows(rowIndex)(StringTable.ReadString(1701107)).ToString.Trim.ToUpper
                                            Case StringTable.ReadString(13384), StringTable.ReadString(107705), StringTable.ReadString(1713928), StringTable.ReadString(1713935)
                                                Select Case importTable.Rows(rowIndex)(fieldNames(col)).ToString.Trim.ToLower
                                                    Case StringTable.ReadString(1714037)
                                                        lookupValue = StringTable.ReadString(13381)
                                                    Case StringTable.ReadString(1714042)
                                                        lookupValue = StringTable.ReadString(13384)
                                                    Case StringTable.ReadString(1714047)
                                                        lookupValue = StringTable.ReadString(13387)
                                                    Case StringTable.ReadString(1714052)
                                                        lookupValue = StringTable.ReadString(13390)
                                                    Case StringTable.ReadString(1714057)
                                                        lookupValue = StringTable.ReadString(13393)
                                                    Case StringTable.ReadString(1714062)
                                                        lookupValue = StringTable.ReadString(842347)
                                                    Case StringTable.ReadString(13387)
                                                        lookupValue = StringTable.ReadString(1100630)
                                                    Case StringTable.ReadString(13390)
                                                        lookupValue = StringTable.ReadString(1100653)
                                                    Case StringTable.ReadString(13393)
                                                        lookupValue = StringTable.ReadString(1100682)
                                                    Case StringTable.ReadString(842347)
                                                        lookupValue = StringTable.ReadString(1100707)
                                                    Case StringTable.ReadString(1100653)
                                                        lookupValue = StringTable.ReadString(1100736)
                                                    Case StringTable.ReadString(1100682)
                                                        lookupValue = StringTable.ReadString(1100758)
                                                    Case StringTable.ReadString(1100707)
                                                        lookupValue = StringTable.ReadString(1329137)
                                                    Case StringTable.ReadString(1100736)
                                                        lookupValue = StringTable.ReadString(1329151)
                                                    Case StringTable.ReadString(1329151)
                                                        lookupValue = StringTable.ReadString(1329156)
                                                End Select
                                            Case StringTable.ReadString(13387), StringTable.ReadString(782546), StringTable.ReadString(875887), StringTable.ReadString(1713952)
                                                Select Case importTable.Rows(rowIndex)(fieldNames(col)).ToString.Trim.ToLower
                                                    Case StringTable.ReadString(13381)
                                                        lookupValue = StringTable.ReadString(13381)
                                                    Case StringTable.ReadString(13384)
                                                        lookupValue = StringTable.ReadString(13384)
                                                    Case StringTable.ReadString(13387)
                                                        lookupValue = StringTable.ReadString(13387)
                                                    Case StringTable.ReadString(13390)
                                                        lookupValue = StringTable.ReadString(13390)
                                                    Case StringTable.ReadString(13393)
                                                        lookupValue = StringTable.ReadString(13393)
                                                    Case StringTable.ReadString(842347)
                                                        lookupValue = StringTable.ReadString(842347)
                                                    Case StringTable.ReadString(1100653)
                                                        lookupValue = StringTable.ReadString(1100630)
                                                    Case StringTable.ReadString(1100682)
                                                        lookupValue = StringTable.ReadString(1100653)
                                                    Case StringTable.ReadString(1329137)
                                                        lookupValue = StringTable.ReadString(1100682)
                                                End Select
                                            Case StringTable.ReadString(13390), StringTable.ReadString(95048), StringTable.ReadString(782620), StringTable.ReadString(782647), StringTable.ReadString(1713969)
                                                Select Case importTable.Rows(rowIndex)(fieldNames(col)).ToString.Trim.ToLower
                                                    Case StringTable.ReadString(13381)
                                                        lookupValue = StringTable.ReadString(13381)
                                                    Case StringTable.ReadString(13384)
                                                        lookupValue = StringTable.ReadString(13384)
                                                    Case StringTable.ReadString(13387)
                                                        lookupValue = StringTable.ReadString(13387)
                                                    Case StringTable.ReadString(13390)
                                                        lookupValue = StringTable.ReadString(13390)
                                                    Case StringTable.ReadString(13393)
                                                        lookupValue = StringTable.ReadString(13393)
                                                    Case StringTable.ReadString(842347)
                                                        lookupValue = StringTable.ReadString(842347)
                                                    Case StringTable.ReadString(1100630)
                                                        lookupValue = StringTable.ReadString(1100630)
                                                    Case StringTable.ReadString(1100653)
                                                        lookupValue = StringTable.ReadString(1100653)
                                                    Case StringTable.ReadString(1100707)
                                                        lookupValue = StringTable.ReadString(1100682)
                                                    Case StringTable.ReadString(1329137)
                                                        lookupValue = StringTable.ReadString(1100707)
                                                    Case StringTable.ReadString(1329151)
                                                        lookupValue = StringTable.ReadString(1100736)
                                                    Case StringTable.ReadString(1714067)
                                                        lookupValue = StringTable.ReadString(1100758)
                                                    Case StringTable.ReadString(1714074)
                                                        lookupValue = StringTable.ReadString(1329137)
                                                    Case StringTable.ReadString(1329172)
                                                        lookupValue = StringTable.ReadString(1329151)
                                                    Case StringTable.ReadString(1329195)
                                                        lookupValue = StringTable.ReadString(1329156)
                                                End Select
                                            Case StringTable.ReadString(13393), StringTable.ReadString(1713976), StringTable.ReadString(1713983), StringTable.ReadString(1713990)
                                                Select Case importTable.Rows(rowIndex)(fieldNames(col)).ToString.Trim.ToLower
                                                    Case StringTable.ReadString(13381)
                                                        lookupValue = StringTable.ReadString(13381)
                                                    Case StringTable.ReadString(13390)
                                                        lookupValue = StringTable.ReadString(13384)
                                                    Case StringTable.ReadString(13393)
                                                        lookupValue = StringTable.ReadString(13387)
                                                    Case StringTable.ReadString(1100630)
                                                        lookupValue = StringTable.ReadString(13390)
                                                End Select
                                        End Select
                                    End If
                                    If fieldNames(col) = StringTable.ReadString(787443) Then
                                        Select Case LookupHandlers.ExtractAlphanumericToken(importTable.Rows(rowIndex)(fieldNames(col)).ToString.Trim).ToString.Trim
                                            Case StringTable.ReadString(782524), StringTable.ReadString(782539), StringTable.ReadString(782546), StringTable.ReadString(13381)
                                                lookupValue = StringTable.ReadString(13381)
                                            Case StringTable.ReadString(782549), StringTable.ReadString(782576), StringTable.ReadString(95054), StringTable.ReadString(13384)
                                                lookupValue = StringTable.ReadString(13384)
                                            Case StringTable.ReadString(782581), StringTable.ReadString(782620), StringTable.ReadString(782647), StringTable.ReadString(13387)
                                                lookupValue = StringTable.ReadString(13387)
                                            Case StringTable.ReadString(782656), StringTable.ReadString(782669), StringTable.ReadString(782684), StringTable.ReadString(782691), StringTable.ReadString(13390)
                                                lookupValue = StringTable.ReadString(13390)
                                            Case StringTable.ReadString(782694), StringTable.ReadString(782715), StringTable.ReadString(782728), StringTable.ReadString(13393)
                                                lookupValue = StringTable.ReadString(13393)
                                        End Select
                                    End If
                                    If lookupValue.Trim = "" Then lookupValue = importTable.Rows(rowIndex)(fieldNames(col)).ToString.Trim

                                    If fieldTypes(col) = StringTable.ReadString(107892) Then
                                        If fieldNames(col) = StringTable.ReadString(1700886) Then
                                            lookupValue = CStr(LookupHandlers.FormatAmount2(lookupValue, StringTable.ReadString(841564), 2))
                                        Else
                                            lookupValue = CStr(LookupHandlers.FormatAmount2(lookupValue, StringTable.ReadString(13378), 2))
                                        End If
                                    ElseIf fieldTypes(col) = StringTable.ReadString(107705) Then
                                        lookupValue = If(lookupValue = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) & LookupHandlers.FormatDate(lookupValue, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                                    Else
                                        lookupValue = LookupHandlers.ExtractLeadingSegment(lookupValue, fieldLengths(col), "")
                                    End If
                                    If lookupValue = StringTable.ReadString(841564) Then
                                        sql = sql & lookupValue & StringTable.ReadString(798982)
                                    ElseIf fieldTypes(col) = StringTable.ReadString(107892) Then
                                        sql = sql & lookupValue & StringTable.ReadString(798982)
                                    ElseIf fieldTypes(col) = StringTable.ReadString(107705) Then
                                        sql = sql & lookupValue & StringTable.ReadString(798982)
                                    Else
                                        sql = sql & StringTable.ReadString(18808) & lookupValue & StringTable.ReadString(827095)
                                    End If
                                Next
                                sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
                                prevInvoice = importTable.Rows(rowIndex)(StringTable.ReadString(787192)).ToString.Trim.ToUpper
                                prevNumber = importTable.Rows(rowIndex)(StringTable.ReadString(787392)).ToString.Trim.ToUpper
                            End If
                        Next

                        hasAccount = False
                        hasDistType = False
                        hasAmount = False
                        hasJob = False
                        hasPhase = False
                        hasCostCode = False
                        accountNumber = ""
                        distType = 0
                        amount1 = 0
                        amount2 = 0
                        amount3 = 0
                        distReference = ""
                        extraRef = ""
                        userText1 = ""
                        userText2 = ""
                        userText3 = ""
                        noteText1 = ""
                        noteText2 = ""
                        jobText = ""
                        phaseText = ""
                        costText = ""
                        hasJobQty = False
                        hasJobAmount = False
                        hasJobFlag = False
                        hasCategory = False
                        lineFlag1 = False
                        lineFlag2 = False
                        lineFlag3 = False
                        lineFlag4 = False
                        lineFlag5 = False
                        lineFlag6 = False
                        lineFlag7 = False
                        lineFlag8 = False
                        hasJobQty = False
                        hasJobAmount = False
                        hasCategory = False
                        hasPhase = False
                        hasCostCode = False
                        jobQuantity = 0
                        jobAmount = 0
                        category = ""
                        jobText = ""
                        phaseText = ""
                        costText = ""
                        jobPeriod = 0
                        jobBillable = False
                        jobDate = CDate(StringTable.ReadString(95327))
                        jobSequence = 0
                        prevInvoice = ""
                        prevNumber = ""
                        groupRow = 1
                        groupSeq = 0
                        lineSeq = 0
                        For rowIndex As Integer = 1 To importTable.Rows.Count - 1
                            elapsed = Now - importStart
                            DictionaryAddIn.StatusText = rowIndex.ToString & StringTable.ReadString(1713860) & importTable.Rows.Count.ToString & StringTable.ReadString(113201) & elapsed.Duration.ToString & StringTable.ReadString(12139)
                            Application.DoEvents()
                            If Not (importTable.Rows(rowIndex)(StringTable.ReadString(787492)).ToString.Trim = "" And
                                    importTable.Rows(rowIndex)(StringTable.ReadString(787192)).ToString.Trim = "" And
                                    importTable.Rows(rowIndex)(StringTable.ReadString(787392)).ToString.Trim = "") Then
                                If importTable.Rows(rowIndex)(StringTable.ReadString(787192)).ToString.Trim.ToUpper <> prevInvoice Or importTable.Rows(rowIndex)(StringTable.ReadString(787392)).ToString.Trim.ToUpper <> prevNumber Then
                                    groupRow = rowIndex
                                    groupSeq = 0
                                End If
                            End If
                            For slot As Integer = 1 To 100
                                hasAccount = False
                                hasDistType = False
                                hasAmount = False
                                hasJob = False
                                hasPhase = False
                                hasCostCode = False
                                accountNumber = ""
                                distType = 0
                                amount1 = 0
                                amount2 = 0
                                amount3 = 0
                                distReference = ""
                                extraRef = ""
                                hasJobQty = False
                                hasJobAmount = False
                                hasCategory = False
                                hasPhase = False
                                hasCostCode = False
                                hasJobFlag = False
                                hasJob = False
                                lineFlag1 = False
                                lineFlag2 = False
                                lineFlag3 = False
                                lineFlag4 = False
                                lineFlag5 = False
                                lineFlag6 = False
                                lineFlag7 = False
                                lineFlag8 = False
                                jobQuantity = 0
                                jobAmount = 0
                                category = ""
                                jobText = ""
                                phaseText = ""
                                costText = ""
                                jobPeriod = 0
                                jobBillable = False
                                jobDate = CDate(StringTable.ReadString(95327))
                                jobSequence = 0
                                jobCount = 0
                                indexText = RTrim(LTrim(Str(slot)))
                                For col = 0 To importTable.Columns.Count - 1
                                    headerKey = StringTable.ReadString(108849) & importTable.Rows(0)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If headerKey.Contains(StringTable.ReadString(1328904) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714081) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasAccount = True
                                            accountNumber = CStr(LookupHandlers.LookupAccountNumber(importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), ""), ""))
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1328966) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714100) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasDistType = True
                                            If Not IsNumeric(importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")) Then
                                                Select Case importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")
                                                    Case StringTable.ReadString(1329026)
                                                        distType = 1
                                                    Case StringTable.ReadString(1676466)
                                                        distType = 2
                                                    Case StringTable.ReadString(1126425)
                                                        distType = 3
                                                    Case StringTable.ReadString(1329035)
                                                        distType = 4
                                                    Case StringTable.ReadString(782549), StringTable.ReadString(782576), StringTable.ReadString(1328829), StringTable.ReadString(1329161), StringTable.ReadString(1714133)
                                                        distType = 5
                                                    Case StringTable.ReadString(1714162), StringTable.ReadString(1714173), StringTable.ReadString(1714190)
                                                        distType = 6
                                                    Case StringTable.ReadString(1329100)
                                                        distType = 7
                                                    Case StringTable.ReadString(782647)
                                                        distType = 8
                                                    Case StringTable.ReadString(1329111)
                                                        distType = 9
                                                    Case StringTable.ReadString(1329126), StringTable.ReadString(1714209)
                                                        distType = 10
                                                    Case StringTable.ReadString(1329055)
                                                        distType = 11
                                                    Case StringTable.ReadString(1329078)
                                                        distType = 12
                                                    Case StringTable.ReadString(1329066)
                                                        distType = 13
                                                    Case StringTable.ReadString(1329073)
                                                        distType = 14
                                                    Case StringTable.ReadString(1714216)
                                                        distType = 15
                                                    Case StringTable.ReadString(866516)
                                                        distType = 16
                                                    Case Else
                                                        distType = CInt(Val(importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")))
                                                End Select
                                            Else
                                                distType = CInt(Val(importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")))
                                            End If
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1329298) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasAmount = True
                                            amount1 = CDec(Val(LookupHandlers.FormatAmount2(importTable.Rows(rowIndex)(col).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1329338) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714225) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasAmount = True
                                            amount2 = CDec(Val(LookupHandlers.FormatAmount2(importTable.Rows(rowIndex)(col).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1329376) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714248) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasAmount = True
                                            amount3 = CDec(Val(LookupHandlers.FormatAmount2(importTable.Rows(rowIndex)(col).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If (headerKey.Contains(StringTable.ReadString(1329418) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714273) & indexText & StringTable.ReadString(108849))) And Not headerKey.Contains(StringTable.ReadString(1714316)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            distReference = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714329) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714348) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            extraRef = CStr(True)
                                            extraRef = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714377)) Or headerKey.Contains(StringTable.ReadString(1714377)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            userText1 = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714404)) Or headerKey.Contains(StringTable.ReadString(1714404)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            userText2 = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714431)) Or headerKey.Contains(StringTable.ReadString(1714431)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            userText3 = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714458)) Or headerKey.Contains(StringTable.ReadString(1714458)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            noteText1 = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714485)) Or headerKey.Contains(StringTable.ReadString(1714485)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            noteText2 = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714512) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasJobQty = True
                                            jobQuantity = CDec(Val(LookupHandlers.FormatAmount2(importTable.Rows(rowIndex)(col).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714529) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasJobAmount = True
                                            jobAmount = CDec(Val(LookupHandlers.FormatAmount2(importTable.Rows(rowIndex)(col).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714564) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714597) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714616) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasCategory = True
                                            category = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714663) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714663) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasJob = True
                                            jobText = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714684) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714684) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasPhase = True
                                            phaseText = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                    If headerKey.Contains(StringTable.ReadString(1714701) & indexText & StringTable.ReadString(108849)) Or headerKey.Contains(StringTable.ReadString(1714701) & indexText & StringTable.ReadString(108849)) Then
                                        If importTable.Rows(rowIndex)(col).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            hasCostCode = True
                                            costText = importTable.Rows(rowIndex)(col).ToString
                                        End If
                                    End If
                                Next
                                If hasAccount And Not hasDistType Then
                                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1714726) & accountNumber.Trim, StringTable.ReadString(1714803), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                                    Return
                                End If
                                If hasAccount And hasDistType And hasAmount Then
                                    groupSeq = groupSeq + 16384
                                    lineSeq = 0
                                    sql = sql & StringTable.ReadString(1714854) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(groupRow))), 8) & StringTable.ReadString(794799)
                                    sql = sql + distType.ToString + StringTable.ReadString(96368) + groupSeq.ToString + StringTable.ReadString(807734) +
                                        EscapeSqlText(CStr(LookupHandlers.LookupAccountNumber(accountNumber.Trim, ""))) + StringTable.ReadString(794799) +
                                        LookupHandlers.FormatAmount2(Str(amount1), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(amount2), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(amount3), StringTable.ReadString(13378), 2) + StringTable.ReadString(807734) +
                                        LookupHandlers.ExtractLeadingSegment(distReference.Trim, 30, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(extraRef.Trim, 5, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(userText1.Trim, 50, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(userText2.Trim, 50, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(userText3.Trim, 50, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(noteText1.Trim, 8000, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(noteText2.Trim, 8000, "") + StringTable.ReadString(39364)
                                End If
                                If hasJobQty Or hasJobAmount Or hasJobFlag Or hasCategory Or hasJob Or hasPhase Or hasCostCode Or lineFlag1 Or lineFlag2 Or lineFlag3 Or lineFlag4 Or lineFlag5 Or lineFlag6 Or lineFlag7 Or lineFlag8 Then
                                    lineSeq = lineSeq + 1
                                    sql &= StringTable.ReadString(1715226)
                                    sql = sql + StringTable.ReadString(18808) + Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(groupRow))), 8) + StringTable.ReadString(794799) + groupSeq.ToString + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(jobQuantity.ToString, StringTable.ReadString(841564), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(jobAmount), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(jobCount), StringTable.ReadString(13378), 0) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatQuotedSegment(category, 31, "") + StringTable.ReadString(96368) + "" +
                                        LookupHandlers.FormatQuotedSegment(jobText, 8000, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatQuotedSegment(phaseText, 31, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatQuotedSegment(costText, 31, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(jobPeriod), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        IIf(jobBillable, StringTable.ReadString(13381), StringTable.ReadString(13378)) + StringTable.ReadString(96368) + "" +
                                        LookupHandlers.FormatQuotedSegment(jobDate.ToShortDateString, 20, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(jobSequence), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(lineSeq), StringTable.ReadString(13378), 2) + StringTable.ReadString(794957)
                                End If
                            Next
                            sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
                            prevInvoice = importTable.Rows(rowIndex)(StringTable.ReadString(787192)).ToString.Trim.ToUpper
                            prevNumber = importTable.Rows(rowIndex)(StringTable.ReadString(787392)).ToString.Trim.ToUpper
                        Next

                        If DictionaryAddIn.ShowErrorMessages Then
                            sql &= StringTable.ReadString(1715706)
                            sql &= StringTable.ReadString(1715751)
                            sql &= StringTable.ReadString(1715804)
                        Else
                            sql = sql & StringTable.ReadString(1715857).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                        End If
                        sql &= StringTable.ReadString(1706764)
                        sql &= StringTable.ReadString(1706891)
                        sql &= StringTable.ReadString(1707033)
                        sql &= StringTable.ReadString(910160)

                        DictionaryAddIn.StatusText = StringTable.ReadString(1822049)
                        DictionaryAddIn.EnsureConnected(False)
                        cmd.Connection = DictionaryAddIn.AuxConnection
                        cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = StringTable.ReadString(910211)
                        Dim deletedRows As Integer = cmd.ExecuteNonQuery()
                        cmd.CommandText = StringTable.ReadString(910425)
                        Dim clearedRows As Integer = cmd.ExecuteNonQuery()

                        If DictionaryAddIn.ShowErrorMessages Then
                            cmd.CommandText = sql
                            Dim resultReader As SqlDataReader = cmd.ExecuteReader
                            Dim resultsWindow As New ResultsForm2
                            resultsWindow._reader = resultReader
                            If Not DictionaryAddIn.UseDexWarnings Then
                                DictionaryAddIn.StatusText = StringTable.ReadString(1822096)
                                Thread.Sleep(500)
                                If worker IsNot Nothing Then worker.Abort()
                            End If
                            resultsWindow.Show()
                            resultReader.Close()
                        Else
                            cmd.CommandText = sql
                            Dim postingDateParam As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(1205857), SqlDbType.DateTime)
                            cmd.Parameters(StringTable.ReadString(1205857)).Direction = ParameterDirection.Input
                            cmd.Parameters(StringTable.ReadString(1205857)).Value = DictionaryAddIn.UserDate
                            cmd.Parameters.Add(StringTable.ReadString(1822105), SqlDbType.VarChar, 17)
                            cmd.Parameters(StringTable.ReadString(1822105)).Direction = ParameterDirection.Input
                            cmd.Parameters(StringTable.ReadString(1822105)).Value = DictionaryAddIn.EntryWindow.VoucherNumberWork.Value.ToString
                            Dim lastNumberParam As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(1822128), SqlDbType.VarChar, 17)
                            cmd.Parameters(StringTable.ReadString(1822128)).Direction = ParameterDirection.Output
                            cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                            cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                            Dim runStart As DateTime = Now
                            RemoveHandler DictionaryAddIn.AuxConnection.InfoMessage, AddressOf HandleInfoMessage
                            AddHandler DictionaryAddIn.AuxConnection.InfoMessage, AddressOf HandleInfoMessage
                            DictionaryAddIn.BypassTriggers = True
                            Try
                                cmd.ExecuteNonQuery()
                            Finally
                                DictionaryAddIn.BypassTriggers = False
                            End Try
                            Dim runEnd As DateTime = Now
                            Dim infoText As String = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                            If Not DictionaryAddIn.UseDexWarnings Then
                                DictionaryAddIn.StatusText = StringTable.ReadString(1822096)
                                Thread.Sleep(500)
                                If worker IsNot Nothing Then worker.Abort()
                            End If
                            cmd.CommandText = StringTable.ReadString(1822161)
                            reader = cmd.ExecuteReader
                            If reader.Read() Then
                                lastNumber = CStr(reader(0))
                            End If
                            reader.Close()
                            Dim doneShown As Boolean = DictionaryAddIn.ShowMessage(infoText.Trim & StringTable.ReadString(92492), StringTable.ReadString(1714803), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                            Clipboard.Clear()
                            Application.DoEvents()
                            If lastNumber <> "" Then
                                DictionaryAddIn.EntryWindow.VoucherNumberWork.Clear()
                                DictionaryAddIn.EntryWindow.VoucherNumberWork.Value = lastNumber
                                DictionaryAddIn.EntryWindow.VoucherNumberWork.RunValidate()
                            End If
                        End If

                        cmd.CommandText = StringTable.ReadString(910211)
                        cmd.ExecuteNonQuery()
                        Return
                    Catch ex As Exception
                        DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1822218), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                        Return
                    Finally
                        If Not DictionaryAddIn.UseDexWarnings Then
                            DictionaryAddIn.StatusText = StringTable.ReadString(1822096)
                            Thread.Sleep(500)
                            If worker IsNot Nothing Then worker.Abort()
                        End If
                        If DictionaryAddIn.StatusText.Trim <> "" Then DictionaryAddIn.StatusText = StringTable.ReadString(1822096)
                    End Try
                End If
            End If
        End Sub

    End Class
End Namespace
