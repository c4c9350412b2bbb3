Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub PasteCashReceipts(sender As Object, e As EventArgs)

            Dim cmd As New SqlClient.SqlCommand

            Dim lsSQL As String = ""
            Dim ldtExcel As New DataTable

            Dim lsVendorType As String
            Dim lsResult As String
            Dim lsDocumentNumber As String = ""

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(ldtExcel) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1391879), StringTable.ReadString(1392121), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyShortReport2()
                End If
            ElseIf DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf CType(DictionaryAddIn.wnDexWindow, WindowProxy).IsChanged Then
                Dim lpResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1392166), StringTable.ReadString(1392235), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Else
                Dim lpHeaderRow As Integer
                Dim laArray() As String = New String(34) {}
                Dim laTypeColumn() As Integer = New Integer(34) {}
                Dim laTypeText() As String = New String(34) {}

                laArray(0) = StringTable.ReadString(787107)
                laArray(1) = StringTable.ReadString(787392)
                laArray(2) = StringTable.ReadString(1154591)
                laArray(3) = StringTable.ReadString(1392274)
                laArray(4) = StringTable.ReadString(1392291)
                laArray(5) = StringTable.ReadString(787492)
                laArray(6) = StringTable.ReadString(1392308)
                laArray(7) = StringTable.ReadString(787024)
                laArray(8) = StringTable.ReadString(1319661)
                laArray(9) = StringTable.ReadString(1392325)
                laArray(10) = StringTable.ReadString(1392342)
                laArray(11) = StringTable.ReadString(1319933)
                laArray(12) = StringTable.ReadString(1319982)
                laArray(13) = StringTable.ReadString(787761)
                laArray(14) = StringTable.ReadString(1320041)
                laArray(15) = StringTable.ReadString(1320058)
                laArray(16) = StringTable.ReadString(916379)
                laArray(17) = StringTable.ReadString(1320075)
                laArray(18) = StringTable.ReadString(1320092)
                laArray(19) = StringTable.ReadString(1320109)
                laArray(20) = StringTable.ReadString(1320126)
                laArray(21) = StringTable.ReadString(1320143)
                laArray(22) = StringTable.ReadString(1320160)
                laArray(23) = StringTable.ReadString(1320177)
                laArray(24) = StringTable.ReadString(1320194)
                laArray(25) = StringTable.ReadString(1320211)
                laArray(26) = StringTable.ReadString(1320228)
                laArray(27) = StringTable.ReadString(1320245)
                laArray(28) = StringTable.ReadString(1320290)
                laArray(29) = StringTable.ReadString(916354)
                laArray(30) = StringTable.ReadString(888720)
                laArray(31) = StringTable.ReadString(888739)
                laArray(32) = StringTable.ReadString(888758)
                laArray(33) = StringTable.ReadString(888777)
                laArray(34) = StringTable.ReadString(888796)

                laTypeText(0) = StringTable.ReadString(95057)
                laTypeText(1) = StringTable.ReadString(95057)
                laTypeText(2) = StringTable.ReadString(107705)
                laTypeText(3) = StringTable.ReadString(107892)
                laTypeText(4) = StringTable.ReadString(107705)
                laTypeText(5) = StringTable.ReadString(95057)
                laTypeText(6) = StringTable.ReadString(107892)
                laTypeText(7) = StringTable.ReadString(95057)
                laTypeText(8) = StringTable.ReadString(95057)
                laTypeText(9) = StringTable.ReadString(95057)
                laTypeText(10) = StringTable.ReadString(95057)
                laTypeText(11) = StringTable.ReadString(95057)
                laTypeText(12) = StringTable.ReadString(95057)
                laTypeText(13) = StringTable.ReadString(95057)
                laTypeText(14) = StringTable.ReadString(107892)
                laTypeText(15) = StringTable.ReadString(95057)
                laTypeText(16) = StringTable.ReadString(107705)
                laTypeText(17) = StringTable.ReadString(107705)
                laTypeText(18) = StringTable.ReadString(95057)
                laTypeText(19) = StringTable.ReadString(95057)
                laTypeText(20) = StringTable.ReadString(107892)
                laTypeText(21) = StringTable.ReadString(107892)
                laTypeText(22) = StringTable.ReadString(107892)
                laTypeText(23) = StringTable.ReadString(107892)
                laTypeText(24) = StringTable.ReadString(107892)
                laTypeText(25) = StringTable.ReadString(107892)
                laTypeText(26) = StringTable.ReadString(107892)
                laTypeText(27) = StringTable.ReadString(107705)
                laTypeText(28) = StringTable.ReadString(107892)
                laTypeText(29) = StringTable.ReadString(107892)
                laTypeText(30) = StringTable.ReadString(95057)
                laTypeText(31) = StringTable.ReadString(95057)
                laTypeText(32) = StringTable.ReadString(95057)
                laTypeText(33) = StringTable.ReadString(95057)
                laTypeText(34) = StringTable.ReadString(95057)

                laTypeColumn(0) = 15
                laTypeColumn(1) = 20
                laTypeColumn(2) = 16
                laTypeColumn(3) = 21
                laTypeColumn(4) = 16
                laTypeColumn(5) = 15
                laTypeColumn(6) = 2
                laTypeColumn(7) = 15
                laTypeColumn(8) = 20
                laTypeColumn(9) = 15
                laTypeColumn(10) = 30
                laTypeColumn(11) = 15
                laTypeColumn(12) = 15
                laTypeColumn(13) = 15
                laTypeColumn(14) = 21
                laTypeColumn(15) = 15
                laTypeColumn(16) = 16
                laTypeColumn(17) = 16
                laTypeColumn(18) = 30
                laTypeColumn(19) = 50
                laTypeColumn(20) = 2
                laTypeColumn(21) = 2
                laTypeColumn(22) = 21
                laTypeColumn(23) = 2
                laTypeColumn(24) = 2
                laTypeColumn(25) = 2
                laTypeColumn(26) = 2
                laTypeColumn(27) = 16
                laTypeColumn(28) = 2
                laTypeColumn(29) = 2
                laTypeColumn(30) = 50
                laTypeColumn(31) = 50
                laTypeColumn(32) = 50
                laTypeColumn(33) = 8000
                laTypeColumn(34) = 8000

                Dim laArreglo(9) As String
                Dim laCategoryMaster(9) As String

                laArreglo(0) = StringTable.ReadString(787392)
                laArreglo(1) = StringTable.ReadString(1320334)
                laArreglo(2) = StringTable.ReadString(106183)
                laArreglo(3) = StringTable.ReadString(1320351)
                laArreglo(4) = StringTable.ReadString(1320364)
                laArreglo(5) = StringTable.ReadString(888720)
                laArreglo(6) = StringTable.ReadString(888739)
                laArreglo(7) = StringTable.ReadString(888758)
                laArreglo(8) = StringTable.ReadString(888777)
                laArreglo(9) = StringTable.ReadString(888796)

                laCategoryMaster(0) = StringTable.ReadString(95057)
                laCategoryMaster(1) = StringTable.ReadString(107892)
                laCategoryMaster(2) = StringTable.ReadString(95057)
                laCategoryMaster(3) = StringTable.ReadString(107892)
                laCategoryMaster(4) = StringTable.ReadString(95057)
                laCategoryMaster(5) = StringTable.ReadString(95057)
                laCategoryMaster(6) = StringTable.ReadString(95057)
                laCategoryMaster(7) = StringTable.ReadString(95057)
                laCategoryMaster(8) = StringTable.ReadString(95057)
                laCategoryMaster(9) = StringTable.ReadString(95057)

                Dim lsIndex As String

                For i As Integer = 0 To ldtExcel.Columns.Count - 1

                    lsVendorType = LookupHandlers.ExtractAlphanumericToken(ldtExcel.Rows(0).Item(i).ToString)

                    If StringTable.ReadString(1392359).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(787107)
                    ElseIf StringTable.ReadString(1392456).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(787392)
                    ElseIf StringTable.ReadString(1154850).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1154591)
                    ElseIf StringTable.ReadString(1392535).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1392274)
                    ElseIf StringTable.ReadString(1392642).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1392291)
                    ElseIf StringTable.ReadString(918233).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(787492)
                    ElseIf StringTable.ReadString(1392731).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1392308)
                    ElseIf StringTable.ReadString(1392818).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(787024)
                    ElseIf StringTable.ReadString(1392887).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1319661)
                    ElseIf StringTable.ReadString(1393081).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1392325)
                    ElseIf StringTable.ReadString(1393130).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1392342)
                    ElseIf StringTable.ReadString(1393223).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1319933)
                    ElseIf StringTable.ReadString(1393276).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1319982)
                    ElseIf StringTable.ReadString(921003).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(787761)
                    ElseIf StringTable.ReadString(1393355).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320041)
                    ElseIf StringTable.ReadString(1393404).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320058)
                    ElseIf StringTable.ReadString(1156828).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(916379)
                    ElseIf StringTable.ReadString(1393449).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320075)
                    ElseIf StringTable.ReadString(1393498).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320092)
                    ElseIf StringTable.ReadString(1393565).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320109)
                    ElseIf StringTable.ReadString(1393626).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320126)
                    ElseIf StringTable.ReadString(1393679).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320143)
                    ElseIf StringTable.ReadString(1393774).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320160)
                    ElseIf StringTable.ReadString(1393823).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320177)
                    ElseIf StringTable.ReadString(1393892).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320194)
                    ElseIf StringTable.ReadString(1393959).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320211)
                    ElseIf StringTable.ReadString(1394022).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320228)
                    ElseIf StringTable.ReadString(1394067).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320245)
                    ElseIf StringTable.ReadString(1394096).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320290)
                    ElseIf StringTable.ReadString(1323015).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(1320311)
                    ElseIf StringTable.ReadString(921327).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(1157050).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(1157141).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(1157232).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(1157323).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(1157414).Contains(lsVendorType) And lsVendorType.Length > 2 Then
                        ldtExcel.Columns(i).ColumnName = StringTable.ReadString(888796)
                    End If

                Next

                For x As Integer = 7 To laArray.Length - 1
                    If ldtExcel.Columns.IndexOf(laArray(x)) = -1 Then
                        Dim ldColumn As DataColumn = ldtExcel.Columns.Add(laArray(x))
                    End If
                Next

                If ldtExcel.Columns.IndexOf(StringTable.ReadString(787107)) = -1 Or
                   ldtExcel.Columns.IndexOf(StringTable.ReadString(787392)) = -1 Or
                   ldtExcel.Columns.IndexOf(StringTable.ReadString(1154591)) = -1 Or
                   ldtExcel.Columns.IndexOf(StringTable.ReadString(1392274)) = -1 Or
                   ldtExcel.Columns.IndexOf(StringTable.ReadString(1392291)) = -1 Or
                   ldtExcel.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Or
                   ldtExcel.Columns.IndexOf(StringTable.ReadString(1392308)) = -1 Then

                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1323380), StringTable.ReadString(1319155), 0, 16, "", Nothing, StringTable.ReadString(12546))

                Else

                    Try

                        lsSQL = StringTable.ReadString(890561)
                        lsSQL += StringTable.ReadString(1394163)
                        lsSQL += StringTable.ReadString(1394339)
                        lsSQL += StringTable.ReadString(1394497)
                        lsSQL += StringTable.ReadString(1396393)

                        Dim lsValor As String = ""
                        Dim lbAccount, lbDistType, lbAmount As Boolean
                        Dim lsAccount As String
                        Dim lpDistType As Integer
                        Dim ldAmount1, ldAmount2, ldAmount3 As Decimal
                        Dim lsReference As String
                        Dim lsOption As String

                        For lpRow As Integer = 1 To ldtExcel.Rows.Count - 1

                            If Not (ldtExcel.Rows(lpRow).Item(StringTable.ReadString(787492)).ToString.Trim = "" And ldtExcel.Rows(lpRow).Item(StringTable.ReadString(787107)).ToString.Trim = "") Then

                                lsDocumentNumber = ldtExcel.Rows(lpRow).Item(StringTable.ReadString(787392)).ToString.Trim

                                lsSQL += StringTable.ReadString(1397151)

                                For lpCol As Integer = 0 To laArray.Length - 1
                                    lsSQL = lsSQL & laArray(lpCol).ToString.Trim & StringTable.ReadString(798982)
                                Next

                                lsSQL = Mid(lsSQL, 1, Len(lsSQL) - 2) & StringTable.ReadString(928945) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(lpRow))), 8) & StringTable.ReadString(794799)

                                For lpCol As Integer = 0 To laArray.Length - 1

                                    If laTypeText(lpCol) = StringTable.ReadString(107892) Then
                                        lsValor = LookupHandlers.FormatAmount2(ldtExcel.Rows(lpRow).Item(laArray(lpCol)).ToString.Trim, StringTable.ReadString(13378), 2)
                                    ElseIf laTypeText(lpCol) = StringTable.ReadString(107705) Then
                                        If ldtExcel.Rows(lpRow).Item(laArray(lpCol)).ToString.Trim = "" Then
                                            lsValor = StringTable.ReadString(1025913)
                                        Else
                                            lsValor = StringTable.ReadString(928979) & LookupHandlers.FormatDate(ldtExcel.Rows(lpRow).Item(laArray(lpCol)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)
                                        End If
                                    Else
                                        lsValor = LookupHandlers.ExtractLeadingSegment(ldtExcel.Rows(lpRow).Item(laArray(lpCol)).ToString.Trim, laTypeColumn(lpCol), "")
                                    End If

                                    If laArray(lpCol) = StringTable.ReadString(1392308) Then
                                        lsOption = UCase(Replace(Replace(lsValor, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Select Case lsOption
                                            Case StringTable.ReadString(1397242), StringTable.ReadString(1397253), StringTable.ReadString(13378)
                                                lsValor = StringTable.ReadString(13378)
                                            Case StringTable.ReadString(1329026), StringTable.ReadString(13381)
                                                lsValor = StringTable.ReadString(13381)
                                            Case StringTable.ReadString(782715), StringTable.ReadString(870846), StringTable.ReadString(1397260), StringTable.ReadString(1397281), StringTable.ReadString(13384)
                                                lsValor = StringTable.ReadString(13384)
                                        End Select
                                    End If

                                    If laTypeText(lpCol) = StringTable.ReadString(107892) Then
                                        lsSQL = lsSQL & lsValor & StringTable.ReadString(798982)
                                    ElseIf laTypeText(lpCol) = StringTable.ReadString(107705) Then
                                        lsSQL = lsSQL & lsValor & StringTable.ReadString(798982)
                                    Else
                                        lsSQL = lsSQL & StringTable.ReadString(18808) & lsValor.Replace("'", "''") & StringTable.ReadString(827095)
                                    End If

                                Next

                                lsSQL = Mid(lsSQL, 1, Len(lsSQL) - 2) & StringTable.ReadString(794957)

                            End If

                        Next

                        lbAccount = False
                        lbDistType = False
                        lbAmount = False
                        lsAccount = ""
                        lpDistType = 0
                        ldAmount1 = 0
                        ldAmount2 = 0
                        ldAmount3 = 0
                        lsReference = ""
                        lpHeaderRow = 1

                        For lpRow As Integer = 1 To ldtExcel.Rows.Count - 1

                            If Not (ldtExcel.Rows(lpRow).Item(StringTable.ReadString(787492)).ToString.Trim = "" And ldtExcel.Rows(lpRow).Item(StringTable.ReadString(787107)).ToString.Trim = "") Then
                                lpHeaderRow = lpRow
                            End If

                            For lpDist As Integer = 1 To 100

                                lsIndex = RTrim(LTrim(Str(lpDist)))

                                lbAccount = False
                                lbDistType = False
                                lbAmount = False
                                lsAccount = ""
                                ldAmount1 = 0
                                ldAmount2 = 0
                                ldAmount3 = 0
                                lsReference = ""

                                For lpCol As Integer = 0 To ldtExcel.Columns.Count - 1
                                    If HeaderHasIndex(ldtExcel.Rows(0).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), ""), StringTable.ReadString(1328904) & lsIndex) Then
                                        If ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            lbAccount = True
                                            lsAccount = LookupHandlers.LookupAccountNumber(ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), ""), "")
                                        End If
                                    End If
                                Next

                                For lpCol As Integer = 0 To ldtExcel.Columns.Count - 1
                                    If HeaderHasIndex(ldtExcel.Rows(0).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), ""), StringTable.ReadString(1328966) & lsIndex) Then
                                        If ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            lbDistType = True
                                            If Not IsNumeric(ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")) Then
                                                Dim lsDistValue As String = ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")
                                                Select Case lsDistValue
                                                    Case StringTable.ReadString(1329026), StringTable.ReadString(13381)
                                                        lpDistType = 1
                                                    Case StringTable.ReadString(1329035), StringTable.ReadString(13384)
                                                        lpDistType = 2
                                                    Case StringTable.ReadString(1329046), StringTable.ReadString(13387)
                                                        lpDistType = 3
                                                    Case StringTable.ReadString(1329055), StringTable.ReadString(13390)
                                                        lpDistType = 4
                                                    Case StringTable.ReadString(1126425), StringTable.ReadString(13393)
                                                        lpDistType = 5
                                                    Case StringTable.ReadString(1329066), StringTable.ReadString(842347)
                                                        lpDistType = 6
                                                    Case StringTable.ReadString(1329073), StringTable.ReadString(1100630)
                                                        lpDistType = 7
                                                    Case StringTable.ReadString(1329078), StringTable.ReadString(1100653)
                                                        lpDistType = 8
                                                    Case StringTable.ReadString(1329089), StringTable.ReadString(1100682)
                                                        lpDistType = 9
                                                    Case StringTable.ReadString(1329100), StringTable.ReadString(1100707)
                                                        lpDistType = 10
                                                    Case StringTable.ReadString(1329111), StringTable.ReadString(1100736)
                                                        lpDistType = 11
                                                    Case StringTable.ReadString(782647), StringTable.ReadString(1100758)
                                                        lpDistType = 12
                                                    Case StringTable.ReadString(1329126), StringTable.ReadString(1329137)
                                                        lpDistType = 13
                                                    Case StringTable.ReadString(1329142), StringTable.ReadString(1329151)
                                                        lpDistType = 14
                                                    Case StringTable.ReadString(782539), StringTable.ReadString(1329156)
                                                        lpDistType = 15
                                                    Case StringTable.ReadString(1329161), StringTable.ReadString(1329172)
                                                        lpDistType = 16
                                                    Case StringTable.ReadString(782669), StringTable.ReadString(1329177)
                                                        lpDistType = 17
                                                    Case StringTable.ReadString(1329182), StringTable.ReadString(1329195)
                                                        lpDistType = 18
                                                    Case StringTable.ReadString(1329200), StringTable.ReadString(1329213)
                                                        lpDistType = 19
                                                    Case StringTable.ReadString(881908), StringTable.ReadString(16902)
                                                        lpDistType = 20
                                                    Case StringTable.ReadString(1329218), StringTable.ReadString(1329233)
                                                        lpDistType = 21
                                                    Case StringTable.ReadString(1329238), StringTable.ReadString(1329253)
                                                        lpDistType = 22
                                                    Case StringTable.ReadString(1329258), StringTable.ReadString(1329273)
                                                        lpDistType = 23
                                                    Case StringTable.ReadString(1329278), StringTable.ReadString(1329293)
                                                        lpDistType = 24
                                                    Case Else
                                                        lpDistType = CInt(Val(ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")))
                                                End Select
                                            Else
                                                lpDistType = CInt(Val(ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "")))
                                            End If
                                        End If
                                    End If
                                Next

                                For lpCol As Integer = 0 To ldtExcel.Columns.Count - 1
                                    If HeaderHasIndex(ldtExcel.Rows(0).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), ""), StringTable.ReadString(1329298) & lsIndex) Then
                                        If ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            lbAmount = True
                                            ldAmount1 = CDec(Val(LookupHandlers.FormatAmount2(ldtExcel.Rows(lpRow).Item(lpCol).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If HeaderHasIndex(ldtExcel.Rows(0).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), ""), StringTable.ReadString(1329338) & lsIndex) Then
                                        If ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            lbAmount = True
                                            ldAmount2 = CDec(Val(LookupHandlers.FormatAmount2(ldtExcel.Rows(lpRow).Item(lpCol).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If HeaderHasIndex(ldtExcel.Rows(0).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), ""), StringTable.ReadString(1329376) & lsIndex) Then
                                        If ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            lbAmount = True
                                            ldAmount3 = CDec(Val(LookupHandlers.FormatAmount2(ldtExcel.Rows(lpRow).Item(lpCol).ToString, StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                Next

                                For lpCol As Integer = 0 To ldtExcel.Columns.Count - 1
                                    If HeaderHasIndex(ldtExcel.Rows(0).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), ""), StringTable.ReadString(1329418) & lsIndex) Then
                                        If ldtExcel.Rows(lpRow).Item(lpCol).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim <> "" Then
                                            lsReference = ldtExcel.Rows(lpRow).Item(lpCol).ToString
                                        End If
                                    End If
                                Next

                                If lbAccount And lbDistType And lbAmount Then
                                    lsSQL = lsSQL & StringTable.ReadString(1397286) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(lpHeaderRow))), 8) & StringTable.ReadString(794799)
                                    lsSQL = lsSQL + lpDistType.ToString + StringTable.ReadString(807734) + LookupHandlers.LookupAccountNumber(lsAccount.Trim, "").Replace("'", "''") + StringTable.ReadString(794799) + LookupHandlers.FormatAmount2(Str(ldAmount1), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) + LookupHandlers.FormatAmount2(Str(ldAmount2), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) + LookupHandlers.FormatAmount2(Str(ldAmount3), StringTable.ReadString(13378), 2) + StringTable.ReadString(807734) + LookupHandlers.ExtractLeadingSegment(lsReference.Trim, 30, "").Replace("'", "''") + StringTable.ReadString(39364)
                                End If

                            Next

                            lsSQL = Mid(lsSQL, 1, Len(lsSQL) - 2) & StringTable.ReadString(794957)

                        Next

                        lsSQL = lsSQL & StringTable.ReadString(1397498).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                        lsSQL += StringTable.ReadString(1423332)
                        lsSQL += StringTable.ReadString(1394339)
                        lsSQL += StringTable.ReadString(1052672)

                        DictionaryAddIn.EnsureConnected(False)

                        cmd.Connection = DictionaryAddIn.Connection
                        cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                        cmd.CommandType = CommandType.Text

                        cmd.CommandText = StringTable.ReadString(910211)
                        cmd.ExecuteNonQuery()

                        cmd.CommandText = StringTable.ReadString(910425)
                        Dim n_records As Integer = cmd.ExecuteNonQuery()

                        cmd.CommandText = lsSQL
                        cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                        cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                        DictionaryAddIn.BypassTriggers = True
                        Dim result As Integer
                        Try
                            result = cmd.ExecuteNonQuery()
                            lsResult = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                        Finally
                            DictionaryAddIn.BypassTriggers = False
                            cmd.CommandText = StringTable.ReadString(910211)
                            cmd.ExecuteNonQuery()
                        End Try

                        DictionaryAddIn.ShowMessage(StringTable.ReadString(1423506) & lsResult.Trim, StringTable.ReadString(1423589), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                        System.Windows.Forms.Clipboard.Clear()

                    Catch ex As Exception
                        Dim lpResult As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1423650), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    End Try

                End If

            End If

        End Sub

        Private Shared Function HeaderHasIndex(header As String, token As String) As Boolean
            Dim lpPos As Integer = header.IndexOf(token, StringComparison.Ordinal)
            While lpPos >= 0
                Dim lpNext As Integer = lpPos + token.Length
                If lpNext >= header.Length OrElse Not Char.IsDigit(header(lpNext)) Then Return True
                lpPos = header.IndexOf(token, lpPos + 1, StringComparison.Ordinal)
            End While
            Return False
        End Function

    End Class
End Namespace
