Imports System.Data.SqlClient

Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub SubmitReturn(ByVal sender As Object, ByVal e As EventArgs)

        Dim oCom As New SqlCommand
        Dim splash As New WaitSplash
        Dim strSQLCommand, lcHeaderSQL, lcLineSQL, lcExtraSQL As String
        Dim dt As New DataTable
        Dim lnCount As Integer = 1
        Dim lcResult As String
        Dim recordCount As Integer
        Dim lcNewDocNumber As String
        Dim lnNewLineNumber As Integer = 0
        Dim lcNewDocNo As String = ""
        Dim lcNewDocReturnType As String = ""
        Dim lcNewDocRmaStatus As String = ""
        Dim lcNewDocCustId As String = ""
        Dim lcNewDocCustAddress As String = ""
        Dim intCount, intRow As Integer
        Dim lcCalculationString As String
        Dim oneColumnParentFields() As String
        Dim oneColumnParentSizes() As Integer
        Dim oneColumnParentTypes() As String
        Dim oneColumnLineItemFields() As String
        Dim oneColumnLineItemSizes() As Integer
        Dim oneColumnLineItemTypes() As String
        Dim otherColumnFields() As String

        Try
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), System.Drawing.Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(2013194), StringTable.ReadString(2013418), 1, 4, 16) = 6 Then
                    ClipboardReporter.ReportDiagnostics()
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

            If DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value.Trim() <> "" And (DictionaryAddIn.RmaEntryDropDownWindow.SvcReturnType.Value.Trim() = "" Or DictionaryAddIn.RmaEntryDropDownWindow.RmaStatus.Value.ToString().Trim() = "" Or DictionaryAddIn.RmaEntryDropDownWindow.CustomerNumber.Value.Trim() = "" Or DictionaryAddIn.RmaEntryDropDownWindow.AddressCode.Value.Trim() = "") Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(2013471), StringTable.ReadString(2013769), 0, 0, "", System.Drawing.Color.Gold, StringTable.ReadString(12546))
                Exit Sub
            End If

            If DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value.Trim() <> "" Then
                'take the header values from the return that is open on the window
                lnNewLineNumber = 1
                lcNewDocNo = DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value.Trim()
                lcNewDocReturnType = DictionaryAddIn.RmaEntryDropDownWindow.SvcReturnType.Value.Trim()
                lcNewDocRmaStatus = DictionaryAddIn.RmaEntryDropDownWindow.RmaStatus.Value.ToString().Trim()
                lcNewDocCustId = DictionaryAddIn.RmaEntryDropDownWindow.CustomerNumber.Value.Trim()
                lcNewDocCustAddress = DictionaryAddIn.RmaEntryDropDownWindow.AddressCode.Value.Trim()
                DictionaryAddIn.RmaEntryDropDownWindow.SaveButton.RunValidate()
            End If

            DictionaryAddIn.EnsureConnected(False)

        Catch dex As Microsoft.Dexterity.Bridge.DexterityException
            If dex.Message.Contains(StringTable.ReadString(2013816)) Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(2013851) & dex.Message & StringTable.ReadString(2013886), StringTable.ReadString(2013769), 0, 0, "", Nothing, StringTable.ReadString(12546))
                DictionaryAddIn.ReleaseResources()
                Exit Sub
            End If
            DictionaryAddIn.ShowMessage(StringTable.ReadString(2013851) & dex.Message & StringTable.ReadString(2013886), StringTable.ReadString(9819), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(2013851) & ex.Message & StringTable.ReadString(2013886), StringTable.ReadString(9819), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End Try

        'Header fields
        oneColumnParentFields = New String(44) {}
        oneColumnParentSizes = New Integer(44) {}
        oneColumnParentTypes = New String(44) {}

        oneColumnParentFields(0) = StringTable.ReadString(2013937)
        oneColumnParentFields(1) = StringTable.ReadString(788158)
        oneColumnParentFields(2) = StringTable.ReadString(2013974)
        oneColumnParentFields(3) = StringTable.ReadString(2013989)
        oneColumnParentFields(4) = StringTable.ReadString(2014002)
        oneColumnParentFields(5) = StringTable.ReadString(2014017)
        oneColumnParentFields(6) = StringTable.ReadString(1093068)
        oneColumnParentFields(7) = StringTable.ReadString(2014032)
        oneColumnParentFields(8) = StringTable.ReadString(2014049)
        oneColumnParentFields(9) = StringTable.ReadString(2014066)
        oneColumnParentFields(10) = StringTable.ReadString(2014083)
        oneColumnParentFields(11) = StringTable.ReadString(2014100)
        oneColumnParentFields(12) = StringTable.ReadString(2014117)
        oneColumnParentFields(13) = StringTable.ReadString(2014150)
        oneColumnParentFields(14) = StringTable.ReadString(2014165)
        oneColumnParentFields(15) = StringTable.ReadString(787107)
        oneColumnParentFields(16) = StringTable.ReadString(786958)
        oneColumnParentFields(17) = StringTable.ReadString(2014194)
        oneColumnParentFields(18) = StringTable.ReadString(1982928)
        oneColumnParentFields(19) = StringTable.ReadString(1092845)
        oneColumnParentFields(20) = StringTable.ReadString(1092862)
        oneColumnParentFields(21) = StringTable.ReadString(1092879)
        oneColumnParentFields(22) = StringTable.ReadString(1092896)
        oneColumnParentFields(23) = StringTable.ReadString(883893)
        oneColumnParentFields(24) = StringTable.ReadString(1446360)
        oneColumnParentFields(25) = StringTable.ReadString(1092912)
        oneColumnParentFields(26) = StringTable.ReadString(1093209)
        oneColumnParentFields(27) = StringTable.ReadString(2014211)
        oneColumnParentFields(28) = StringTable.ReadString(1319389)
        oneColumnParentFields(29) = StringTable.ReadString(1983231)
        oneColumnParentFields(30) = StringTable.ReadString(1983301)
        oneColumnParentFields(31) = StringTable.ReadString(1093268)
        oneColumnParentFields(32) = StringTable.ReadString(1093285)
        oneColumnParentFields(33) = StringTable.ReadString(1093302)
        oneColumnParentFields(34) = StringTable.ReadString(1093319)
        oneColumnParentFields(35) = StringTable.ReadString(1093336)
        oneColumnParentFields(36) = StringTable.ReadString(787761)
        oneColumnParentFields(37) = StringTable.ReadString(1319423)
        oneColumnParentFields(38) = StringTable.ReadString(2014240)
        oneColumnParentFields(39) = StringTable.ReadString(2014279)
        oneColumnParentFields(40) = StringTable.ReadString(888720)
        oneColumnParentFields(41) = StringTable.ReadString(888739)
        oneColumnParentFields(42) = StringTable.ReadString(888758)
        oneColumnParentFields(43) = StringTable.ReadString(888777)
        oneColumnParentFields(44) = StringTable.ReadString(888796)

        oneColumnParentTypes(0) = StringTable.ReadString(107892)
        oneColumnParentTypes(1) = StringTable.ReadString(95057)
        oneColumnParentTypes(2) = StringTable.ReadString(107892)
        oneColumnParentTypes(3) = StringTable.ReadString(95057)
        oneColumnParentTypes(4) = StringTable.ReadString(95057)
        oneColumnParentTypes(5) = StringTable.ReadString(95057)
        oneColumnParentTypes(6) = StringTable.ReadString(95057)
        oneColumnParentTypes(7) = StringTable.ReadString(95057)
        oneColumnParentTypes(8) = StringTable.ReadString(95057)
        oneColumnParentTypes(9) = StringTable.ReadString(95057)
        oneColumnParentTypes(10) = StringTable.ReadString(95057)
        oneColumnParentTypes(11) = StringTable.ReadString(95057)
        oneColumnParentTypes(12) = StringTable.ReadString(95057)
        oneColumnParentTypes(13) = StringTable.ReadString(95057)
        oneColumnParentTypes(14) = StringTable.ReadString(95057)
        oneColumnParentTypes(15) = StringTable.ReadString(95057)
        oneColumnParentTypes(16) = StringTable.ReadString(95057)
        oneColumnParentTypes(17) = StringTable.ReadString(95057)
        oneColumnParentTypes(18) = StringTable.ReadString(95057)
        oneColumnParentTypes(19) = StringTable.ReadString(95057)
        oneColumnParentTypes(20) = StringTable.ReadString(95057)
        oneColumnParentTypes(21) = StringTable.ReadString(95057)
        oneColumnParentTypes(22) = StringTable.ReadString(95057)
        oneColumnParentTypes(23) = StringTable.ReadString(95057)
        oneColumnParentTypes(24) = StringTable.ReadString(95057)
        oneColumnParentTypes(25) = StringTable.ReadString(95057)
        oneColumnParentTypes(26) = StringTable.ReadString(95057)
        oneColumnParentTypes(27) = StringTable.ReadString(95057)
        oneColumnParentTypes(28) = StringTable.ReadString(95057)
        oneColumnParentTypes(29) = StringTable.ReadString(95057)
        oneColumnParentTypes(30) = StringTable.ReadString(95057)
        oneColumnParentTypes(31) = StringTable.ReadString(95057)
        oneColumnParentTypes(32) = StringTable.ReadString(95057)
        oneColumnParentTypes(33) = StringTable.ReadString(95057)
        oneColumnParentTypes(34) = StringTable.ReadString(95057)
        oneColumnParentTypes(35) = StringTable.ReadString(95057)
        oneColumnParentTypes(36) = StringTable.ReadString(95057)
        oneColumnParentTypes(37) = StringTable.ReadString(95057)
        oneColumnParentTypes(38) = StringTable.ReadString(95057)
        oneColumnParentTypes(39) = StringTable.ReadString(95057)
        oneColumnParentTypes(40) = StringTable.ReadString(95057)
        oneColumnParentTypes(41) = StringTable.ReadString(95057)
        oneColumnParentTypes(42) = StringTable.ReadString(95057)
        oneColumnParentTypes(43) = StringTable.ReadString(95057)
        oneColumnParentTypes(44) = StringTable.ReadString(95057)

        oneColumnParentSizes(0) = 2
        oneColumnParentSizes(1) = 15
        oneColumnParentSizes(2) = 2
        oneColumnParentSizes(3) = 31
        oneColumnParentSizes(4) = 3
        oneColumnParentSizes(5) = 15
        oneColumnParentSizes(6) = 11
        oneColumnParentSizes(7) = 45
        oneColumnParentSizes(8) = 61
        oneColumnParentSizes(9) = 61
        oneColumnParentSizes(10) = 61
        oneColumnParentSizes(11) = 21
        oneColumnParentSizes(12) = 29
        oneColumnParentSizes(13) = 11
        oneColumnParentSizes(14) = 61
        oneColumnParentSizes(15) = 15
        oneColumnParentSizes(16) = 15
        oneColumnParentSizes(17) = 65
        oneColumnParentSizes(18) = 61
        oneColumnParentSizes(19) = 61
        oneColumnParentSizes(20) = 61
        oneColumnParentSizes(21) = 61
        oneColumnParentSizes(22) = 35
        oneColumnParentSizes(23) = 29
        oneColumnParentSizes(24) = 11
        oneColumnParentSizes(25) = 61
        oneColumnParentSizes(26) = 2000
        oneColumnParentSizes(27) = 31
        oneColumnParentSizes(28) = 15
        oneColumnParentSizes(29) = 15
        oneColumnParentSizes(30) = 15
        oneColumnParentSizes(31) = 21
        oneColumnParentSizes(32) = 21
        oneColumnParentSizes(33) = 21
        oneColumnParentSizes(34) = 21
        oneColumnParentSizes(35) = 21
        oneColumnParentSizes(36) = 15
        oneColumnParentSizes(37) = 21
        oneColumnParentSizes(38) = 3
        oneColumnParentSizes(39) = 51
        oneColumnParentSizes(40) = 50
        oneColumnParentSizes(41) = 50
        oneColumnParentSizes(42) = 50
        oneColumnParentSizes(43) = 8000
        oneColumnParentSizes(44) = 8000

        'Line item fields
        oneColumnLineItemFields = New String(95) {}
        oneColumnLineItemSizes = New Integer(95) {}
        oneColumnLineItemTypes = New String(95) {}

        oneColumnLineItemFields(0) = StringTable.ReadString(2013937)
        oneColumnLineItemFields(1) = StringTable.ReadString(788158)
        oneColumnLineItemFields(2) = StringTable.ReadString(787853)
        oneColumnLineItemFields(3) = StringTable.ReadString(2014017)
        oneColumnLineItemFields(4) = StringTable.ReadString(2014002)
        oneColumnLineItemFields(5) = StringTable.ReadString(787107)
        oneColumnLineItemFields(6) = StringTable.ReadString(786958)
        oneColumnLineItemFields(7) = StringTable.ReadString(787124)
        oneColumnLineItemFields(8) = StringTable.ReadString(915781)
        oneColumnLineItemFields(9) = StringTable.ReadString(787141)
        oneColumnLineItemFields(10) = StringTable.ReadString(2014298)
        oneColumnLineItemFields(11) = StringTable.ReadString(2014240)
        oneColumnLineItemFields(12) = StringTable.ReadString(1093209)
        oneColumnLineItemFields(13) = StringTable.ReadString(2013974)
        oneColumnLineItemFields(14) = StringTable.ReadString(2013989)
        oneColumnLineItemFields(15) = StringTable.ReadString(2014335)
        oneColumnLineItemFields(16) = StringTable.ReadString(787307)
        oneColumnLineItemFields(17) = StringTable.ReadString(2014350)
        oneColumnLineItemFields(18) = StringTable.ReadString(2014391)
        oneColumnLineItemFields(19) = StringTable.ReadString(2014408)
        oneColumnLineItemFields(20) = StringTable.ReadString(1982975)
        oneColumnLineItemFields(21) = StringTable.ReadString(2014453)
        oneColumnLineItemFields(22) = StringTable.ReadString(2014466)
        oneColumnLineItemFields(23) = StringTable.ReadString(2014479)
        oneColumnLineItemFields(24) = StringTable.ReadString(2014492)
        oneColumnLineItemFields(25) = StringTable.ReadString(2014515)
        oneColumnLineItemFields(26) = StringTable.ReadString(2014538)
        oneColumnLineItemFields(27) = StringTable.ReadString(2014555)
        oneColumnLineItemFields(28) = StringTable.ReadString(2014578)
        oneColumnLineItemFields(29) = StringTable.ReadString(2014593)
        oneColumnLineItemFields(30) = StringTable.ReadString(2014608)
        oneColumnLineItemFields(31) = StringTable.ReadString(787986)
        oneColumnLineItemFields(32) = StringTable.ReadString(1093068)
        oneColumnLineItemFields(33) = StringTable.ReadString(2014032)
        oneColumnLineItemFields(34) = StringTable.ReadString(2014049)
        oneColumnLineItemFields(35) = StringTable.ReadString(2014066)
        oneColumnLineItemFields(36) = StringTable.ReadString(2014083)
        oneColumnLineItemFields(37) = StringTable.ReadString(2014100)
        oneColumnLineItemFields(38) = StringTable.ReadString(2014117)
        oneColumnLineItemFields(39) = StringTable.ReadString(2014150)
        oneColumnLineItemFields(40) = StringTable.ReadString(2014165)
        oneColumnLineItemFields(41) = StringTable.ReadString(2014194)
        oneColumnLineItemFields(42) = StringTable.ReadString(1982928)
        oneColumnLineItemFields(43) = StringTable.ReadString(1092845)
        oneColumnLineItemFields(44) = StringTable.ReadString(1092862)
        oneColumnLineItemFields(45) = StringTable.ReadString(1092879)
        oneColumnLineItemFields(46) = StringTable.ReadString(1092896)
        oneColumnLineItemFields(47) = StringTable.ReadString(883893)
        oneColumnLineItemFields(48) = StringTable.ReadString(1446360)
        oneColumnLineItemFields(49) = StringTable.ReadString(1092912)
        oneColumnLineItemFields(50) = StringTable.ReadString(1319423)
        oneColumnLineItemFields(51) = StringTable.ReadString(1233186)
        oneColumnLineItemFields(52) = StringTable.ReadString(915880)
        oneColumnLineItemFields(53) = StringTable.ReadString(915889)
        oneColumnLineItemFields(54) = StringTable.ReadString(2014623)
        oneColumnLineItemFields(55) = StringTable.ReadString(2014640)
        oneColumnLineItemFields(56) = StringTable.ReadString(2014657)
        oneColumnLineItemFields(57) = StringTable.ReadString(2014672)
        oneColumnLineItemFields(58) = StringTable.ReadString(2014689)
        oneColumnLineItemFields(59) = StringTable.ReadString(2014734)
        oneColumnLineItemFields(60) = StringTable.ReadString(2014759)
        oneColumnLineItemFields(61) = StringTable.ReadString(2014778)
        oneColumnLineItemFields(62) = StringTable.ReadString(2014211)
        oneColumnLineItemFields(63) = StringTable.ReadString(1319389)
        oneColumnLineItemFields(64) = StringTable.ReadString(2014801)
        oneColumnLineItemFields(65) = StringTable.ReadString(2014850)
        oneColumnLineItemFields(66) = StringTable.ReadString(2014889)
        oneColumnLineItemFields(67) = StringTable.ReadString(2014918)
        oneColumnLineItemFields(68) = StringTable.ReadString(2014957)
        oneColumnLineItemFields(69) = StringTable.ReadString(2014980)
        oneColumnLineItemFields(70) = StringTable.ReadString(2015005)
        oneColumnLineItemFields(71) = StringTable.ReadString(2015032)
        oneColumnLineItemFields(72) = StringTable.ReadString(1093268)
        oneColumnLineItemFields(73) = StringTable.ReadString(1093285)
        oneColumnLineItemFields(74) = StringTable.ReadString(1093302)
        oneColumnLineItemFields(75) = StringTable.ReadString(1093319)
        oneColumnLineItemFields(76) = StringTable.ReadString(1093336)
        oneColumnLineItemFields(77) = StringTable.ReadString(787761)
        oneColumnLineItemFields(78) = StringTable.ReadString(2015071)
        oneColumnLineItemFields(79) = StringTable.ReadString(2015108)
        oneColumnLineItemFields(80) = StringTable.ReadString(2015155)
        oneColumnLineItemFields(81) = StringTable.ReadString(2015196)
        oneColumnLineItemFields(82) = StringTable.ReadString(2015217)
        oneColumnLineItemFields(83) = StringTable.ReadString(2015244)
        oneColumnLineItemFields(84) = StringTable.ReadString(2015259)
        oneColumnLineItemFields(85) = StringTable.ReadString(2015304)
        oneColumnLineItemFields(86) = StringTable.ReadString(2015337)
        oneColumnLineItemFields(87) = StringTable.ReadString(2014279)
        oneColumnLineItemFields(88) = StringTable.ReadString(2015386)
        oneColumnLineItemFields(89) = StringTable.ReadString(1093407)
        oneColumnLineItemFields(90) = StringTable.ReadString(916354)
        oneColumnLineItemFields(91) = StringTable.ReadString(888720)
        oneColumnLineItemFields(92) = StringTable.ReadString(888739)
        oneColumnLineItemFields(93) = StringTable.ReadString(888758)
        oneColumnLineItemFields(94) = StringTable.ReadString(888777)
        oneColumnLineItemFields(95) = StringTable.ReadString(888796)

        oneColumnLineItemTypes(0) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(1) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(2) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(3) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(4) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(5) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(6) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(7) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(8) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(9) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(10) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(11) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(12) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(13) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(14) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(15) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(16) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(17) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(18) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(19) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(20) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(21) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(22) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(23) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(24) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(25) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(26) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(27) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(28) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(29) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(30) = StringTable.ReadString(107705)
        oneColumnLineItemTypes(31) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(32) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(33) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(34) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(35) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(36) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(37) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(38) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(39) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(40) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(41) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(42) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(43) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(44) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(45) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(46) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(47) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(48) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(49) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(50) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(51) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(52) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(53) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(54) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(55) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(56) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(57) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(58) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(59) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(60) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(61) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(62) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(63) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(64) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(65) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(66) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(67) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(68) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(69) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(70) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(71) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(72) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(73) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(74) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(75) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(76) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(77) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(78) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(79) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(80) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(81) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(82) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(83) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(84) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(85) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(86) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(87) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(88) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(89) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(90) = StringTable.ReadString(107892)
        oneColumnLineItemTypes(91) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(92) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(93) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(94) = StringTable.ReadString(95057)
        oneColumnLineItemTypes(95) = StringTable.ReadString(95057)

        oneColumnLineItemSizes(0) = 2
        oneColumnLineItemSizes(1) = 15
        oneColumnLineItemSizes(2) = 21
        oneColumnLineItemSizes(3) = 11
        oneColumnLineItemSizes(4) = 3
        oneColumnLineItemSizes(5) = 15
        oneColumnLineItemSizes(6) = 15
        oneColumnLineItemSizes(7) = 31
        oneColumnLineItemSizes(8) = 101
        oneColumnLineItemSizes(9) = 11
        oneColumnLineItemSizes(10) = 1
        oneColumnLineItemSizes(11) = 3
        oneColumnLineItemSizes(12) = 2000
        oneColumnLineItemSizes(13) = 2
        oneColumnLineItemSizes(14) = 31
        oneColumnLineItemSizes(15) = 4
        oneColumnLineItemSizes(16) = 4
        oneColumnLineItemSizes(17) = 1
        oneColumnLineItemSizes(18) = 4
        oneColumnLineItemSizes(19) = 4
        oneColumnLineItemSizes(20) = 8
        oneColumnLineItemSizes(21) = 8
        oneColumnLineItemSizes(22) = 8
        oneColumnLineItemSizes(23) = 8
        oneColumnLineItemSizes(24) = 8
        oneColumnLineItemSizes(25) = 8
        oneColumnLineItemSizes(26) = 8
        oneColumnLineItemSizes(27) = 8
        oneColumnLineItemSizes(28) = 8
        oneColumnLineItemSizes(29) = 8
        oneColumnLineItemSizes(30) = 8
        oneColumnLineItemSizes(31) = 15
        oneColumnLineItemSizes(32) = 11
        oneColumnLineItemSizes(33) = 45
        oneColumnLineItemSizes(34) = 61
        oneColumnLineItemSizes(35) = 61
        oneColumnLineItemSizes(36) = 61
        oneColumnLineItemSizes(37) = 21
        oneColumnLineItemSizes(38) = 29
        oneColumnLineItemSizes(39) = 11
        oneColumnLineItemSizes(40) = 61
        oneColumnLineItemSizes(41) = 65
        oneColumnLineItemSizes(42) = 61
        oneColumnLineItemSizes(43) = 61
        oneColumnLineItemSizes(44) = 61
        oneColumnLineItemSizes(45) = 61
        oneColumnLineItemSizes(46) = 35
        oneColumnLineItemSizes(47) = 29
        oneColumnLineItemSizes(48) = 11
        oneColumnLineItemSizes(49) = 61
        oneColumnLineItemSizes(50) = 21
        oneColumnLineItemSizes(51) = 21
        oneColumnLineItemSizes(52) = 9
        oneColumnLineItemSizes(53) = 21
        oneColumnLineItemSizes(54) = 21
        oneColumnLineItemSizes(55) = 21
        oneColumnLineItemSizes(56) = 1
        oneColumnLineItemSizes(57) = 1
        oneColumnLineItemSizes(58) = 21
        oneColumnLineItemSizes(59) = 21
        oneColumnLineItemSizes(60) = 21
        oneColumnLineItemSizes(61) = 21
        oneColumnLineItemSizes(62) = 31
        oneColumnLineItemSizes(63) = 15
        oneColumnLineItemSizes(64) = 11
        oneColumnLineItemSizes(65) = 31
        oneColumnLineItemSizes(66) = 9
        oneColumnLineItemSizes(67) = 11
        oneColumnLineItemSizes(68) = 21
        oneColumnLineItemSizes(69) = 21
        oneColumnLineItemSizes(70) = 21
        oneColumnLineItemSizes(71) = 31
        oneColumnLineItemSizes(72) = 21
        oneColumnLineItemSizes(73) = 21
        oneColumnLineItemSizes(74) = 21
        oneColumnLineItemSizes(75) = 21
        oneColumnLineItemSizes(76) = 21
        oneColumnLineItemSizes(77) = 15
        oneColumnLineItemSizes(78) = 31
        oneColumnLineItemSizes(79) = 51
        oneColumnLineItemSizes(80) = 11
        oneColumnLineItemSizes(81) = 21
        oneColumnLineItemSizes(82) = 8
        oneColumnLineItemSizes(83) = 21
        oneColumnLineItemSizes(84) = 11
        oneColumnLineItemSizes(85) = 21
        oneColumnLineItemSizes(86) = 21
        oneColumnLineItemSizes(87) = 51
        oneColumnLineItemSizes(88) = 2
        oneColumnLineItemSizes(89) = 1
        oneColumnLineItemSizes(90) = 2
        oneColumnLineItemSizes(91) = 50
        oneColumnLineItemSizes(92) = 50
        oneColumnLineItemSizes(93) = 50
        oneColumnLineItemSizes(94) = 8000
        oneColumnLineItemSizes(95) = 8000

        'Other fields
        otherColumnFields = New String(21) {}
        Dim otherColumnSizes(21) As Integer
        Dim otherColumnTypes(21) As String

        otherColumnFields(0) = StringTable.ReadString(2013937)
        otherColumnFields(1) = StringTable.ReadString(788158)
        otherColumnFields(2) = StringTable.ReadString(787107)
        otherColumnFields(3) = StringTable.ReadString(786958)
        otherColumnFields(4) = StringTable.ReadString(787853)
        otherColumnFields(5) = StringTable.ReadString(1233171)
        otherColumnFields(6) = StringTable.ReadString(1154460)
        otherColumnFields(7) = StringTable.ReadString(787124)
        otherColumnFields(8) = StringTable.ReadString(787175)
        otherColumnFields(9) = StringTable.ReadString(787141)
        otherColumnFields(10) = StringTable.ReadString(787358)
        otherColumnFields(11) = StringTable.ReadString(787812)
        otherColumnFields(12) = StringTable.ReadString(2015419)
        otherColumnFields(13) = StringTable.ReadString(1154574)
        otherColumnFields(14) = StringTable.ReadString(2015458)
        otherColumnFields(15) = StringTable.ReadString(1093407)
        otherColumnFields(16) = StringTable.ReadString(916354)
        otherColumnFields(17) = StringTable.ReadString(888720)
        otherColumnFields(18) = StringTable.ReadString(888739)
        otherColumnFields(19) = StringTable.ReadString(888758)
        otherColumnFields(20) = StringTable.ReadString(888777)
        otherColumnFields(21) = StringTable.ReadString(888796)

        otherColumnTypes(0) = StringTable.ReadString(107892)
        otherColumnTypes(1) = StringTable.ReadString(95057)
        otherColumnTypes(2) = StringTable.ReadString(95057)
        otherColumnTypes(3) = StringTable.ReadString(95057)
        otherColumnTypes(4) = StringTable.ReadString(107892)
        otherColumnTypes(5) = StringTable.ReadString(107892)
        otherColumnTypes(6) = StringTable.ReadString(107892)
        otherColumnTypes(7) = StringTable.ReadString(95057)
        otherColumnTypes(8) = StringTable.ReadString(95057)
        otherColumnTypes(9) = StringTable.ReadString(95057)
        otherColumnTypes(10) = StringTable.ReadString(107892)
        otherColumnTypes(11) = StringTable.ReadString(95057)
        otherColumnTypes(12) = StringTable.ReadString(107892)
        otherColumnTypes(13) = StringTable.ReadString(107705)
        otherColumnTypes(14) = StringTable.ReadString(107892)
        otherColumnTypes(15) = StringTable.ReadString(107892)
        otherColumnTypes(16) = StringTable.ReadString(107892)
        otherColumnTypes(17) = StringTable.ReadString(95057)
        otherColumnTypes(18) = StringTable.ReadString(95057)
        otherColumnTypes(19) = StringTable.ReadString(95057)
        otherColumnTypes(20) = StringTable.ReadString(95057)
        otherColumnTypes(21) = StringTable.ReadString(95057)

        otherColumnSizes(0) = 2
        otherColumnSizes(1) = 15
        otherColumnSizes(2) = 15
        otherColumnSizes(3) = 15
        otherColumnSizes(4) = 21
        otherColumnSizes(5) = 2
        otherColumnSizes(6) = 21
        otherColumnSizes(7) = 31
        otherColumnSizes(8) = 21
        otherColumnSizes(9) = 11
        otherColumnSizes(10) = 4
        otherColumnSizes(11) = 15
        otherColumnSizes(12) = 1
        otherColumnSizes(13) = 8
        otherColumnSizes(14) = 1
        otherColumnSizes(15) = 1
        otherColumnSizes(16) = 2
        otherColumnSizes(17) = 50
        otherColumnSizes(18) = 50
        otherColumnSizes(19) = 50
        otherColumnSizes(20) = 8000
        otherColumnSizes(21) = 8000

        Try
            'Identify the columns from the first row of the pasted data
            For intCount = 0 To dt.Columns.Count - 1
                lcCalculationString = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(intCount).ToString()))

                If StringTable.ReadString(2015481).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2013937)
                ElseIf StringTable.ReadString(2015550).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(788158)
                ElseIf StringTable.ReadString(2015575).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2013974)
                ElseIf StringTable.ReadString(2015620).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2013989)
                ElseIf StringTable.ReadString(2015699).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014002)
                ElseIf StringTable.ReadString(2015768).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014017)
                ElseIf StringTable.ReadString(2015809).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1093068)
                ElseIf StringTable.ReadString(2015882).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014032)
                ElseIf StringTable.ReadString(2015941).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014049)
                ElseIf StringTable.ReadString(2016000).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014066)
                ElseIf StringTable.ReadString(2016059).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014083)
                ElseIf StringTable.ReadString(2016118).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014100)
                ElseIf StringTable.ReadString(2016161).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014117)
                ElseIf StringTable.ReadString(2016230).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014150)
                ElseIf StringTable.ReadString(2016277).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014165)
                ElseIf StringTable.ReadString(1984415).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787107)
                ElseIf StringTable.ReadString(2016338).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(786958)
                ElseIf StringTable.ReadString(2016395).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014194)
                ElseIf StringTable.ReadString(2016442).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1982928)
                ElseIf StringTable.ReadString(1093851).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1092845)
                ElseIf StringTable.ReadString(1093914).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1092862)
                ElseIf StringTable.ReadString(2016493).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1092879)
                ElseIf StringTable.ReadString(1094040).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1092896)
                ElseIf StringTable.ReadString(1094079).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(883893)
                ElseIf StringTable.ReadString(2016556).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1446360)
                ElseIf StringTable.ReadString(1094173).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1092912)
                ElseIf StringTable.ReadString(1096139).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1093209)
                ElseIf StringTable.ReadString(2016607).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014211)
                ElseIf StringTable.ReadString(2016714).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1319389)
                ElseIf StringTable.ReadString(2016765).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1983231)
                ElseIf StringTable.ReadString(2016836).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1983301)
                ElseIf StringTable.ReadString(1096598).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1093268)
                ElseIf StringTable.ReadString(1096645).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1093285)
                ElseIf StringTable.ReadString(1096692).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1093302)
                ElseIf StringTable.ReadString(1096739).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1093319)
                ElseIf StringTable.ReadString(1096786).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1093336)
                ElseIf StringTable.ReadString(2016982).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787761)
                ElseIf StringTable.ReadString(2017043).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1319423)
                ElseIf StringTable.ReadString(2017108).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014240)
                ElseIf StringTable.ReadString(2017179).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014279)
                ElseIf StringTable.ReadString(889603).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(888720)
                ElseIf StringTable.ReadString(889694).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(888739)
                ElseIf StringTable.ReadString(889785).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(888758)
                ElseIf StringTable.ReadString(889876).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(888777)
                ElseIf StringTable.ReadString(889967).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(888796)
                ElseIf StringTable.ReadString(1233428).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787124)
                ElseIf StringTable.ReadString(2017252).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(915781)
                ElseIf StringTable.ReadString(2017297).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787141)
                ElseIf StringTable.ReadString(2017422).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014335)
                ElseIf StringTable.ReadString(2017582).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787307)
                ElseIf StringTable.ReadString(2017818).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014391)
                ElseIf StringTable.ReadString(2018114).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014408)
                ElseIf StringTable.ReadString(2018408).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014608)
                ElseIf StringTable.ReadString(2018517).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1233186)
                ElseIf StringTable.ReadString(2018594).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(915880)
                ElseIf StringTable.ReadString(2018643).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(915889)
                ElseIf StringTable.ReadString(2018682).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014623)
                ElseIf StringTable.ReadString(2018723).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014640)
                ElseIf StringTable.ReadString(2018772).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014657)
                ElseIf StringTable.ReadString(2018871).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014672)
                ElseIf StringTable.ReadString(2018968).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014689)
                ElseIf StringTable.ReadString(2019057).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014734)
                ElseIf StringTable.ReadString(2019110).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014759)
                ElseIf StringTable.ReadString(2019167).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014778)
                ElseIf StringTable.ReadString(2019216).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014801)
                ElseIf StringTable.ReadString(2019354).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014850)
                ElseIf StringTable.ReadString(2019441).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014889)
                ElseIf StringTable.ReadString(2019524).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014918)
                ElseIf StringTable.ReadString(2019611).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014957)
                ElseIf StringTable.ReadString(2019678).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2014980)
                ElseIf StringTable.ReadString(2019747).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015005)
                ElseIf StringTable.ReadString(2019820).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015032)
                ElseIf StringTable.ReadString(2019899).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015071)
                ElseIf StringTable.ReadString(2020004).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015108)
                ElseIf StringTable.ReadString(2020121).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015155)
                ElseIf StringTable.ReadString(2020287).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015196)
                ElseIf StringTable.ReadString(2020372).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015217)
                ElseIf StringTable.ReadString(2020443).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015244)
                ElseIf StringTable.ReadString(2020492).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015259)
                ElseIf StringTable.ReadString(2020575).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015304)
                ElseIf StringTable.ReadString(2020644).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015337)
                ElseIf StringTable.ReadString(2020737).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015386)
                ElseIf StringTable.ReadString(1233485).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1233171)
                ElseIf StringTable.ReadString(2020844).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1154460)
                ElseIf StringTable.ReadString(1093436).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787175)
                ElseIf StringTable.ReadString(2020889).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787358)
                ElseIf StringTable.ReadString(2020954).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(787812)
                ElseIf StringTable.ReadString(2020985).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015419)
                ElseIf StringTable.ReadString(2021119).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(1154574)
                ElseIf StringTable.ReadString(2021166).Contains(lcCalculationString) And lcCalculationString.Length > 2 Then
                    dt.Columns(intCount).ColumnName = StringTable.ReadString(2015458)
                End If
            Next

            If dt.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(787141)) = -1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(2021283), StringTable.ReadString(2021453), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            'Add the columns that were not pasted
            For intCount = 0 To oneColumnParentFields.Length - 1
                If dt.Columns.IndexOf(oneColumnParentFields(intCount)) = -1 Then
                    dt.Columns.Add(oneColumnParentFields(intCount))
                End If
            Next
            For intCount = 0 To oneColumnLineItemFields.Length - 1
                If dt.Columns.IndexOf(oneColumnLineItemFields(intCount)) = -1 Then
                    dt.Columns.Add(oneColumnLineItemFields(intCount))
                End If
            Next
            For intCount = 0 To otherColumnFields.Length - 1
                If dt.Columns.IndexOf(otherColumnFields(intCount)) = -1 Then
                    dt.Columns.Add(otherColumnFields(intCount))
                End If
            Next

            oCom.Connection = DictionaryAddIn.Connection
            oCom.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
            oCom.CommandType = CommandType.Text

            strSQLCommand = StringTable.ReadString(2021490)
            strSQLCommand &= StringTable.ReadString(2021525)
            strSQLCommand &= StringTable.ReadString(2021681)
            strSQLCommand &= StringTable.ReadString(2021833)
            strSQLCommand &= StringTable.ReadString(2021991)
            strSQLCommand &= StringTable.ReadString(2024545)
            strSQLCommand &= StringTable.ReadString(2030179)

            lcHeaderSQL = ""
            lcLineSQL = ""
            lcExtraSQL = ""
            lcNewDocNumber = StringTable.ReadString(2031417)
            lnCount = 0
            recordCount = 0

            For intRow = 1 To dt.Rows.Count - 1

                'A new return document
                If dt.Rows(intRow)(StringTable.ReadString(2014017)).ToString().Trim() <> "" Then
                    recordCount += 1
                    lcNewDocNumber = Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(recordCount))), 7)

                    lcHeaderSQL &= StringTable.ReadString(2031434)
                    For intCount = 0 To oneColumnParentFields.Length - 1
                        lcHeaderSQL = lcHeaderSQL & oneColumnParentFields(intCount).ToString().Trim() & StringTable.ReadString(798982)
                    Next
                    lcHeaderSQL = Mid(lcHeaderSQL, 1, Len(lcHeaderSQL) - 2) & StringTable.ReadString(928945) & lcNewDocNumber & StringTable.ReadString(928970)

                    For intCount = 0 To oneColumnParentFields.Length - 1
                        If oneColumnParentTypes(intCount) = StringTable.ReadString(107892) Then
                            lcHeaderSQL = lcHeaderSQL + LookupHandlers.FormatAmount2(dt.Rows(intRow)(oneColumnParentFields(intCount)).ToString().Trim(), StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf oneColumnParentTypes(intCount) = StringTable.ReadString(1160277) Then
                            lcHeaderSQL = lcHeaderSQL + StringTable.ReadString(18808) + EscapeSqlText(CStr(LookupHandlers.LookupAccountNumber(dt.Rows(intRow)(oneColumnParentFields(intCount)).ToString().Trim(), ""))) + StringTable.ReadString(827095)
                        ElseIf oneColumnParentTypes(intCount) = StringTable.ReadString(842010) Then
                            lcHeaderSQL = lcHeaderSQL + LookupHandlers.FormatAmount(dt.Rows(intRow)(oneColumnParentFields(intCount)).ToString().Trim(), StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf oneColumnParentTypes(intCount) = StringTable.ReadString(107705) Then
                            lcHeaderSQL = lcHeaderSQL & If(dt.Rows(intRow)(oneColumnParentFields(intCount)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(intRow)(oneColumnParentFields(intCount)).ToString().Trim(), StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf oneColumnParentTypes(intCount) = StringTable.ReadString(95057) Then
                            lcHeaderSQL = lcHeaderSQL & LookupHandlers.FormatQuotedSegment(dt.Rows(intRow)(oneColumnParentFields(intCount)).ToString().Trim(), oneColumnParentSizes(intCount), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            lcHeaderSQL = lcHeaderSQL & StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(intRow)(oneColumnParentFields(intCount)).ToString().Trim(), oneColumnParentSizes(intCount), "") & StringTable.ReadString(827095)
                        End If
                    Next
                    lcHeaderSQL = Mid(lcHeaderSQL, 1, Len(lcHeaderSQL) - 2) & StringTable.ReadString(794957)
                End If

                'A line item of the current document
                If dt.Rows(intRow)(StringTable.ReadString(787124)).ToString().Trim() <> "" Then
                    lnCount += 1
                    dt.Rows(intRow)(StringTable.ReadString(787307)) = 100 * lnCount

                    lcLineSQL &= StringTable.ReadString(2031513)
                    For intCount = 0 To oneColumnLineItemFields.Length - 1
                        lcLineSQL = lcLineSQL & oneColumnLineItemFields(intCount).ToString().Trim() & StringTable.ReadString(798982)
                    Next
                    lcLineSQL = Mid(lcLineSQL, 1, Len(lcLineSQL) - 2) & StringTable.ReadString(928945) & lcNewDocNumber & StringTable.ReadString(928970)

                    For intCount = 0 To oneColumnLineItemFields.Length - 1
                        'fill the blank header values of the line from the open return
                        If oneColumnLineItemFields(intCount) = StringTable.ReadString(2013937) And dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "" Then
                            dt.Rows(intRow)(oneColumnLineItemFields(intCount)) = lnNewLineNumber.ToString()
                        End If
                        If oneColumnLineItemFields(intCount) = StringTable.ReadString(788158) And dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "" Then
                            dt.Rows(intRow)(oneColumnLineItemFields(intCount)) = lcNewDocNo.ToString()
                        End If
                        If oneColumnLineItemFields(intCount) = StringTable.ReadString(2014017) And dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "" Then
                            dt.Rows(intRow)(oneColumnLineItemFields(intCount)) = lcNewDocReturnType.ToString()
                        End If
                        If oneColumnLineItemFields(intCount) = StringTable.ReadString(2014002) And dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "" Then
                            dt.Rows(intRow)(oneColumnLineItemFields(intCount)) = lcNewDocRmaStatus.ToString()
                        End If
                        If oneColumnLineItemFields(intCount) = StringTable.ReadString(787107) And dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "" Then
                            dt.Rows(intRow)(oneColumnLineItemFields(intCount)) = lcNewDocCustId.ToString()
                        End If
                        If oneColumnLineItemFields(intCount) = StringTable.ReadString(786958) And dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "" Then
                            dt.Rows(intRow)(oneColumnLineItemFields(intCount)) = lcNewDocCustAddress.ToString()
                        End If

                        If oneColumnLineItemTypes(intCount) = StringTable.ReadString(107892) Then
                            lcLineSQL = lcLineSQL + LookupHandlers.FormatAmount2(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim(), StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf oneColumnLineItemTypes(intCount) = StringTable.ReadString(1160277) Then
                            lcLineSQL = lcLineSQL + StringTable.ReadString(18808) + EscapeSqlText(CStr(LookupHandlers.LookupAccountNumber(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim(), ""))) + StringTable.ReadString(827095)
                        ElseIf oneColumnLineItemTypes(intCount) = StringTable.ReadString(842010) Then
                            lcLineSQL = lcLineSQL + LookupHandlers.FormatAmount(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim(), StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf oneColumnLineItemTypes(intCount) = StringTable.ReadString(107705) Then
                            lcLineSQL = lcLineSQL & If(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim(), StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf oneColumnLineItemTypes(intCount) = StringTable.ReadString(95057) Then
                            lcLineSQL = lcLineSQL & If(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim(), oneColumnLineItemSizes(intCount), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        Else
                            lcLineSQL = lcLineSQL & StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(intRow)(oneColumnLineItemFields(intCount)).ToString().Trim(), oneColumnLineItemSizes(intCount), "") & StringTable.ReadString(827095)
                        End If
                    Next
                    lcLineSQL = Mid(lcLineSQL, 1, Len(lcLineSQL) - 2) & StringTable.ReadString(794957)
                End If
            Next

            strSQLCommand = strSQLCommand & lcHeaderSQL & lcLineSQL & lcExtraSQL
            strSQLCommand = strSQLCommand & StringTable.ReadString(2031588).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
            strSQLCommand &= StringTable.ReadString(2021525)
            strSQLCommand &= StringTable.ReadString(2021681)
            strSQLCommand &= StringTable.ReadString(2021833)
            strSQLCommand &= StringTable.ReadString(910160)

            oCom.Connection = DictionaryAddIn.Connection
            oCom.CommandType = CommandType.Text
            oCom.CommandText = StringTable.ReadString(910211)
            Dim clearedRows As Integer = oCom.ExecuteNonQuery()
            oCom.CommandText = StringTable.ReadString(910425)
            Dim setupRows As Integer = oCom.ExecuteNonQuery()

            intRow = 0

            oCom.CommandText = strSQLCommand
            oCom.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
            'Add Parameter to SQLCommand.
            oCom.Parameters.Add(StringTable.ReadString(1205857), SqlDbType.DateTime)
            oCom.Parameters(StringTable.ReadString(1205857)).Direction = ParameterDirection.Input
            oCom.Parameters(StringTable.ReadString(1205857)).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value

            'Add Parameter to SQLCommand.
            Dim paramKey As SqlParameter = oCom.Parameters.Add(StringTable.ReadString(2092642), SqlDbType.Char)
            oCom.Parameters(StringTable.ReadString(2092642)).Direction = ParameterDirection.Input
            oCom.Parameters(StringTable.ReadString(2092642)).Value = DictionaryAddIn.ServerName2

            'Add Parameter to SQLCommand.
            Dim paramResult As SqlParameter = oCom.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            oCom.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

            DictionaryAddIn.BypassTriggers = True
            Try
                oCom.ExecuteNonQuery()
                lcResult = oCom.Parameters(StringTable.ReadString(912677)).Value.ToString()
            Finally
                DictionaryAddIn.BypassTriggers = False
                oCom.CommandText = StringTable.ReadString(910211)
                Dim cleanupRows As Integer = oCom.ExecuteNonQuery()
            End Try

            If lcNewDocNo.Trim() <> "" Then
                DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value = lcNewDocNo
                DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.RunValidate()
            End If

            If lcResult.Trim() <> "" Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(2092665) & lcResult.Trim(), StringTable.ReadString(2092714), 0, 0, "", System.Drawing.Color.LimeGreen, StringTable.ReadString(12546))
                System.Windows.Forms.Clipboard.Clear()
            End If

        Catch ex As Exception
            DictionaryAddIn.ShowMessage(If(intRow <> 0, StringTable.ReadString(2092767) & Str(intRow) & StringTable.ReadString(16995), "") & ex.Message, StringTable.ReadString(2092798), 0, 16, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub

End Class
End Namespace
