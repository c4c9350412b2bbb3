Imports System.Data.SqlClient

Namespace App
Partial Friend Class ClickHandlers
    Public Shared Sub PasteEmployeeBenefits(sender As Object, e As EventArgs)

        Dim BulkSqlcmd As New SqlCommand
        Dim sCOncatSQL As String = ""

        Dim newDt As New DataTable

        If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(newDt) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1599591), StringTable.ReadString(1599839), 0, 4, 16) = 6 Then ClipboardReporter.CopySystemInfo2()
            Exit Sub
        End If

        If DictionaryAddIn.HasErrors = True Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        If DictionaryAddIn.IsProcessing = True Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        If DirectCast(DictionaryAddIn.PaUprEmployeeMntWindow, Microsoft.Dexterity.Bridge.WindowProxy).IsChanged Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(1446145), StringTable.ReadString(1599890), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        Dim ledgerID As String
        Dim resultMessage As String

        Dim strColumnNames(61) As String
        Dim intColumnSize(61) As Integer
        Dim strFieldtoPostEdit(61) As String


        strColumnNames(0) = StringTable.ReadString(787209)
        strColumnNames(1) = StringTable.ReadString(787954)
        strColumnNames(2) = StringTable.ReadString(1142074)
        strColumnNames(3) = StringTable.ReadString(1599935)
        strColumnNames(4) = StringTable.ReadString(1599952)
        strColumnNames(5) = StringTable.ReadString(1599969)
        strColumnNames(6) = StringTable.ReadString(1599986)
        strColumnNames(7) = StringTable.ReadString(1600003)
        strColumnNames(8) = StringTable.ReadString(1600020)
        strColumnNames(9) = StringTable.ReadString(1600037)
        strColumnNames(10) = StringTable.ReadString(1600054)
        strColumnNames(11) = StringTable.ReadString(1600071)
        strColumnNames(12) = StringTable.ReadString(1600088)
        strColumnNames(13) = StringTable.ReadString(1600105)
        strColumnNames(14) = StringTable.ReadString(1600122)
        strColumnNames(15) = StringTable.ReadString(1600139)
        strColumnNames(16) = StringTable.ReadString(1600156)
        strColumnNames(17) = StringTable.ReadString(1547965)
        strColumnNames(18) = StringTable.ReadString(1600173)
        strColumnNames(19) = StringTable.ReadString(1600190)
        strColumnNames(20) = StringTable.ReadString(1600207)
        strColumnNames(21) = StringTable.ReadString(1600228)
        strColumnNames(22) = StringTable.ReadString(1600249)
        strColumnNames(23) = StringTable.ReadString(1600270)
        strColumnNames(24) = StringTable.ReadString(1600291)
        strColumnNames(25) = StringTable.ReadString(1600312)
        strColumnNames(26) = StringTable.ReadString(1600333)
        strColumnNames(27) = StringTable.ReadString(1600354)
        strColumnNames(28) = StringTable.ReadString(1600375)
        strColumnNames(29) = StringTable.ReadString(1600396)
        strColumnNames(30) = StringTable.ReadString(1600417)
        strColumnNames(31) = StringTable.ReadString(1600438)
        strColumnNames(32) = StringTable.ReadString(1600459)
        strColumnNames(33) = StringTable.ReadString(1600480)
        strColumnNames(34) = StringTable.ReadString(1600501)
        strColumnNames(35) = StringTable.ReadString(1600522)
        strColumnNames(36) = StringTable.ReadString(1600543)
        strColumnNames(37) = StringTable.ReadString(1600564)
        strColumnNames(38) = StringTable.ReadString(1600585)
        strColumnNames(39) = StringTable.ReadString(1600606)
        strColumnNames(40) = StringTable.ReadString(1600627)
        strColumnNames(41) = StringTable.ReadString(1600644)
        strColumnNames(42) = StringTable.ReadString(1600661)
        strColumnNames(43) = StringTable.ReadString(1600698)
        strColumnNames(44) = StringTable.ReadString(1548534)
        strColumnNames(45) = StringTable.ReadString(1548551)
        strColumnNames(46) = StringTable.ReadString(1548568)
        strColumnNames(47) = StringTable.ReadString(1548587)
        strColumnNames(48) = StringTable.ReadString(1548606)
        strColumnNames(49) = StringTable.ReadString(1548625)
        strColumnNames(50) = StringTable.ReadString(1548644)
        strColumnNames(51) = StringTable.ReadString(1548663)
        strColumnNames(52) = StringTable.ReadString(1548682)
        strColumnNames(53) = StringTable.ReadString(1600715)
        strColumnNames(54) = StringTable.ReadString(1600738)
        strColumnNames(55) = StringTable.ReadString(1093407)
        strColumnNames(56) = StringTable.ReadString(916354)
        strColumnNames(57) = StringTable.ReadString(888720)
        strColumnNames(58) = StringTable.ReadString(888739)
        strColumnNames(59) = StringTable.ReadString(888758)
        strColumnNames(60) = StringTable.ReadString(888777)
        strColumnNames(61) = StringTable.ReadString(888796)


        strFieldtoPostEdit(0) = StringTable.ReadString(95057)
        strFieldtoPostEdit(1) = StringTable.ReadString(95057)
        strFieldtoPostEdit(2) = StringTable.ReadString(107892)
        strFieldtoPostEdit(3) = StringTable.ReadString(107705)
        strFieldtoPostEdit(4) = StringTable.ReadString(107705)
        strFieldtoPostEdit(5) = StringTable.ReadString(107892)
        strFieldtoPostEdit(6) = StringTable.ReadString(107892)
        strFieldtoPostEdit(7) = StringTable.ReadString(107892)
        strFieldtoPostEdit(8) = StringTable.ReadString(107892)
        strFieldtoPostEdit(9) = StringTable.ReadString(107892)
        strFieldtoPostEdit(10) = StringTable.ReadString(107892)
        strFieldtoPostEdit(11) = StringTable.ReadString(107892)
        strFieldtoPostEdit(12) = StringTable.ReadString(107892)
        strFieldtoPostEdit(13) = StringTable.ReadString(107892)
        strFieldtoPostEdit(14) = StringTable.ReadString(107892)
        strFieldtoPostEdit(15) = StringTable.ReadString(107892)
        strFieldtoPostEdit(16) = StringTable.ReadString(107892)
        strFieldtoPostEdit(17) = StringTable.ReadString(107892)
        strFieldtoPostEdit(18) = StringTable.ReadString(107892)
        strFieldtoPostEdit(19) = StringTable.ReadString(107892)
        strFieldtoPostEdit(20) = StringTable.ReadString(107892)
        strFieldtoPostEdit(21) = StringTable.ReadString(107892)
        strFieldtoPostEdit(22) = StringTable.ReadString(107892)
        strFieldtoPostEdit(23) = StringTable.ReadString(107892)
        strFieldtoPostEdit(24) = StringTable.ReadString(107892)
        strFieldtoPostEdit(25) = StringTable.ReadString(107892)
        strFieldtoPostEdit(26) = StringTable.ReadString(107892)
        strFieldtoPostEdit(27) = StringTable.ReadString(107892)
        strFieldtoPostEdit(28) = StringTable.ReadString(107892)
        strFieldtoPostEdit(29) = StringTable.ReadString(107892)
        strFieldtoPostEdit(30) = StringTable.ReadString(107892)
        strFieldtoPostEdit(31) = StringTable.ReadString(107892)
        strFieldtoPostEdit(32) = StringTable.ReadString(107892)
        strFieldtoPostEdit(33) = StringTable.ReadString(107892)
        strFieldtoPostEdit(34) = StringTable.ReadString(107892)
        strFieldtoPostEdit(35) = StringTable.ReadString(107892)
        strFieldtoPostEdit(36) = StringTable.ReadString(107892)
        strFieldtoPostEdit(37) = StringTable.ReadString(107892)
        strFieldtoPostEdit(38) = StringTable.ReadString(107892)
        strFieldtoPostEdit(39) = StringTable.ReadString(107892)
        strFieldtoPostEdit(40) = StringTable.ReadString(107892)
        strFieldtoPostEdit(41) = StringTable.ReadString(107892)
        strFieldtoPostEdit(42) = StringTable.ReadString(107892)
        strFieldtoPostEdit(43) = StringTable.ReadString(107892)
        strFieldtoPostEdit(44) = StringTable.ReadString(107892)
        strFieldtoPostEdit(45) = StringTable.ReadString(95057)
        strFieldtoPostEdit(46) = StringTable.ReadString(107892)
        strFieldtoPostEdit(47) = StringTable.ReadString(95057)
        strFieldtoPostEdit(48) = StringTable.ReadString(107892)
        strFieldtoPostEdit(49) = StringTable.ReadString(95057)
        strFieldtoPostEdit(50) = StringTable.ReadString(107892)
        strFieldtoPostEdit(51) = StringTable.ReadString(95057)
        strFieldtoPostEdit(52) = StringTable.ReadString(107892)
        strFieldtoPostEdit(53) = StringTable.ReadString(107892)
        strFieldtoPostEdit(54) = StringTable.ReadString(107892)
        strFieldtoPostEdit(55) = StringTable.ReadString(107892)
        strFieldtoPostEdit(56) = StringTable.ReadString(107892)
        strFieldtoPostEdit(57) = StringTable.ReadString(95057)
        strFieldtoPostEdit(58) = StringTable.ReadString(95057)
        strFieldtoPostEdit(59) = StringTable.ReadString(95057)
        strFieldtoPostEdit(60) = StringTable.ReadString(95057)
        strFieldtoPostEdit(61) = StringTable.ReadString(95057)

        intColumnSize(0) = 15
        intColumnSize(1) = 6
        intColumnSize(2) = 1
        intColumnSize(3) = 8
        intColumnSize(4) = 8
        intColumnSize(5) = 1
        intColumnSize(6) = 2
        intColumnSize(7) = 1
        intColumnSize(8) = 1
        intColumnSize(9) = 1
        intColumnSize(10) = 1
        intColumnSize(11) = 1
        intColumnSize(12) = 1
        intColumnSize(13) = 1
        intColumnSize(14) = 21
        intColumnSize(15) = 21
        intColumnSize(16) = 2
        intColumnSize(17) = 2
        intColumnSize(18) = 2
        intColumnSize(19) = 2
        intColumnSize(20) = 21
        intColumnSize(21) = 21
        intColumnSize(22) = 21
        intColumnSize(23) = 21
        intColumnSize(24) = 21
        intColumnSize(25) = 21
        intColumnSize(26) = 21
        intColumnSize(27) = 21
        intColumnSize(28) = 21
        intColumnSize(29) = 21
        intColumnSize(30) = 21
        intColumnSize(31) = 21
        intColumnSize(32) = 21
        intColumnSize(33) = 21
        intColumnSize(34) = 21
        intColumnSize(35) = 21
        intColumnSize(36) = 21
        intColumnSize(37) = 21
        intColumnSize(38) = 21
        intColumnSize(39) = 21
        intColumnSize(40) = 21
        intColumnSize(41) = 21
        intColumnSize(42) = 21
        intColumnSize(43) = 21
        intColumnSize(44) = 2
        intColumnSize(45) = 6
        intColumnSize(46) = 2
        intColumnSize(47) = 6
        intColumnSize(48) = 2
        intColumnSize(49) = 6
        intColumnSize(50) = 2
        intColumnSize(51) = 6
        intColumnSize(52) = 1
        intColumnSize(53) = 21
        intColumnSize(54) = 2
        intColumnSize(55) = 1
        intColumnSize(56) = 2
        intColumnSize(57) = 50
        intColumnSize(58) = 50
        intColumnSize(59) = 50
        intColumnSize(60) = 8000
        intColumnSize(61) = 8000

        Try

            For INTColumn As Integer = 0 To newDt.Columns.Count - 1
                ledgerID = LookupHandlers.ExtractAlphanumericToken(newDt.Rows(0)(INTColumn).ToString)

                If StringTable.ReadString(1548924).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(787209)
                ElseIf StringTable.ReadString(1600777).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(787954)
                ElseIf StringTable.ReadString(1549008).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1142074)
                ElseIf StringTable.ReadString(1600812).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1599935)
                ElseIf StringTable.ReadString(1600867).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1599952)
                ElseIf StringTable.ReadString(1600918).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1599969)
                ElseIf StringTable.ReadString(1601011).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1599986)
                ElseIf StringTable.ReadString(1601066).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600003)
                ElseIf StringTable.ReadString(1601127).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600020)
                ElseIf StringTable.ReadString(1601210).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600037)
                ElseIf StringTable.ReadString(1601281).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600054)
                ElseIf StringTable.ReadString(1601338).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600071)
                ElseIf StringTable.ReadString(1601395).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600088)
                ElseIf StringTable.ReadString(1601450).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600105)
                ElseIf StringTable.ReadString(1601505).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600122)
                ElseIf StringTable.ReadString(1601564).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600139)
                ElseIf StringTable.ReadString(1601619).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600156)
                ElseIf StringTable.ReadString(1549672).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1547965)
                ElseIf StringTable.ReadString(1601676).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600173)
                ElseIf StringTable.ReadString(1601725).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600190)
                ElseIf StringTable.ReadString(1601776).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600207)
                ElseIf StringTable.ReadString(1601833).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600228)
                ElseIf StringTable.ReadString(1601890).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600249)
                ElseIf StringTable.ReadString(1601947).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600270)
                ElseIf StringTable.ReadString(1602004).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600291)
                ElseIf StringTable.ReadString(1602061).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600312)
                ElseIf StringTable.ReadString(1602116).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600333)
                ElseIf StringTable.ReadString(1602171).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600354)
                ElseIf StringTable.ReadString(1602226).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600375)
                ElseIf StringTable.ReadString(1602281).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600396)
                ElseIf StringTable.ReadString(1602336).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600417)
                ElseIf StringTable.ReadString(1602393).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600438)
                ElseIf StringTable.ReadString(1602450).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600459)
                ElseIf StringTable.ReadString(1602507).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600480)
                ElseIf StringTable.ReadString(1602564).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600501)
                ElseIf StringTable.ReadString(1602621).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600522)
                ElseIf StringTable.ReadString(1602688).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600543)
                ElseIf StringTable.ReadString(1602755).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600564)
                ElseIf StringTable.ReadString(1602822).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600585)
                ElseIf StringTable.ReadString(1602889).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600606)
                ElseIf StringTable.ReadString(1602956).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600627)
                ElseIf StringTable.ReadString(1603025).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600644)
                ElseIf StringTable.ReadString(1603084).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600661)
                ElseIf StringTable.ReadString(1603175).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600698)
                ElseIf StringTable.ReadString(1551505).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548534)
                ElseIf StringTable.ReadString(1551550).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548551)
                ElseIf StringTable.ReadString(1551593).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548568)
                ElseIf StringTable.ReadString(1551642).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548587)
                ElseIf StringTable.ReadString(1551689).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548606)
                ElseIf StringTable.ReadString(1551738).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548625)
                ElseIf StringTable.ReadString(1551785).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548644)
                ElseIf StringTable.ReadString(1551834).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548663)
                ElseIf StringTable.ReadString(1551881).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1548682)
                ElseIf StringTable.ReadString(1603242).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600715)
                ElseIf StringTable.ReadString(1603311).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1600738)
                ElseIf StringTable.ReadString(1603404).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(1093407)
                ElseIf StringTable.ReadString(1552658).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(916354)
                ElseIf StringTable.ReadString(889603).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(888720)
                ElseIf StringTable.ReadString(889694).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(888739)
                ElseIf StringTable.ReadString(889785).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(888758)
                ElseIf StringTable.ReadString(889876).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(888777)
                ElseIf StringTable.ReadString(889967).Contains(ledgerID) And ledgerID.Length > 2 Then
                    newDt.Columns(INTColumn).ColumnName = StringTable.ReadString(888796)
                End If
            Next

            If newDt.Columns.IndexOf(StringTable.ReadString(787209)) = -1 Or newDt.Columns.IndexOf(StringTable.ReadString(787954)) = -1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(1454457), StringTable.ReadString(1599839), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            For intcount As Integer = 0 To strColumnNames.Length - 1

                If newDt.Columns.IndexOf(strColumnNames(intcount)) = -1 Then
                    newDt.Columns.Add(strColumnNames(intcount))
                End If
            Next

            If newDt.Columns.IndexOf(StringTable.ReadString(787209)) = -1 Or newDt.Columns.IndexOf(StringTable.ReadString(787954)) = -1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(1603540), StringTable.ReadString(1552947), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            sCOncatSQL = StringTable.ReadString(1157721)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1603740)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1603918)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1063538)

            Dim strData As String = ""

            For rowIndex As Integer = 1 To newDt.Rows.Count - 1
                sCOncatSQL = sCOncatSQL & StringTable.ReadString(1607200)

                For INTColumn As Integer = 0 To strColumnNames.Length - 1
                    sCOncatSQL += strColumnNames(INTColumn).ToString.Trim & StringTable.ReadString(798982)
                Next


                sCOncatSQL = Mid(sCOncatSQL, 1, Len(sCOncatSQL) - 2) & StringTable.ReadString(892211)

                For INTColumn As Integer = 0 To strColumnNames.Length - 1
                    strData = newDt.Rows(rowIndex)(strColumnNames(INTColumn)).ToString.Trim

                    If strColumnNames(INTColumn) = StringTable.ReadString(1142074) Then

                        Dim transactiontype As String = UCase(Replace(Replace(strData, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                        Select Case transactiontype
                            Case StringTable.ReadString(1142074), StringTable.ReadString(13381), StringTable.ReadString(39355)
                                strData = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1053814), StringTable.ReadString(13378), StringTable.ReadString(89498)
                                strData = StringTable.ReadString(13378)
                        End Select

                    End If

                    If strColumnNames(INTColumn) = StringTable.ReadString(1599986) Then

                        Dim transactiontype As String = newDt.Rows(rowIndex)(strColumnNames(INTColumn)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                        Select Case transactiontype
                            Case StringTable.ReadString(1556773), StringTable.ReadString(1556786), StringTable.ReadString(95051), StringTable.ReadString(13381)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1556791), StringTable.ReadString(1556808), StringTable.ReadString(1556817), StringTable.ReadString(13384)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13384)
                            Case StringTable.ReadString(1556822), StringTable.ReadString(1556845), StringTable.ReadString(95048), StringTable.ReadString(13387)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13387)
                            Case StringTable.ReadString(1556854), StringTable.ReadString(1556869), StringTable.ReadString(13390)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13390)
                            Case StringTable.ReadString(1556876), StringTable.ReadString(1556895), StringTable.ReadString(1556902), StringTable.ReadString(13393)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13393)
                            Case StringTable.ReadString(1556905), StringTable.ReadString(1556928), StringTable.ReadString(108231), StringTable.ReadString(842347)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(842347)
                            Case StringTable.ReadString(1556939), StringTable.ReadString(1160277), StringTable.ReadString(1100630)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(1100630)
                            Case StringTable.ReadString(1607267), StringTable.ReadString(1556956), StringTable.ReadString(1426656), StringTable.ReadString(1100653)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(1100653)
                            Case Else
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = ""
                        End Select
                        strData = newDt.Rows(rowIndex)(strColumnNames(INTColumn)).ToString

                    End If

                    If strColumnNames(INTColumn) = StringTable.ReadString(1547863) Or (strColumnNames(INTColumn) = StringTable.ReadString(1600003)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1600020)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1600037)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1600054)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1600071)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1600088)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1600105)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1547965)) Or (strColumnNames(INTColumn) = StringTable.ReadString(1548682)) Then

                        Dim transactiontype As String = UCase(Replace(Replace(Replace(strData, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""), StringTable.ReadString(96365), ""))
                        Select Case transactiontype
                            Case StringTable.ReadString(13381), StringTable.ReadString(5582), StringTable.ReadString(39355)
                                strData = StringTable.ReadString(13381)
                            Case StringTable.ReadString(13378), StringTable.ReadString(95054), StringTable.ReadString(89498)
                                strData = StringTable.ReadString(13378)
                        End Select

                    End If

                    If strColumnNames(INTColumn) = StringTable.ReadString(1600156) Then

                        Dim transactiontype As String = UCase(Replace(Replace(Replace(strData, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""), StringTable.ReadString(96365), ""))
                        Select Case transactiontype
                            Case StringTable.ReadString(13381), StringTable.ReadString(842010), StringTable.ReadString(1607304)
                                strData = StringTable.ReadString(13381)
                            Case StringTable.ReadString(13384), StringTable.ReadString(107705), StringTable.ReadString(1607321)
                                strData = StringTable.ReadString(13384)
                        End Select

                    End If

                    If strColumnNames(INTColumn) = StringTable.ReadString(1600173) Then

                        Dim transactiontype As String = newDt.Rows(rowIndex)(strColumnNames(INTColumn)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                        Select Case transactiontype
                            Case StringTable.ReadString(1557005), StringTable.ReadString(1557050), StringTable.ReadString(13381)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1557057), StringTable.ReadString(1557098), StringTable.ReadString(13384)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13384)
                            Case StringTable.ReadString(1607342), StringTable.ReadString(1607385), StringTable.ReadString(13387)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13387)
                            Case StringTable.ReadString(1557105), StringTable.ReadString(845139), StringTable.ReadString(13390)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13390)
                            Case StringTable.ReadString(1557128), StringTable.ReadString(1557155), StringTable.ReadString(13393)
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = StringTable.ReadString(13393)
                            Case Else
                                newDt.Rows(rowIndex)(strColumnNames(INTColumn)) = ""
                        End Select
                        strData = newDt.Rows(rowIndex)(strColumnNames(INTColumn)).ToString

                    End If

                    If strColumnNames(INTColumn) = StringTable.ReadString(1600190) Then

                        Dim transactiontype As String = UCase(Replace(Replace(Replace(strData, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""), StringTable.ReadString(96365), ""))
                        Select Case transactiontype
                            Case StringTable.ReadString(13381), StringTable.ReadString(95048), StringTable.ReadString(1557218)
                                strData = StringTable.ReadString(13381)
                            Case StringTable.ReadString(13378), StringTable.ReadString(95057), StringTable.ReadString(1462213)
                                strData = StringTable.ReadString(13378)
                        End Select

                    End If


                    If strFieldtoPostEdit(INTColumn) = StringTable.ReadString(107892) Then
                        strData = CStr(If(strData = "", StringTable.ReadString(841564), LookupHandlers.FormatAmount2(strData, StringTable.ReadString(13378), 2)))
                    ElseIf strFieldtoPostEdit(INTColumn) = StringTable.ReadString(107705) Then
                        strData = If(strData = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(strData, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                    Else
                        strData = If(strData = "", StringTable.ReadString(841564), LookupHandlers.ExtractLeadingSegment(strData, intColumnSize(INTColumn), ""))
                    End If

                    If strData = StringTable.ReadString(841564) Then
                        sCOncatSQL = sCOncatSQL & strData & StringTable.ReadString(798982)
                    ElseIf strFieldtoPostEdit(INTColumn) = StringTable.ReadString(107892) Then
                        sCOncatSQL = sCOncatSQL & strData & StringTable.ReadString(798982)

                    ElseIf strFieldtoPostEdit(INTColumn) = StringTable.ReadString(107705) Then
                        sCOncatSQL = sCOncatSQL & strData & StringTable.ReadString(798982)

                    Else
                        sCOncatSQL = sCOncatSQL & StringTable.ReadString(18808) & strData.Replace("'", "''") & StringTable.ReadString(827095)
                    End If
                Next

                sCOncatSQL = Mid(sCOncatSQL, 1, Len(sCOncatSQL) - 2) & StringTable.ReadString(794957)

            Next

            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1063644)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1063663)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1160320)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1063924)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1160558)

            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1607390).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(1603740)
            sCOncatSQL = sCOncatSQL & StringTable.ReadString(910160)


            DictionaryAddIn.EnsureConnected(False)

            BulkSqlcmd.Connection = DictionaryAddIn.Connection
            BulkSqlcmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
            BulkSqlcmd.CommandType = CommandType.Text

            BulkSqlcmd.CommandText = StringTable.ReadString(910211)
            Dim AFFECTEDR As Integer = BulkSqlcmd.ExecuteNonQuery()

            BulkSqlcmd.CommandText = StringTable.ReadString(910425)
            Dim AFFECTED As Integer = BulkSqlcmd.ExecuteNonQuery()

            BulkSqlcmd.CommandText = sCOncatSQL
            Dim TransactionSequence As SqlParameter = BulkSqlcmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            BulkSqlcmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
            BulkSqlcmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

            DictionaryAddIn.BypassTriggers = True
            Try
                Dim AFFECTEDR2 As Integer = BulkSqlcmd.ExecuteNonQuery()
                resultMessage = BulkSqlcmd.Parameters(StringTable.ReadString(912677)).Value.ToString
            Finally
                DictionaryAddIn.BypassTriggers = False

                BulkSqlcmd.CommandText = StringTable.ReadString(910211)
                Dim AFFECTEDnext As Integer = BulkSqlcmd.ExecuteNonQuery()
            End Try

            DictionaryAddIn.ShowMessage(StringTable.ReadString(1643738) & resultMessage.Trim, StringTable.ReadString(1643845), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1599839), 0, 16, "", Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub
End Class
End Namespace
