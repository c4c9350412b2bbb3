Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub PasteExpenseDocument(sender As System.Object, e As System.EventArgs)
        Dim oSqlCmd As New SqlClient.SqlCommand, strLine As String = ""
        Dim dt As New DataTable
        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
        ElseIf Not LookupHandlers.PasteClipboardIntoTable(dt) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1911353), StringTable.ReadString(1911589), 0, 4, 16) = 6 Then
                ClipboardReporter.CopySummaryReport2()
            End If
        ElseIf DictionaryAddIn.HasErrors Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        ElseIf DictionaryAddIn.IsProcessing Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Else
            If DictionaryAddIn.PaEmplExpense.PaEmplExpenseTrxType.Value.ToString().Trim() = "" Or _
                DictionaryAddIn.PaEmplExpense.PaEmplExpenseDocumentNo.Value.Trim() = "" Or _
                DictionaryAddIn.PaEmplExpense.PaDocumentDate.Value.ToString() = "" Or _
                DictionaryAddIn.PaEmplExpense.EmployeeId.Value.ToString().Trim() = "" Or _
                DictionaryAddIn.PaEmplExpense.EmployeeId.Value.ToString().Trim() = "" Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(1911662), StringTable.ReadString(1911874), 0, 16, StringTable.ReadString(1154356), Color.Gold, StringTable.ReadString(12546))
            Else
                Dim iExpenseTaxType As Integer = DictionaryAddIn.PaEmplExpense.PaEmplExpenseTrxType.Value
                Dim sExpenseDocumentNo As String = DictionaryAddIn.PaEmplExpense.PaEmplExpenseDocumentNo.Value.Trim()
                Dim FC(0 To 57) As String, FL(0 To 57) As Integer, FT(0 To 57) As String
                FC(0) = StringTable.ReadString(1911957) : FC(1) = StringTable.ReadString(1911980) : FC(2) = StringTable.ReadString(787209)
                FC(3) = StringTable.ReadString(1849371) : FC(4) = StringTable.ReadString(1849380) : FC(5) = StringTable.ReadString(1849405) : FC(6) = StringTable.ReadString(787761)
                FC(7) = StringTable.ReadString(787307) : FC(8) = StringTable.ReadString(1912007) : FC(9) = StringTable.ReadString(1849273) : FC(10) = StringTable.ReadString(1849428)
                FC(11) = StringTable.ReadString(1849464) : FC(12) = StringTable.ReadString(1912032) : FC(13) = StringTable.ReadString(1849499) : FC(14) = StringTable.ReadString(1912049)
                FC(15) = StringTable.ReadString(1912094) : FC(16) = StringTable.ReadString(916180) : FC(17) = StringTable.ReadString(1912111) : FC(18) = StringTable.ReadString(1912128)
                FC(19) = StringTable.ReadString(1912159) : FC(20) = StringTable.ReadString(1912186) : FC(21) = StringTable.ReadString(1849441) : FC(22) = StringTable.ReadString(916354)
                FC(23) = StringTable.ReadString(888720) : FC(24) = StringTable.ReadString(888739) : FC(25) = StringTable.ReadString(888758) : FC(26) = StringTable.ReadString(888777)
                FC(27) = StringTable.ReadString(888796) : FC(28) = StringTable.ReadString(1912231) : FC(29) = StringTable.ReadString(917835) : FC(30) = StringTable.ReadString(1912254)
                FC(31) = StringTable.ReadString(1701039) : FC(32) = StringTable.ReadString(918538) : FC(33) = StringTable.ReadString(1912293) : FC(34) = StringTable.ReadString(1912310)
                FC(35) = StringTable.ReadString(1701056) : FC(36) = StringTable.ReadString(1700905) : FC(37) = StringTable.ReadString(1912343) : FC(38) = StringTable.ReadString(1319342)
                FC(39) = StringTable.ReadString(1700886) : FC(40) = StringTable.ReadString(1912360) : FC(41) = StringTable.ReadString(1319542) : FC(42) = StringTable.ReadString(1700733)
                FC(43) = StringTable.ReadString(1700750) : FC(44) = StringTable.ReadString(1700767) : FC(45) = StringTable.ReadString(1700784) : FC(46) = StringTable.ReadString(1700716)
                FC(47) = StringTable.ReadString(1319610) : FC(48) = StringTable.ReadString(1319661) : FC(49) = StringTable.ReadString(1319678) : FC(50) = StringTable.ReadString(1700818)
                FC(51) = StringTable.ReadString(1700801) : FC(52) = StringTable.ReadString(1700852) : FC(53) = StringTable.ReadString(1319712) : FC(54) = StringTable.ReadString(1319763)
                FC(55) = StringTable.ReadString(1700835) : FC(56) = StringTable.ReadString(1700869) : FC(57) = StringTable.ReadString(1319406)
                FT(0) = StringTable.ReadString(107892) : FT(1) = StringTable.ReadString(95057) : FT(2) = StringTable.ReadString(95057) : FT(3) = StringTable.ReadString(107705) : FT(4) = StringTable.ReadString(95057) : FT(5) = StringTable.ReadString(95057) : FT(6) = StringTable.ReadString(95057)
                FT(7) = StringTable.ReadString(107892) : FT(8) = StringTable.ReadString(95057) : FT(9) = StringTable.ReadString(95057) : FT(10) = StringTable.ReadString(107892) : FT(11) = StringTable.ReadString(95057) : FT(12) = StringTable.ReadString(95057) : FT(13) = StringTable.ReadString(107892)
                FT(14) = StringTable.ReadString(107892) : FT(15) = StringTable.ReadString(95057) : FT(16) = StringTable.ReadString(107892) : FT(17) = StringTable.ReadString(107892) : FT(18) = StringTable.ReadString(107892) : FT(19) = StringTable.ReadString(107892) : FT(20) = StringTable.ReadString(107892)
                FT(21) = StringTable.ReadString(107892) : FT(22) = StringTable.ReadString(107892) : FT(23) = StringTable.ReadString(95057) : FT(24) = StringTable.ReadString(95057) : FT(25) = StringTable.ReadString(95057) : FT(26) = StringTable.ReadString(95057)
                FT(27) = StringTable.ReadString(95057) : FT(28) = StringTable.ReadString(95057) : FT(29) = StringTable.ReadString(107892) : FT(30) = StringTable.ReadString(107892) : FT(31) = StringTable.ReadString(95057) : FT(32) = StringTable.ReadString(107892) : FT(33) = StringTable.ReadString(107892)
                FT(34) = StringTable.ReadString(107892) : FT(35) = StringTable.ReadString(95057) : FT(36) = StringTable.ReadString(107892) : FT(37) = StringTable.ReadString(107892) : FT(38) = StringTable.ReadString(107892) : FT(39) = StringTable.ReadString(107892) : FT(40) = StringTable.ReadString(107892)
                FT(41) = StringTable.ReadString(107892) : FT(42) = StringTable.ReadString(95057) : FT(43) = StringTable.ReadString(95057) : FT(44) = StringTable.ReadString(107705) : FT(45) = StringTable.ReadString(95057) : FT(46) = StringTable.ReadString(107892) : FT(47) = StringTable.ReadString(107892)
                FT(48) = StringTable.ReadString(95057) : FT(49) = StringTable.ReadString(107705) : FT(50) = StringTable.ReadString(95057) : FT(51) = StringTable.ReadString(95057) : FT(52) = StringTable.ReadString(95057) : FT(53) = StringTable.ReadString(107892) : FT(54) = StringTable.ReadString(107705)
                FT(55) = StringTable.ReadString(95057) : FT(56) = StringTable.ReadString(95057) : FT(57) = StringTable.ReadString(95057)
                FL(0) = 2 : FL(1) = 17 : FL(2) = 15 : FL(3) = 16 : FL(4) = 15 : FL(5) = 15 : FL(6) = 15 : FL(7) = 4 : FL(8) = 31
                FL(9) = 17 : FL(10) = 21 : FL(11) = 9 : FL(12) = 11 : FL(13) = 21 : FL(14) = 2 : FL(15) = 15 : FL(16) = 21
                FL(17) = 21 : FL(18) = 2 : FL(19) = 2 : FL(20) = 4 : FL(21) = 2 : FL(22) = 2 : FL(23) = 50 : FL(24) = 50 : FL(25) = 50
                FL(26) = 8000 : FL(27) = 8000 : FL(28) = 8000 : FL(29) = 21 : FL(30) = 2 : FL(31) = 15 : FL(32) = 21
                FL(33) = 21 : FL(34) = 2 : FL(35) = 15 : FL(36) = 21 : FL(37) = 21 : FL(38) = 21 : FL(39) = 21 : FL(40) = 21
                FL(41) = 21 : FL(42) = 15 : FL(43) = 21 : FL(44) = 16 : FL(45) = 21 : FL(46) = 21 : FL(47) = 21 : FL(48) = 21
                FL(49) = 16 : FL(50) = 21 : FL(51) = 15 : FL(52) = 15 : FL(53) = 21 : FL(54) = 16 : FL(55) = 21 : FL(56) = 21
                FL(57) = 15
                Try
                    Dim x As Integer, strHdr As String
                    For x = 0 To dt.Columns.Count - 1
                        strHdr = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0).Item(x).ToString()))
                        If StringTable.ReadString(1912377).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1911957)
                        ElseIf StringTable.ReadString(1912637).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1911980)
                        ElseIf StringTable.ReadString(1912859).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(787209)
                        ElseIf StringTable.ReadString(1912922).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849371)
                        ElseIf StringTable.ReadString(1912959).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849380)
                        ElseIf StringTable.ReadString(1913084).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849405)
                        ElseIf StringTable.ReadString(1913201).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(787761)
                        ElseIf StringTable.ReadString(1888699).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(787307)
                        ElseIf StringTable.ReadString(1913276).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912007)
                        ElseIf StringTable.ReadString(1913403).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849273)
                        ElseIf StringTable.ReadString(1889284).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849428)
                        ElseIf StringTable.ReadString(1913659).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849464)
                        ElseIf StringTable.ReadString(1913776).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912032)
                        ElseIf StringTable.ReadString(1913869).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849499)
                        ElseIf StringTable.ReadString(1913954).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912049)
                        ElseIf StringTable.ReadString(1914086).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912094)
                        ElseIf StringTable.ReadString(1914145).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(916180)
                        ElseIf StringTable.ReadString(1914188).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912111)
                        ElseIf StringTable.ReadString(1914279).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912128)
                        ElseIf StringTable.ReadString(1914376).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912159)
                        ElseIf StringTable.ReadString(1914433).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912186)
                        ElseIf StringTable.ReadString(1889343).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1849441)
                        ElseIf StringTable.ReadString(921327).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(916354)
                        ElseIf StringTable.ReadString(1157050).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(888720)
                        ElseIf StringTable.ReadString(1157141).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(888739)
                        ElseIf StringTable.ReadString(1157232).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(888758)
                        ElseIf StringTable.ReadString(1157323).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(888777)
                        ElseIf StringTable.ReadString(1157414).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(888796)
                        ElseIf StringTable.ReadString(1914625).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1914712)
                        ElseIf StringTable.ReadString(918426).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(917835)
                        ElseIf StringTable.ReadString(1914735).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912254)
                        ElseIf StringTable.ReadString(1705214).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1701039)
                        ElseIf StringTable.ReadString(918489).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(918538)
                        ElseIf StringTable.ReadString(1914865).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912293)
                        ElseIf StringTable.ReadString(1914922).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912310)
                        ElseIf StringTable.ReadString(1915052).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1701056)
                        ElseIf StringTable.ReadString(1915153).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700905)
                        ElseIf StringTable.ReadString(1915266).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912343)
                        ElseIf StringTable.ReadString(1915363).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319342)
                        ElseIf StringTable.ReadString(1704305).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700886)
                        ElseIf StringTable.ReadString(1915414).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1912360)
                        ElseIf StringTable.ReadString(1915477).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319542)
                        ElseIf StringTable.ReadString(1702807).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700733)
                        ElseIf StringTable.ReadString(1915522).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700750)
                        ElseIf StringTable.ReadString(1702981).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700767)
                        ElseIf StringTable.ReadString(1703034).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700784)
                        ElseIf StringTable.ReadString(1915583).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700716)
                        ElseIf StringTable.ReadString(1915632).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319610)
                        ElseIf StringTable.ReadString(1915679).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319661)
                        ElseIf StringTable.ReadString(1915726).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319678)
                        ElseIf StringTable.ReadString(1915769).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700818)
                        ElseIf StringTable.ReadString(1703170).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700801)
                        ElseIf StringTable.ReadString(1915842).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700852)
                        ElseIf StringTable.ReadString(1703375).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319712)
                        ElseIf StringTable.ReadString(1915883).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319763)
                        ElseIf StringTable.ReadString(1915936).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700835)
                        ElseIf StringTable.ReadString(1703699).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1700869)
                        ElseIf StringTable.ReadString(1916068).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1319406)
                        ElseIf StringTable.ReadString(920617).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(916180)
                        ElseIf StringTable.ReadString(1916119).Contains(strHdr) And strHdr.Length > 2 Then
                            dt.Columns(x).ColumnName = StringTable.ReadString(1916178)
                        End If
                    Next
                    For x = 0 To FC.Length - 1
                        If dt.Columns.IndexOf(FC(x)) = -1 Then
                            dt.Columns.Add(FC(x))
                        End If
                    Next
                    strLine = StringTable.ReadString(108849) : strLine += StringTable.ReadString(1916197) : strLine += StringTable.ReadString(1916337)
                    For x = 1 To dt.Rows.Count - 1
                        If dt.Rows(x).Item(StringTable.ReadString(1849380)).ToString().Trim() = "" And _
                            dt.Rows(x).Item(StringTable.ReadString(1849405)).ToString().Trim() = "" And _
                            dt.Rows(x).Item(StringTable.ReadString(1849371)).ToString().Trim() = "" Then
                        Else
                            strLine += StringTable.ReadString(1919771)
                            For y = 0 To FC.Length - 1
                                strLine += FC(y).ToString().Trim() + StringTable.ReadString(798982)
                            Next
                            strLine = Mid(strLine, 1, Len(strLine) - 2) + StringTable.ReadString(928945) + Right(StringTable.ReadString(1209933) + _
                                RTrim(LTrim(CStr(x))), 8) + StringTable.ReadString(794799)
                            For y = 0 To FC.Length - 1
                                Dim strValue As String = "", strTT As String
                                If FC(y) = StringTable.ReadString(1911957) Then
                                    Select Case UCase(Replace(Replace(dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381) : strValue = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1855316), StringTable.ReadString(1855337), StringTable.ReadString(782691), StringTable.ReadString(13384) : strValue = StringTable.ReadString(13384)
                                        Case Else : strValue = DictionaryAddIn.PaEmplExpense.PaEmplExpenseTrxType.Value.ToString().Trim
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(1911980) Then
                                    Select Case UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Case "" : strValue = DictionaryAddIn.PaEmplExpense.PaEmplExpenseDocumentNo.Value.Trim()
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(1849273) Then
                                    Select Case UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Case "" : strValue = DictionaryAddIn.PaEmplExpense.PaReferenceDocumentNo.Value.Trim()
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(1849213) Then
                                    Select Case UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Case "" : strValue = DictionaryAddIn.PaEmplExpense.PaDocumentDate.Value.ToShortDateString()
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(787209) Then
                                    Select Case UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Case "" : strValue = DictionaryAddIn.PaEmplExpense.EmployeeId.Value.Trim()
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(1912049) Then
                                    strTT = UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                    Select Case strTT
                                        Case StringTable.ReadString(1919832), StringTable.ReadString(1714209), StringTable.ReadString(5582) : strValue = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1919847), StringTable.ReadString(1919868), StringTable.ReadString(1919881), StringTable.ReadString(1919892), StringTable.ReadString(94529), StringTable.ReadString(1713983) : strValue = StringTable.ReadString(13384)
                                        Case StringTable.ReadString(1919897), StringTable.ReadString(1919924), "" : strValue = StringTable.ReadString(13387)
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(1912128) Then
                                    strTT = UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                    Select Case strTT
                                        Case StringTable.ReadString(1329026) : strValue = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1919937), StringTable.ReadString(1919972), StringTable.ReadString(1397260), StringTable.ReadString(1397281), StringTable.ReadString(870846) : strValue = StringTable.ReadString(13384)
                                        Case StringTable.ReadString(1919999), StringTable.ReadString(1920030), StringTable.ReadString(842010) : strValue = StringTable.ReadString(13387)
                                        Case "" : strValue = StringTable.ReadString(13381)
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(1912159) Then
                                    strTT = UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                    Select Case strTT
                                        Case StringTable.ReadString(1920047), StringTable.ReadString(782691) : strValue = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1919999), StringTable.ReadString(1920030), StringTable.ReadString(842010) : strValue = StringTable.ReadString(13384)
                                        Case "" : strValue = StringTable.ReadString(13381)
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(787761) Then
                                    strTT = UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                    Select Case strTT
                                        Case "" : strValue = DictionaryAddIn.PaEmplExpense.CurrencyId.Value.Trim()
                                    End Select
                                End If
                                If FC(y) = StringTable.ReadString(1849441) Then
                                    strTT = UCase(Replace(Replace( _
                                        dt.Rows(x).Item(FC(y)).ToString().Trim(), StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                    Select Case strTT
                                        Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381) : strValue = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1855357), StringTable.ReadString(1855374), StringTable.ReadString(1855387), StringTable.ReadString(13384) : strValue = StringTable.ReadString(13384)
                                        Case StringTable.ReadString(1855411), StringTable.ReadString(13387) : strValue = StringTable.ReadString(13387)
                                        Case Else : strValue = StringTable.ReadString(13381)
                                    End Select
                                End If
                                If strValue Is Nothing Then
                                    strValue = ""
                                End If
                                If strValue.Trim() = "" Then
                                    strValue = dt.Rows(x).Item(FC(y)).ToString().Trim()
                                End If
                                If FT(y) = StringTable.ReadString(107892) Then
                                    strValue = CStr(LookupHandlers.FormatAmount2(strValue, StringTable.ReadString(13378), 2))
                                ElseIf FT(y) = StringTable.ReadString(107705) Then
                                    strValue = If(strValue = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) + LookupHandlers.FormatDate(strValue, StringTable.ReadString(95327)).Replace("'", "''") + StringTable.ReadString(892273))
                                ElseIf FT(y) = StringTable.ReadString(5582) Then
                                    strValue = If(strValue = "", StringTable.ReadString(1855429), StringTable.ReadString(928979) + LookupHandlers.FormatDate(strValue, StringTable.ReadString(95327)).Replace("'", "''") + StringTable.ReadString(1855416))
                                Else
                                    strValue = LookupHandlers.ExtractLeadingSegment(strValue, FL(y), "")
                                End If
                                If strValue = StringTable.ReadString(841564) Then
                                    strLine += strValue + StringTable.ReadString(798982)
                                ElseIf FT(y) = StringTable.ReadString(107892) Then
                                    strLine += strValue + StringTable.ReadString(798982)
                                ElseIf FT(y) = StringTable.ReadString(107705) Then
                                    strLine += strValue + StringTable.ReadString(798982)
                                ElseIf FT(y) = StringTable.ReadString(5582) Then
                                    strLine += strValue + StringTable.ReadString(798982)
                                Else
                                    strLine += StringTable.ReadString(18808) + strValue.Replace("'", "''") + StringTable.ReadString(827095)
                                End If
                            Next
                            strLine = Mid(strLine, 1, Len(strLine) - 2) + StringTable.ReadString(794957)
                        End If
                    Next
                    strLine += StringTable.ReadString(1920072).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) + StringTable.ReadString(87886)
                    strLine += StringTable.ReadString(1916197)
                    strLine += StringTable.ReadString(910160)
                    Call DictionaryAddIn.EnsureConnected(False)
                    oSqlCmd.Connection = DictionaryAddIn.Connection
                    oSqlCmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    oSqlCmd.CommandType = CommandType.Text
                    oSqlCmd.CommandText = StringTable.ReadString(910211)
                    Dim clearedRows As Integer = oSqlCmd.ExecuteNonQuery()
                    oSqlCmd.CommandText = StringTable.ReadString(910425)
                    Dim setupRows As Integer = oSqlCmd.ExecuteNonQuery()
                    oSqlCmd.CommandText = strLine
                    oSqlCmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    oSqlCmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    DictionaryAddIn.PaEmplExpense.SaveButton.RunValidate()
                    DictionaryAddIn.BypassTriggers = True
                    Dim resultMessage As String
                    Try
                        Dim m As Integer = oSqlCmd.ExecuteNonQuery()
                        resultMessage = oSqlCmd.Parameters(StringTable.ReadString(912677)).Value.ToString()
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        oSqlCmd.CommandText = StringTable.ReadString(910211)
                        Dim cleanupRows As Integer = oSqlCmd.ExecuteNonQuery()
                    End Try
                    DictionaryAddIn.PaEmplExpense.PaEmplExpenseTrxType.Value = iExpenseTaxType
                    DictionaryAddIn.PaEmplExpense.PaEmplExpenseTrxType.RunValidate()
                    DictionaryAddIn.PaEmplExpense.PaEmplExpenseDocumentNo.Value = sExpenseDocumentNo
                    DictionaryAddIn.PaEmplExpense.PaEmplExpenseDocumentNo.RunValidate()
                    If resultMessage.Trim() <> "" Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(1974246) + resultMessage.Trim(), StringTable.ReadString(1974285), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                        Clipboard.Clear()
                    End If
                Catch objEx As Exception
                    DictionaryAddIn.BypassTriggers = False
                    DictionaryAddIn.ShowMessage(objEx.Message, StringTable.ReadString(1974340), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                End Try
            End If
        End If
    End Sub


End Class
End Namespace
