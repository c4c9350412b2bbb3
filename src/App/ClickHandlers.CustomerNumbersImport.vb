Imports Microsoft.Dexterity.Bridge
Imports System.Data.SqlClient

Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub OnImportClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cmd As New SqlCommand
        Dim rdr As SqlDataReader
        Dim sqlScript As String
        Dim dt As New DataTable
        Dim txt4 As String
        Dim b As Boolean = False
        DictionaryAddIn.Importing = False
        If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            Return
        End If
        If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3317736), StringTable.ReadString(3317986), 0, 4, 16) = 6 Then
                ClipboardReporter.ShowReport()
            End If
            Exit Sub
        End If
        If DictionaryAddIn.HasErrors Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        If DictionaryAddIn.IsProcessing Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        DictionaryAddIn.EnsureConnected(False)
        If CType(DictionaryAddIn.ImportWindow, WindowProxy).IsChanged Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3318045), StringTable.ReadString(3318132), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        Try
            Dim cols(102) As String
            Dim colsdata(102) As String
            Dim fldndlen(102) As Integer
            Dim col As String
            cols(0) = StringTable.ReadString(787107)
            cols(1) = StringTable.ReadString(2610960)
            cols(2) = StringTable.ReadString(1142074)
            cols(3) = StringTable.ReadString(2014194)
            cols(4) = StringTable.ReadString(3318185)
            cols(5) = StringTable.ReadString(3318202)
            cols(6) = StringTable.ReadString(3318219)
            cols(7) = StringTable.ReadString(3318236)
            cols(8) = StringTable.ReadString(786958)
            cols(9) = StringTable.ReadString(1092927)
            cols(10) = StringTable.ReadString(1092845)
            cols(11) = StringTable.ReadString(1092862)
            cols(12) = StringTable.ReadString(1092879)
            cols(13) = StringTable.ReadString(1092896)
            cols(14) = StringTable.ReadString(883893)
            cols(15) = StringTable.ReadString(1446360)
            cols(16) = StringTable.ReadString(2610527)
            cols(17) = StringTable.ReadString(1092912)
            cols(18) = StringTable.ReadString(3318261)
            cols(19) = StringTable.ReadString(3318278)
            cols(20) = StringTable.ReadString(3318295)
            cols(21) = StringTable.ReadString(1446427)
            cols(22) = StringTable.ReadString(2095626)
            cols(23) = StringTable.ReadString(1319389)
            cols(24) = StringTable.ReadString(1319406)
            cols(25) = StringTable.ReadString(3318312)
            cols(26) = StringTable.ReadString(2094335)
            cols(27) = StringTable.ReadString(2095210)
            cols(28) = StringTable.ReadString(3318337)
            cols(29) = StringTable.ReadString(787241)
            cols(30) = StringTable.ReadString(787258)
            cols(31) = StringTable.ReadString(1093268)
            cols(32) = StringTable.ReadString(1093285)
            cols(33) = StringTable.ReadString(3318354)
            cols(34) = StringTable.ReadString(3318371)
            cols(35) = StringTable.ReadString(3318388)
            cols(36) = StringTable.ReadString(787969)
            cols(37) = StringTable.ReadString(3318405)
            cols(38) = StringTable.ReadString(3318422)
            cols(39) = StringTable.ReadString(787744)
            cols(40) = StringTable.ReadString(922042)
            cols(41) = StringTable.ReadString(3318439)
            cols(42) = StringTable.ReadString(3318456)
            cols(43) = StringTable.ReadString(3318473)
            cols(44) = StringTable.ReadString(3318490)
            cols(45) = StringTable.ReadString(3318507)
            cols(46) = StringTable.ReadString(3318524)
            cols(47) = StringTable.ReadString(3318541)
            cols(48) = StringTable.ReadString(3318558)
            cols(49) = StringTable.ReadString(3318575)
            cols(50) = StringTable.ReadString(3318592)
            cols(51) = StringTable.ReadString(3318609)
            cols(52) = StringTable.ReadString(3318626)
            cols(53) = StringTable.ReadString(3318643)
            cols(54) = StringTable.ReadString(3318660)
            cols(55) = StringTable.ReadString(3318693)
            cols(56) = StringTable.ReadString(3318724)
            cols(57) = StringTable.ReadString(3024968)
            cols(58) = StringTable.ReadString(1392325)
            cols(59) = StringTable.ReadString(3318763)
            cols(60) = StringTable.ReadString(3318780)
            cols(61) = StringTable.ReadString(3318797)
            cols(62) = StringTable.ReadString(3318814)
            cols(63) = StringTable.ReadString(3318831)
            cols(64) = StringTable.ReadString(3318848)
            cols(65) = StringTable.ReadString(3318865)
            cols(66) = StringTable.ReadString(2610926)
            cols(67) = StringTable.ReadString(787761)
            cols(68) = StringTable.ReadString(1320058)
            cols(69) = StringTable.ReadString(3318882)
            cols(70) = StringTable.ReadString(3025204)
            cols(71) = StringTable.ReadString(3025221)
            cols(72) = StringTable.ReadString(3025238)
            cols(73) = StringTable.ReadString(3025255)
            cols(74) = StringTable.ReadString(3318899)
            cols(75) = StringTable.ReadString(3318942)
            cols(76) = StringTable.ReadString(3318977)
            cols(77) = StringTable.ReadString(3319012)
            cols(78) = StringTable.ReadString(787024)
            cols(79) = StringTable.ReadString(3319049)
            cols(80) = StringTable.ReadString(3319066)
            cols(81) = StringTable.ReadString(3319093)
            cols(82) = StringTable.ReadString(3319118)
            cols(83) = StringTable.ReadString(3319145)
            cols(84) = StringTable.ReadString(3319172)
            cols(85) = StringTable.ReadString(3319197)
            cols(86) = StringTable.ReadString(3319224)
            cols(87) = StringTable.ReadString(3319249)
            cols(88) = StringTable.ReadString(3319276)
            cols(89) = StringTable.ReadString(3319301)
            cols(90) = StringTable.ReadString(3319328)
            cols(91) = StringTable.ReadString(2094650)
            cols(92) = StringTable.ReadString(2094687)
            cols(93) = StringTable.ReadString(2094722)
            cols(94) = StringTable.ReadString(3319375)
            cols(95) = StringTable.ReadString(3319408)
            cols(96) = StringTable.ReadString(1093407)
            cols(97) = StringTable.ReadString(916354)
            cols(98) = StringTable.ReadString(888720)
            cols(99) = StringTable.ReadString(888739)
            cols(100) = StringTable.ReadString(888758)
            cols(101) = StringTable.ReadString(888777)
            cols(102) = StringTable.ReadString(888796)

            colsdata(0) = StringTable.ReadString(95057)
            colsdata(1) = StringTable.ReadString(107892)
            colsdata(2) = StringTable.ReadString(107892)
            colsdata(3) = StringTable.ReadString(95057)
            colsdata(4) = StringTable.ReadString(95057)
            colsdata(5) = StringTable.ReadString(95057)
            colsdata(6) = StringTable.ReadString(95057)
            colsdata(7) = StringTable.ReadString(107892)
            colsdata(8) = StringTable.ReadString(95057)
            colsdata(9) = StringTable.ReadString(95057)
            colsdata(10) = StringTable.ReadString(95057)
            colsdata(11) = StringTable.ReadString(95057)
            colsdata(12) = StringTable.ReadString(95057)
            colsdata(13) = StringTable.ReadString(95057)
            colsdata(14) = StringTable.ReadString(95057)
            colsdata(15) = StringTable.ReadString(95057)
            colsdata(16) = StringTable.ReadString(95057)
            colsdata(17) = StringTable.ReadString(95057)
            colsdata(18) = StringTable.ReadString(95057)
            colsdata(19) = StringTable.ReadString(95057)
            colsdata(20) = StringTable.ReadString(95057)
            colsdata(21) = StringTable.ReadString(95057)
            colsdata(22) = StringTable.ReadString(95057)
            colsdata(23) = StringTable.ReadString(95057)
            colsdata(24) = StringTable.ReadString(95057)
            colsdata(25) = StringTable.ReadString(107892)
            colsdata(26) = StringTable.ReadString(95057)
            colsdata(27) = StringTable.ReadString(95057)
            colsdata(28) = StringTable.ReadString(95057)
            colsdata(29) = StringTable.ReadString(95057)
            colsdata(30) = StringTable.ReadString(95057)
            colsdata(31) = StringTable.ReadString(95057)
            colsdata(32) = StringTable.ReadString(95057)
            colsdata(33) = StringTable.ReadString(95057)
            colsdata(34) = StringTable.ReadString(95057)
            colsdata(35) = StringTable.ReadString(107892)
            colsdata(36) = StringTable.ReadString(95057)
            colsdata(37) = StringTable.ReadString(107892)
            colsdata(38) = StringTable.ReadString(107892)
            colsdata(39) = StringTable.ReadString(95057)
            colsdata(40) = StringTable.ReadString(95057)
            colsdata(41) = StringTable.ReadString(107892)
            colsdata(42) = StringTable.ReadString(107892)
            colsdata(43) = StringTable.ReadString(107892)
            colsdata(44) = StringTable.ReadString(107892)
            colsdata(45) = StringTable.ReadString(107892)
            colsdata(46) = StringTable.ReadString(107892)
            colsdata(47) = StringTable.ReadString(107892)
            colsdata(48) = StringTable.ReadString(107892)
            colsdata(49) = StringTable.ReadString(107892)
            colsdata(50) = StringTable.ReadString(107892)
            colsdata(51) = StringTable.ReadString(107892)
            colsdata(52) = StringTable.ReadString(107892)
            colsdata(53) = StringTable.ReadString(107892)
            colsdata(54) = StringTable.ReadString(107892)
            colsdata(55) = StringTable.ReadString(107892)
            colsdata(56) = StringTable.ReadString(107892)
            colsdata(57) = StringTable.ReadString(107892)
            colsdata(58) = StringTable.ReadString(95057)
            colsdata(59) = StringTable.ReadString(95057)
            colsdata(60) = StringTable.ReadString(107705)
            colsdata(61) = StringTable.ReadString(95057)
            colsdata(62) = StringTable.ReadString(95057)
            colsdata(63) = StringTable.ReadString(107892)
            colsdata(64) = StringTable.ReadString(95057)
            colsdata(65) = StringTable.ReadString(95057)
            colsdata(66) = StringTable.ReadString(95057)
            colsdata(67) = StringTable.ReadString(95057)
            colsdata(68) = StringTable.ReadString(95057)
            colsdata(69) = StringTable.ReadString(107892)
            colsdata(70) = StringTable.ReadString(107892)
            colsdata(71) = StringTable.ReadString(107892)
            colsdata(72) = StringTable.ReadString(107892)
            colsdata(73) = StringTable.ReadString(107892)
            colsdata(74) = StringTable.ReadString(107892)
            colsdata(75) = StringTable.ReadString(95057)
            colsdata(76) = StringTable.ReadString(95057)
            colsdata(77) = StringTable.ReadString(95057)
            colsdata(78) = StringTable.ReadString(95057)
            colsdata(79) = StringTable.ReadString(107892)
            colsdata(80) = StringTable.ReadString(95057)
            colsdata(81) = StringTable.ReadString(95057)
            colsdata(82) = StringTable.ReadString(95057)
            colsdata(83) = StringTable.ReadString(95057)
            colsdata(84) = StringTable.ReadString(95057)
            colsdata(85) = StringTable.ReadString(95057)
            colsdata(86) = StringTable.ReadString(95057)
            colsdata(87) = StringTable.ReadString(95057)
            colsdata(88) = StringTable.ReadString(95057)
            colsdata(89) = StringTable.ReadString(95057)
            colsdata(90) = StringTable.ReadString(95057)
            colsdata(91) = StringTable.ReadString(95057)
            colsdata(92) = StringTable.ReadString(107892)
            colsdata(93) = StringTable.ReadString(95057)
            colsdata(94) = StringTable.ReadString(107892)
            colsdata(95) = StringTable.ReadString(107892)
            colsdata(96) = StringTable.ReadString(107892)
            colsdata(97) = StringTable.ReadString(107892)
            colsdata(98) = StringTable.ReadString(95057)
            colsdata(99) = StringTable.ReadString(95057)
            colsdata(100) = StringTable.ReadString(95057)
            colsdata(101) = StringTable.ReadString(95057)
            colsdata(102) = StringTable.ReadString(95057)
            fldndlen(0) = 15
            fldndlen(1) = 1
            fldndlen(2) = 1
            fldndlen(3) = 64
            fldndlen(4) = 15
            fldndlen(5) = 64
            fldndlen(6) = 15
            fldndlen(7) = 2
            fldndlen(8) = 15
            fldndlen(9) = 60
            fldndlen(10) = 60
            fldndlen(11) = 60
            fldndlen(12) = 60
            fldndlen(13) = 35
            fldndlen(14) = 29
            fldndlen(15) = 10
            fldndlen(16) = 6
            fldndlen(17) = 60
            fldndlen(18) = 21
            fldndlen(19) = 21
            fldndlen(20) = 21
            fldndlen(21) = 21
            fldndlen(22) = 3
            fldndlen(23) = 15
            fldndlen(24) = 15
            fldndlen(25) = 1
            fldndlen(26) = 15
            fldndlen(27) = 15
            fldndlen(28) = 15
            fldndlen(29) = 15
            fldndlen(30) = 15
            fldndlen(31) = 20
            fldndlen(32) = 20
            fldndlen(33) = 30
            fldndlen(34) = 30
            fldndlen(35) = 21
            fldndlen(36) = 20
            fldndlen(37) = 2
            fldndlen(38) = 2
            fldndlen(39) = 10
            fldndlen(40) = 8000
            fldndlen(41) = 1
            fldndlen(42) = 2
            fldndlen(43) = 21
            fldndlen(44) = 21
            fldndlen(45) = 2
            fldndlen(46) = 21
            fldndlen(47) = 21
            fldndlen(48) = 2
            fldndlen(49) = 21
            fldndlen(50) = 2
            fldndlen(51) = 21
            fldndlen(52) = 2
            fldndlen(53) = 21
            fldndlen(54) = 1
            fldndlen(55) = 2
            fldndlen(56) = 1
            fldndlen(57) = 1
            fldndlen(58) = 15
            fldndlen(59) = 20
            fldndlen(60) = 16
            fldndlen(61) = 30
            fldndlen(62) = 20
            fldndlen(63) = 2
            fldndlen(64) = 25
            fldndlen(65) = 25
            fldndlen(66) = 25
            fldndlen(67) = 15
            fldndlen(68) = 15
            fldndlen(69) = 2
            fldndlen(70) = 1
            fldndlen(71) = 1
            fldndlen(72) = 1
            fldndlen(73) = 1
            fldndlen(74) = 1
            fldndlen(75) = 80
            fldndlen(76) = 80
            fldndlen(77) = 80
            fldndlen(78) = 15
            fldndlen(79) = 2
            fldndlen(80) = 75
            fldndlen(81) = 75
            fldndlen(82) = 75
            fldndlen(83) = 75
            fldndlen(84) = 75
            fldndlen(85) = 75
            fldndlen(86) = 75
            fldndlen(87) = 75
            fldndlen(88) = 75
            fldndlen(89) = 75
            fldndlen(90) = 75
            fldndlen(91) = 30
            fldndlen(92) = 2
            fldndlen(93) = 30
            fldndlen(94) = 1
            fldndlen(95) = 1
            fldndlen(96) = 1
            fldndlen(97) = 2
            fldndlen(98) = 50
            fldndlen(99) = 50
            fldndlen(100) = 50
            fldndlen(101) = 8000
            fldndlen(102) = 8000
            For y = 0 To dt.Columns.Count - 1
                col = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(y).ToString))
                If StringTable.ReadString(3319435).Contains(col) And col.Length > 2 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3319462), StringTable.ReadString(3319676), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                    Return
                ElseIf StringTable.ReadString(3319749).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(787107)
                ElseIf StringTable.ReadString(3319874).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2610960)
                ElseIf StringTable.ReadString(1448525).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1142074)
                ElseIf StringTable.ReadString(3319921).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2014194)
                ElseIf StringTable.ReadString(3319978).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318185)
                ElseIf StringTable.ReadString(3320021).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318202)
                ElseIf StringTable.ReadString(3320072).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318219)
                ElseIf StringTable.ReadString(3320155).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318236)
                ElseIf StringTable.ReadString(3320238).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(786958)
                ElseIf StringTable.ReadString(3320333).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1092927)
                ElseIf StringTable.ReadString(3320384).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1092845)
                ElseIf StringTable.ReadString(3320463).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1092862)
                ElseIf StringTable.ReadString(3320542).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1092879)
                ElseIf StringTable.ReadString(1448915).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1092896)
                ElseIf StringTable.ReadString(1448940).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(883893)
                ElseIf StringTable.ReadString(3320625).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1446360)
                ElseIf StringTable.ReadString(3320670).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2610527)
                ElseIf StringTable.ReadString(1449039).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1092912)
                ElseIf StringTable.ReadString(3320711).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318261)
                ElseIf StringTable.ReadString(3320766).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318278)
                ElseIf StringTable.ReadString(3320821).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318295)
                ElseIf StringTable.ReadString(3320880).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1446427)
                ElseIf StringTable.ReadString(3320901).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2095626)
                ElseIf StringTable.ReadString(1704706).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1319389)
                ElseIf StringTable.ReadString(1916068).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1319406)
                ElseIf StringTable.ReadString(3320938).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318312)
                ElseIf StringTable.ReadString(3321055).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2094335)
                ElseIf StringTable.ReadString(3321178).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2095210)
                ElseIf StringTable.ReadString(3321301).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318337)
                ElseIf StringTable.ReadString(3321412).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(787241)
                ElseIf StringTable.ReadString(3321463).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(787258)
                ElseIf StringTable.ReadString(3321516).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1093268)
                ElseIf StringTable.ReadString(3321595).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1093285)
                ElseIf StringTable.ReadString(3321674).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318354)
                ElseIf StringTable.ReadString(3321737).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318371)
                ElseIf StringTable.ReadString(3321800).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318388)
                ElseIf StringTable.ReadString(3321885).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(787969)
                ElseIf StringTable.ReadString(3321938).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318405)
                ElseIf StringTable.ReadString(3322001).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318422)
                ElseIf StringTable.ReadString(3322062).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(787744)
                ElseIf StringTable.ReadString(3322129).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(922042)
                ElseIf StringTable.ReadString(3322190).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318439)
                ElseIf StringTable.ReadString(3322237).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318456)
                ElseIf StringTable.ReadString(3322338).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318473)
                ElseIf StringTable.ReadString(3322403).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318490)
                ElseIf StringTable.ReadString(3322466).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318507)
                ElseIf StringTable.ReadString(3322527).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318524)
                ElseIf StringTable.ReadString(3322594).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318541)
                ElseIf StringTable.ReadString(3322713).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318558)
                ElseIf StringTable.ReadString(3322768).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318575)
                ElseIf StringTable.ReadString(3322827).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318592)
                ElseIf StringTable.ReadString(3322886).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318609)
                ElseIf StringTable.ReadString(3322957).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318626)
                ElseIf StringTable.ReadString(3323060).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318643)
                ElseIf StringTable.ReadString(3323163).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318660)
                ElseIf StringTable.ReadString(3323234).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318693)
                ElseIf StringTable.ReadString(3323299).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318724)
                ElseIf StringTable.ReadString(3323459).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3024968)
                ElseIf StringTable.ReadString(1393081).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1392325)
                ElseIf StringTable.ReadString(3323536).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318763)
                ElseIf StringTable.ReadString(3323593).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318780)
                ElseIf StringTable.ReadString(3323702).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318797)
                ElseIf StringTable.ReadString(3323743).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318814)
                ElseIf StringTable.ReadString(3323788).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318831)
                ElseIf StringTable.ReadString(3323867).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318848)
                ElseIf StringTable.ReadString(3323938).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318865)
                ElseIf StringTable.ReadString(3324009).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2610926)
                ElseIf StringTable.ReadString(921003).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(787761)
                ElseIf StringTable.ReadString(1393404).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1320058)
                ElseIf StringTable.ReadString(3324076).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318882)
                ElseIf StringTable.ReadString(3324129).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3025204)
                ElseIf StringTable.ReadString(3324248).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3025221)
                ElseIf StringTable.ReadString(3324359).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3025238)
                ElseIf StringTable.ReadString(3324466).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3025255)
                ElseIf StringTable.ReadString(3324593).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318899)
                ElseIf StringTable.ReadString(3324723).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318942)
                ElseIf StringTable.ReadString(3324798).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3318977)
                ElseIf StringTable.ReadString(3324889).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319012)
                ElseIf StringTable.ReadString(1703835).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(787024)
                ElseIf StringTable.ReadString(3324992).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319049)
                ElseIf StringTable.ReadString(3325093).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319066)
                ElseIf StringTable.ReadString(3325150).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319093)
                ElseIf StringTable.ReadString(3325233).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319118)
                ElseIf StringTable.ReadString(3325292).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319145)
                ElseIf StringTable.ReadString(3325363).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319172)
                ElseIf StringTable.ReadString(3325428).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319197)
                ElseIf StringTable.ReadString(3325513).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319224)
                ElseIf StringTable.ReadString(3325604).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319249)
                ElseIf StringTable.ReadString(3325681).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319276)
                ElseIf StringTable.ReadString(3325746).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319301)
                ElseIf StringTable.ReadString(3325829).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319328)
                ElseIf StringTable.ReadString(3325938).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2094650)
                ElseIf StringTable.ReadString(3326070).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2094687)
                ElseIf StringTable.ReadString(3326147).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(2094722)
                ElseIf StringTable.ReadString(3326208).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319375)
                ElseIf StringTable.ReadString(3326352).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(3319408)
                ElseIf StringTable.ReadString(3326486).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(1093407)
                ElseIf StringTable.ReadString(921327).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(916354)
                ElseIf StringTable.ReadString(2977766).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(888720)
                ElseIf StringTable.ReadString(1851018).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(888739)
                ElseIf StringTable.ReadString(1023322).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(888758)
                ElseIf StringTable.ReadString(1023383).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(888777)
                ElseIf StringTable.ReadString(1023444).Contains(col) And col.Length > 2 Then
                    dt.Columns(y).ColumnName = StringTable.ReadString(888796)
                End If
            Next
            If dt.Columns.IndexOf(StringTable.ReadString(787107)) = -1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3326611), StringTable.ReadString(3318132), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            For y = 0 To cols.Length - 1
                If dt.Columns.IndexOf(cols(y)) = -1 Then
                    dt.Columns.Add(cols(y))
                End If

            Next
            sqlScript = StringTable.ReadString(890561)
            sqlScript = sqlScript & StringTable.ReadString(3326785)
            sqlScript = sqlScript & StringTable.ReadString(3326921)
            For x = 1 To dt.Rows.Count - 1
                sqlScript = sqlScript & StringTable.ReadString(3332673)
                For y = 0 To cols.Length - 1
                    sqlScript = sqlScript & cols(y).ToString.Trim & StringTable.ReadString(798982)
                Next
                sqlScript = Mid(sqlScript, 1, Len(sqlScript) - 2) & StringTable.ReadString(892211)
                For y = 0 To cols.Length - 1
                    If cols(y) = StringTable.ReadString(2610960) Then
                        txt4 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt4
                            Case StringTable.ReadString(3332718), StringTable.ReadString(13378), StringTable.ReadString(94529), StringTable.ReadString(3332737)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                                b = True
                            Case StringTable.ReadString(2610960), StringTable.ReadString(13381), StringTable.ReadString(821403)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    Select Case cols(y)
                        Case StringTable.ReadString(3319093), StringTable.ReadString(3319224), StringTable.ReadString(3319145), StringTable.ReadString(3319066), StringTable.ReadString(3319249), StringTable.ReadString(3319172), StringTable.ReadString(3319328), StringTable.ReadString(3319118), StringTable.ReadString(3319301), StringTable.ReadString(3319197), StringTable.ReadString(3319276)

                            dt.Rows(x)(cols(y)) = LookupHandlers.LookupAccountNumber(CStr(IIf(IsDBNull(dt.Rows(x)(cols(y))), "", dt.Rows(x)(cols(y)))), "")
                    End Select
                    If cols(y) = StringTable.ReadString(1142074) Then
                        Dim txt5 As String
                        txt5 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt5
                            Case StringTable.ReadString(1053814), StringTable.ReadString(13378), StringTable.ReadString(94529)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                            Case StringTable.ReadString(1142074), StringTable.ReadString(13381), StringTable.ReadString(821403)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    If cols(y) = StringTable.ReadString(922042) Then
                        If Not IsDBNull(dt.Rows(x)(cols(y))) Then
                            dt.Rows(x)(cols(y)) = dt.Rows(x)(cols(y)).Replace(Chr(13), StringTable.ReadString(841400)).Replace(Chr(11), StringTable.ReadString(841400))
                        End If
                    End If
                    If cols(y) = StringTable.ReadString(3318312) Then
                        Dim txt6 As String
                        txt6 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt6
                            Case StringTable.ReadString(89498), StringTable.ReadString(13378), StringTable.ReadString(3332750)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                            Case StringTable.ReadString(39355), StringTable.ReadString(13381), StringTable.ReadString(3332757)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    If cols(y) = StringTable.ReadString(3318439) Then
                        Dim txt6 As String
                        txt6 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt6
                            Case StringTable.ReadString(3332762), StringTable.ReadString(13378)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                            Case StringTable.ReadString(3332779), StringTable.ReadString(13381)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    If cols(y) = StringTable.ReadString(3318456) Then
                        Dim txt6 As String
                        txt6 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt6
                            Case StringTable.ReadString(878344), StringTable.ReadString(13378)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                            Case StringTable.ReadString(3332808), StringTable.ReadString(13381)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1320351), StringTable.ReadString(13384)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13384)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    If (cols(y) = StringTable.ReadString(3318261) Or cols(y) = StringTable.ReadString(3318278) Or cols(y) = StringTable.ReadString(3318295) Or cols(y) = StringTable.ReadString(1446427)) And Not IsDBNull(dt.Rows(x)(cols(y))) Then
                        dt.Rows(x)(cols(y)) = dt.Rows(x)(cols(y)).Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(1461514), "").ToString.ToUpper.Trim
                    End If
                    If cols(y) = StringTable.ReadString(3318507) Then
                        Dim txt6 As String
                        txt6 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt6
                            Case StringTable.ReadString(878344), StringTable.ReadString(3332823), StringTable.ReadString(13378)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                            Case StringTable.ReadString(3332808), StringTable.ReadString(13381)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1320351), StringTable.ReadString(13384)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13384)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    If cols(y) = StringTable.ReadString(3318558) Then
                        Dim txt6 As String
                        txt6 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt6
                            Case StringTable.ReadString(878344), StringTable.ReadString(13378), StringTable.ReadString(3332842)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                            Case StringTable.ReadString(885182), StringTable.ReadString(13381)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1320351), StringTable.ReadString(13384)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13384)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    If cols(y) = StringTable.ReadString(3318626) Then
                        Dim txt6 As String
                        txt6 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        Select Case txt6
                            Case StringTable.ReadString(878344), StringTable.ReadString(13378), StringTable.ReadString(3332859)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13378)
                            Case StringTable.ReadString(885182), StringTable.ReadString(13381)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(3332880), StringTable.ReadString(13384)
                                dt.Rows(x)(cols(y)) = StringTable.ReadString(13384)
                            Case Else
                                dt.Rows(x)(cols(y)) = ""
                        End Select
                    End If
                    If cols(y) = StringTable.ReadString(3318236) Then
                        Dim txt6 As String
                        txt6 = Replace(dt.Rows(x)(cols(y)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                        If txt6 = StringTable.ReadString(878344) OrElse txt6 = StringTable.ReadString(107892) Then
                            dt.Rows(x)(cols(y)) = StringTable.ReadString(13381)
                        ElseIf txt6 >= StringTable.ReadString(13384) AndAlso txt6 <= StringTable.ReadString(3332895) Then
                            dt.Rows(x)(cols(y)) = (dt.Rows(x)(cols(y)) + 1).ToString
                        ElseIf txt6 > StringTable.ReadString(3332900) Then
                            dt.Rows(x)(cols(y)) = ""
                        End If
                    End If
                    If colsdata(y) = StringTable.ReadString(107892) Then
                        sqlScript = CStr(sqlScript + LookupHandlers.FormatAmount2(dt.Rows(x)(cols(y)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982))
                    ElseIf colsdata(y) = StringTable.ReadString(107705) Then
                        sqlScript = sqlScript & If(dt.Rows(x)(cols(y)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(x)(cols(y)).ToString.Trim, StringTable.ReadString(841564)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                    ElseIf colsdata(y) = StringTable.ReadString(95057) Then
                        sqlScript = sqlScript & LookupHandlers.FormatQuotedSegment(dt.Rows(x)(cols(y)).ToString.Trim, fldndlen(y), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                    Else
                        sqlScript = sqlScript & If(dt.Rows(x)(cols(y)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(x)(cols(y)).ToString.Trim, fldndlen(y), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                    End If
                Next
                sqlScript = Mid(sqlScript, 1, Len(sqlScript) - 2) & StringTable.ReadString(794957)
            Next
            sqlScript = sqlScript & StringTable.ReadString(3332909).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
            sqlScript = sqlScript & StringTable.ReadString(3368473)
            sqlScript = sqlScript & StringTable.ReadString(910160)
            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            Dim unmatchedcustnumbers As String = ""
            If b Then
                cmd.CommandText = StringTable.ReadString(3368607)
                rdr = cmd.ExecuteReader
                Try
                    If rdr.Read Then
                        unmatchedcustnumbers = CStr(rdr(StringTable.ReadString(3368678)))
                    End If
                Finally
                    rdr.Close()
                End Try
                If unmatchedcustnumbers.Trim <> "" Then
                    Dim answer As Integer = DictionaryAddIn.PromptLogin(StringTable.ReadString(3368695), StringTable.ReadString(3368837), unmatchedcustnumbers, 4, 16, "", Color.Gold, StringTable.ReadString(12546), "", "", "")
                    If answer = MsgBoxResult.No Then Exit Sub
                End If
            End If
            cmd.CommandText = StringTable.ReadString(910211)
            cmd.ExecuteNonQuery()
            cmd.CommandText = StringTable.ReadString(910425)
            cmd.ExecuteNonQuery()
            cmd.CommandText = sqlScript
            Dim paramMessage As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
            cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
            DictionaryAddIn.BypassTriggers = True
            Dim rowsAffected As Integer
            Dim returned As String
            Try
                rowsAffected = cmd.ExecuteNonQuery()
                returned = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString()
            Finally
                DictionaryAddIn.BypassTriggers = False
                cmd.CommandText = StringTable.ReadString(910211)
                Dim cleanupRows As Integer = cmd.ExecuteNonQuery()
            End Try
            DictionaryAddIn.ShowMessage(returned.Trim, StringTable.ReadString(3368890), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
            Clipboard.Clear()
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3317986), 0, 16, "", Color.Red, StringTable.ReadString(12546))
        Finally
            cmd.Dispose()
        End Try
    End Sub

End Class
End Namespace
