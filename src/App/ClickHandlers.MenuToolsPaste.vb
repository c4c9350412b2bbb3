Namespace App
Partial Friend Class ClickHandlers

#Region "Menu_Tools"
    Public Shared Sub OnExportClick2(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim sci As New SqlClient.SqlCommand
        Dim vQuery As String
        Dim vDT As New DataTable

        DictionaryAddIn.Importing = False

        If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790),
                                        StringTable.ReadString(782930),
                                        0, 0, CStr(0), System.Drawing.Color.Red,
                                        StringTable.ReadString(12546))

            Exit Sub

        End If

        If Not LookupHandlers.PasteClipboardIntoTable(vDT) Then

            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3222116),
                                                StringTable.ReadString(3222382),
                                                0,
                                                4,
                                                16) = 6 Then

                ClipboardReporter.ShowReport()

                Exit Sub

            End If

        Else

            If DictionaryAddIn.HasErrors = True Then

                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762),
                                            StringTable.ReadString(126998),
                                            0, 0, "", Nothing,
                                            StringTable.ReadString(12546))

                Exit Sub

            End If

            If DictionaryAddIn.IsProcessing = True Then

                Dim vVeriJ As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045),
                                                                    StringTable.ReadString(126998),
                                                                    0, 0, "", Nothing,
                                                                    StringTable.ReadString(12546))

                Exit Sub

            End If

            DictionaryAddIn.EnsureConnected(False)

            If CType(DictionaryAddIn.ActiveWindow, Microsoft.Dexterity.Bridge.WindowProxy).IsChanged = True Then

                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3222423),
                                                                  StringTable.ReadString(3222512),
                                                                  0, 16, "", Nothing,
                                                                  StringTable.ReadString(12546))

                Exit Sub

            End If

            Try
                Dim vExcelToArr(84) As String
                Dim vFidToImp(84) As String
                Dim vLen(84) As Integer

                vExcelToArr(0) = StringTable.ReadString(113204)
                vExcelToArr(1) = StringTable.ReadString(787124)
                vExcelToArr(2) = StringTable.ReadString(787141)
                vExcelToArr(3) = StringTable.ReadString(1053460)
                vExcelToArr(4) = StringTable.ReadString(3222543)
                vExcelToArr(5) = StringTable.ReadString(3222560)
                vExcelToArr(6) = StringTable.ReadString(3222577)
                vExcelToArr(7) = StringTable.ReadString(3222594)
                vExcelToArr(8) = StringTable.ReadString(3222609)
                vExcelToArr(9) = StringTable.ReadString(3222626)
                vExcelToArr(10) = StringTable.ReadString(3222643)
                vExcelToArr(11) = StringTable.ReadString(3222660)
                vExcelToArr(12) = StringTable.ReadString(3222677)
                vExcelToArr(13) = StringTable.ReadString(3222694)
                vExcelToArr(14) = StringTable.ReadString(3222711)
                vExcelToArr(15) = StringTable.ReadString(3222728)
                vExcelToArr(16) = StringTable.ReadString(3222745)
                vExcelToArr(17) = StringTable.ReadString(2094222)
                vExcelToArr(18) = StringTable.ReadString(2094239)
                vExcelToArr(19) = StringTable.ReadString(2094205)
                vExcelToArr(20) = StringTable.ReadString(2094256)
                vExcelToArr(21) = StringTable.ReadString(2094188)
                vExcelToArr(22) = StringTable.ReadString(3222778)
                vExcelToArr(23) = StringTable.ReadString(3222795)
                vExcelToArr(24) = StringTable.ReadString(3222812)
                vExcelToArr(25) = StringTable.ReadString(3222827)
                vExcelToArr(26) = StringTable.ReadString(3222844)
                vExcelToArr(27) = StringTable.ReadString(3222861)
                vExcelToArr(28) = StringTable.ReadString(3222878)
                vExcelToArr(29) = StringTable.ReadString(3222895)
                vExcelToArr(30) = StringTable.ReadString(916195)
                vExcelToArr(31) = StringTable.ReadString(787778)
                vExcelToArr(32) = StringTable.ReadString(787793)
                vExcelToArr(33) = StringTable.ReadString(3222922)
                vExcelToArr(34) = StringTable.ReadString(3222945)
                vExcelToArr(35) = StringTable.ReadString(3222966)
                vExcelToArr(36) = StringTable.ReadString(3222987)
                vExcelToArr(37) = StringTable.ReadString(3223006)
                vExcelToArr(38) = StringTable.ReadString(3223029)
                vExcelToArr(39) = StringTable.ReadString(3223052)
                vExcelToArr(40) = StringTable.ReadString(3223079)
                vExcelToArr(41) = StringTable.ReadString(3223118)
                vExcelToArr(42) = StringTable.ReadString(3223149)
                vExcelToArr(43) = StringTable.ReadString(3223172)
                vExcelToArr(44) = StringTable.ReadString(3223203)
                vExcelToArr(45) = StringTable.ReadString(3223236)
                vExcelToArr(46) = StringTable.ReadString(3223261)
                vExcelToArr(47) = StringTable.ReadString(3223290)
                vExcelToArr(48) = StringTable.ReadString(3148626)
                vExcelToArr(49) = StringTable.ReadString(3223317)
                vExcelToArr(50) = StringTable.ReadString(3223342)
                vExcelToArr(51) = StringTable.ReadString(3223363)
                vExcelToArr(52) = StringTable.ReadString(3223382)
                vExcelToArr(53) = StringTable.ReadString(3223413)
                vExcelToArr(54) = StringTable.ReadString(3223436)
                vExcelToArr(55) = StringTable.ReadString(3223459)
                vExcelToArr(56) = StringTable.ReadString(3148655)
                vExcelToArr(57) = StringTable.ReadString(3148680)
                vExcelToArr(58) = StringTable.ReadString(3148701)
                vExcelToArr(59) = StringTable.ReadString(3148734)
                vExcelToArr(60) = StringTable.ReadString(3148757)
                vExcelToArr(61) = StringTable.ReadString(3148778)
                vExcelToArr(62) = StringTable.ReadString(3148811)
                vExcelToArr(63) = StringTable.ReadString(3148836)
                vExcelToArr(64) = StringTable.ReadString(3223490)
                vExcelToArr(65) = StringTable.ReadString(3223527)
                vExcelToArr(66) = StringTable.ReadString(3223556)
                vExcelToArr(67) = StringTable.ReadString(3223593)
                vExcelToArr(68) = StringTable.ReadString(3223630)
                vExcelToArr(69) = StringTable.ReadString(3223669)
                vExcelToArr(70) = StringTable.ReadString(3223696)
                vExcelToArr(71) = StringTable.ReadString(3223733)
                vExcelToArr(72) = StringTable.ReadString(3223768)
                vExcelToArr(73) = StringTable.ReadString(3223807)
                vExcelToArr(74) = StringTable.ReadString(3223842)
                vExcelToArr(75) = StringTable.ReadString(3223871)
                vExcelToArr(76) = StringTable.ReadString(3223902)
                vExcelToArr(77) = StringTable.ReadString(3223931)
                vExcelToArr(78) = StringTable.ReadString(1142074)
                vExcelToArr(79) = StringTable.ReadString(1093407)
                vExcelToArr(80) = StringTable.ReadString(888720)
                vExcelToArr(81) = StringTable.ReadString(888739)
                vExcelToArr(82) = StringTable.ReadString(888758)
                vExcelToArr(83) = StringTable.ReadString(888777)
                vExcelToArr(84) = StringTable.ReadString(888796)

                vFidToImp(0) = StringTable.ReadString(95057)
                vFidToImp(1) = StringTable.ReadString(95057)
                vFidToImp(2) = StringTable.ReadString(95057)
                vFidToImp(3) = StringTable.ReadString(95057)
                vFidToImp(4) = StringTable.ReadString(107892)
                vFidToImp(5) = StringTable.ReadString(95057)
                vFidToImp(6) = StringTable.ReadString(107892)
                vFidToImp(7) = StringTable.ReadString(107892)
                vFidToImp(8) = StringTable.ReadString(107892)
                vFidToImp(9) = StringTable.ReadString(107892)
                vFidToImp(10) = StringTable.ReadString(107705)
                vFidToImp(11) = StringTable.ReadString(95057)
                vFidToImp(12) = StringTable.ReadString(107705)
                vFidToImp(13) = StringTable.ReadString(107892)
                vFidToImp(14) = StringTable.ReadString(107892)
                vFidToImp(15) = StringTable.ReadString(107892)
                vFidToImp(16) = StringTable.ReadString(107892)
                vFidToImp(17) = StringTable.ReadString(107892)
                vFidToImp(18) = StringTable.ReadString(107892)
                vFidToImp(19) = StringTable.ReadString(107892)
                vFidToImp(20) = StringTable.ReadString(107892)
                vFidToImp(21) = StringTable.ReadString(107892)
                vFidToImp(22) = StringTable.ReadString(107892)
                vFidToImp(23) = StringTable.ReadString(107892)
                vFidToImp(24) = StringTable.ReadString(107892)
                vFidToImp(25) = StringTable.ReadString(107705)
                vFidToImp(26) = StringTable.ReadString(107705)
                vFidToImp(27) = StringTable.ReadString(107705)
                vFidToImp(28) = StringTable.ReadString(107705)
                vFidToImp(29) = StringTable.ReadString(107892)
                vFidToImp(30) = StringTable.ReadString(95057)
                vFidToImp(31) = StringTable.ReadString(95057)
                vFidToImp(32) = StringTable.ReadString(95057)
                vFidToImp(33) = StringTable.ReadString(107892)
                vFidToImp(34) = StringTable.ReadString(107892)
                vFidToImp(35) = StringTable.ReadString(107892)
                vFidToImp(36) = StringTable.ReadString(107892)
                vFidToImp(37) = StringTable.ReadString(107892)
                vFidToImp(38) = StringTable.ReadString(107892)
                vFidToImp(39) = StringTable.ReadString(107892)
                vFidToImp(40) = StringTable.ReadString(107892)
                vFidToImp(41) = StringTable.ReadString(107892)
                vFidToImp(42) = StringTable.ReadString(107892)
                vFidToImp(43) = StringTable.ReadString(107892)
                vFidToImp(44) = StringTable.ReadString(107892)
                vFidToImp(45) = StringTable.ReadString(107892)
                vFidToImp(46) = StringTable.ReadString(107892)
                vFidToImp(47) = StringTable.ReadString(107892)
                vFidToImp(48) = StringTable.ReadString(107892)
                vFidToImp(49) = StringTable.ReadString(107892)
                vFidToImp(50) = StringTable.ReadString(107892)
                vFidToImp(51) = StringTable.ReadString(107892)
                vFidToImp(52) = StringTable.ReadString(107892)
                vFidToImp(53) = StringTable.ReadString(107892)
                vFidToImp(54) = StringTable.ReadString(107892)
                vFidToImp(55) = StringTable.ReadString(107892)
                vFidToImp(56) = StringTable.ReadString(95057)
                vFidToImp(57) = StringTable.ReadString(95057)
                vFidToImp(58) = StringTable.ReadString(95057)
                vFidToImp(59) = StringTable.ReadString(95057)
                vFidToImp(60) = StringTable.ReadString(95057)
                vFidToImp(61) = StringTable.ReadString(95057)
                vFidToImp(62) = StringTable.ReadString(95057)
                vFidToImp(63) = StringTable.ReadString(95057)
                vFidToImp(64) = StringTable.ReadString(107892)
                vFidToImp(65) = StringTable.ReadString(107892)
                vFidToImp(66) = StringTable.ReadString(95057)
                vFidToImp(67) = StringTable.ReadString(107892)
                vFidToImp(68) = StringTable.ReadString(107892)
                vFidToImp(69) = StringTable.ReadString(107892)
                vFidToImp(70) = StringTable.ReadString(107892)
                vFidToImp(71) = StringTable.ReadString(107892)
                vFidToImp(72) = StringTable.ReadString(107892)
                vFidToImp(73) = StringTable.ReadString(107892)
                vFidToImp(74) = StringTable.ReadString(107892)
                vFidToImp(75) = StringTable.ReadString(107892)
                vFidToImp(76) = StringTable.ReadString(107892)
                vFidToImp(77) = StringTable.ReadString(107892)
                vFidToImp(78) = StringTable.ReadString(107892)
                vFidToImp(79) = StringTable.ReadString(107892)
                vFidToImp(80) = StringTable.ReadString(95057)
                vFidToImp(81) = StringTable.ReadString(95057)
                vFidToImp(82) = StringTable.ReadString(95057)
                vFidToImp(83) = StringTable.ReadString(95057)
                vFidToImp(84) = StringTable.ReadString(95057)

                vLen(0) = 31
                vLen(1) = 31
                vLen(2) = 11
                vLen(3) = 21
                vLen(4) = 5
                vLen(5) = 15
                vLen(6) = 3
                vLen(7) = 19
                vLen(8) = 19
                vLen(9) = 19
                vLen(10) = 8
                vLen(11) = 15
                vLen(12) = 8
                vLen(13) = 19
                vLen(14) = 19
                vLen(15) = 19
                vLen(16) = 19
                vLen(17) = 19
                vLen(18) = 19
                vLen(19) = 19
                vLen(20) = 19
                vLen(21) = 19
                vLen(22) = 19
                vLen(23) = 19
                vLen(24) = 19
                vLen(25) = 8
                vLen(26) = 8
                vLen(27) = 8
                vLen(28) = 8
                vLen(29) = 5
                vLen(30) = 15
                vLen(31) = 15
                vLen(32) = 15
                vLen(33) = 5
                vLen(34) = 19
                vLen(35) = 19
                vLen(36) = 5
                vLen(37) = 19
                vLen(38) = 19
                vLen(39) = 19
                vLen(40) = 5
                vLen(41) = 19
                vLen(42) = 19
                vLen(43) = 19
                vLen(44) = 19
                vLen(45) = 19
                vLen(46) = 5
                vLen(47) = 5
                vLen(48) = 3
                vLen(49) = 3
                vLen(50) = 3
                vLen(51) = 3
                vLen(52) = 5
                vLen(53) = 19
                vLen(54) = 19
                vLen(55) = 19
                vLen(56) = 15
                vLen(57) = 15
                vLen(58) = 15
                vLen(59) = 15
                vLen(60) = 15
                vLen(61) = 15
                vLen(62) = 15
                vLen(63) = 15
                vLen(64) = 5
                vLen(65) = 5
                vLen(66) = 11
                vLen(67) = 5
                vLen(68) = 5
                vLen(69) = 19
                vLen(70) = 3
                vLen(71) = 3
                vLen(72) = 3
                vLen(73) = 5
                vLen(74) = 3
                vLen(75) = 3
                vLen(76) = 3
                vLen(77) = 5
                vLen(78) = 3
                vLen(79) = 1
                vLen(80) = 50
                vLen(81) = 50
                vLen(82) = 50
                vLen(83) = 8000
                vLen(84) = 8000

                Dim i As Integer

                For i = 0 To vDT.Columns.Count - 1
                    Dim headerToken As String = LookupHandlers.ExtractAlphanumericToken(vDT.Rows(0)(i).ToString)

                    If StringTable.ReadString(1022115).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(3223960).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(787141)
                    ElseIf StringTable.ReadString(3224075).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(1053460)
                    ElseIf StringTable.ReadString(3224124).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222560)
                    ElseIf StringTable.ReadString(920715).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(916195)
                    ElseIf StringTable.ReadString(3224237).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222694)
                    ElseIf StringTable.ReadString(3224342).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(3224391).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222577)
                    ElseIf StringTable.ReadString(3224442).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222827)
                    ElseIf StringTable.ReadString(3224491).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222844)
                    ElseIf StringTable.ReadString(3224540).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222861)
                    ElseIf StringTable.ReadString(3224589).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222878)
                    ElseIf StringTable.ReadString(3224638).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222895)
                    ElseIf StringTable.ReadString(3224707).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(787778)
                    ElseIf StringTable.ReadString(3224742).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(787793)
                    ElseIf StringTable.ReadString(3224785).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222922)
                    ElseIf StringTable.ReadString(3224836).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222945)
                    ElseIf StringTable.ReadString(3224889).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222966)
                    ElseIf StringTable.ReadString(3224942).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3222987)
                    ElseIf StringTable.ReadString(3224991).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223006)
                    ElseIf StringTable.ReadString(3225050).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223029)
                    ElseIf StringTable.ReadString(3225109).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223052)
                    ElseIf StringTable.ReadString(3225168).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223079)
                    ElseIf StringTable.ReadString(3225251).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223118)
                    ElseIf StringTable.ReadString(3225318).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223149)
                    ElseIf StringTable.ReadString(3225383).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223172)
                    ElseIf StringTable.ReadString(3225472).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223203)
                    ElseIf StringTable.ReadString(3225569).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223236)
                    ElseIf StringTable.ReadString(3225630).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223261)
                    ElseIf StringTable.ReadString(3225707).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223290)
                    ElseIf StringTable.ReadString(3225784).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148626)
                    ElseIf StringTable.ReadString(3225855).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223317)
                    ElseIf StringTable.ReadString(3225910).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223342)
                    ElseIf StringTable.ReadString(3225961).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223363)
                    ElseIf StringTable.ReadString(3226010).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223382)
                    ElseIf StringTable.ReadString(3226097).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223413)
                    ElseIf StringTable.ReadString(3226154).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223436)
                    ElseIf StringTable.ReadString(3226211).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223459)
                    ElseIf StringTable.ReadString(3149796).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148655)
                    ElseIf StringTable.ReadString(3226278).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148680)
                    ElseIf StringTable.ReadString(3226341).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148701)
                    ElseIf StringTable.ReadString(3226412).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148734)
                    ElseIf StringTable.ReadString(3226463).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148757)
                    ElseIf StringTable.ReadString(3150145).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148778)
                    ElseIf StringTable.ReadString(3226516).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148811)
                    ElseIf StringTable.ReadString(3150297).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3148836)
                    ElseIf StringTable.ReadString(3226571).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223490)
                    ElseIf StringTable.ReadString(3226650).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223527)
                    ElseIf StringTable.ReadString(3226713).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223556)
                    ElseIf StringTable.ReadString(3226792).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223593)
                    ElseIf StringTable.ReadString(3226871).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223630)
                    ElseIf StringTable.ReadString(3226954).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223669)
                    ElseIf StringTable.ReadString(3227013).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223696)
                    ElseIf StringTable.ReadString(3227092).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223733)
                    ElseIf StringTable.ReadString(3227167).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223768)
                    ElseIf StringTable.ReadString(3227250).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223807)
                    ElseIf StringTable.ReadString(3227337).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223842)
                    ElseIf StringTable.ReadString(3227372).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223871)
                    ElseIf StringTable.ReadString(3227411).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223902)
                    ElseIf StringTable.ReadString(3227448).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(3223931)
                    ElseIf StringTable.ReadString(1549008).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(1142074)
                    ElseIf StringTable.ReadString(921400).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(921493).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(921586).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(921679).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(921772).Contains(headerToken) And headerToken.Length > 2 Then
                        vDT.Columns(i).ColumnName = StringTable.ReadString(888796)
                    End If

                Next

                If vDT.Columns.IndexOf(StringTable.ReadString(787124)) = -1 And vDT.Columns.IndexOf(StringTable.ReadString(787141)) = -1 Then
                    Dim vVeriJ As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3227485),
                                                                        StringTable.ReadString(3227693),
                                                                        0, 16, "", Nothing,
                                                                        StringTable.ReadString(12546))

                    Exit Sub

                End If

                For i = 0 To vExcelToArr.Length - 1

                    If vDT.Columns.IndexOf(vExcelToArr(i)) = -1 Then
                        Dim vadg As DataColumn = vDT.Columns.Add(vExcelToArr(i))

                    End If

                Next

                vQuery = StringTable.ReadString(890561)

                vQuery += StringTable.ReadString(3227760)

                vQuery += StringTable.ReadString(3227912)
                For rowIndex As Integer = 1 To vDT.Rows.Count - 1

                    vQuery += StringTable.ReadString(3232644)

                    For i = 0 To vExcelToArr.Length - 1

                        vQuery = vQuery & vExcelToArr(i).ToString.Trim & StringTable.ReadString(798982)
                    Next i

                    vQuery = Mid(vQuery, 1, Len(vQuery) - 2) & StringTable.ReadString(892211)

                    For i = 0 To vExcelToArr.Length - 1

                        If vFidToImp(i) = StringTable.ReadString(107892) Then
                            vQuery = vQuery + LookupHandlers.FormatAmount2(vDT.Rows(rowIndex)(vExcelToArr(i)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf vFidToImp(i) = StringTable.ReadString(107705) Then
                            vQuery = vQuery & If(vDT.Rows(rowIndex)(vExcelToArr(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(3232697) & LookupHandlers.FormatDate(vDT.Rows(rowIndex)(vExcelToArr(i)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf vFidToImp(i) = StringTable.ReadString(95057) Then
                            vQuery = vQuery & LookupHandlers.FormatQuotedSegment(vDT.Rows(rowIndex)(vExcelToArr(i)).ToString.Trim, vLen(i), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            vQuery = vQuery & If(vDT.Rows(rowIndex)(vExcelToArr(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(vDT.Rows(rowIndex)(vExcelToArr(i)).ToString.Trim, vLen(i), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If

                    Next i

                    vQuery = Mid(vQuery, 1, Len(vQuery) - 2) & StringTable.ReadString(794957)

                Next rowIndex

                vQuery = vQuery & StringTable.ReadString(3232736).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)

                vQuery += StringTable.ReadString(3289762)

                vQuery += StringTable.ReadString(910160)

                DictionaryAddIn.EnsureConnected(False)

                sci.Connection = DictionaryAddIn.Connection
                sci.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                sci.CommandType = CommandType.Text
                sci.CommandText = StringTable.ReadString(910211)
                Dim clearedRows As Integer = sci.ExecuteNonQuery()

                sci.CommandText = StringTable.ReadString(910425)
                Dim setupRows As Integer = sci.ExecuteNonQuery()

                sci.CommandText = vQuery

                sci.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                sci.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                DictionaryAddIn.BypassTriggers = True
                Dim loadedRows As Integer
                Try
                    loadedRows = sci.ExecuteNonQuery()
                Catch
                    DictionaryAddIn.BypassTriggers = False
                    sci.CommandText = StringTable.ReadString(910211)
                    sci.ExecuteNonQuery()
                    Throw
                End Try
                DictionaryAddIn.BypassTriggers = False
                Dim valert As String = sci.Parameters(StringTable.ReadString(912677)).Value.ToString

                sci.CommandText = StringTable.ReadString(910211)
                Dim cleanupRows As Integer = sci.ExecuteNonQuery()

                Dim vDone As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3289914) & valert.Trim,
                                                                   StringTable.ReadString(3289959),
                                                                   0, 0, "", System.Drawing.Color.LimeGreen,
                                                                   StringTable.ReadString(12546))

                System.Windows.Forms.Clipboard.Clear()

            Catch ex As Exception

                Dim vErr As Boolean = DictionaryAddIn.ShowMessage(ex.Message,
                                                                  StringTable.ReadString(3290024),
                                                                  0, 16, "", System.Drawing.Color.Red,
                                                                  StringTable.ReadString(12546))

            Finally
                sci.Dispose()
            End Try

        End If

    End Sub

#End Region

End Class
End Namespace
