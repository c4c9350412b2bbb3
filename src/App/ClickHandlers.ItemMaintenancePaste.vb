Imports System.Data.SqlClient

Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ImportPages(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmd As SqlCommand = New SqlCommand
        Dim reader As SqlDataReader ' Reader para leer los datos
        Dim strSQL As String, strSQLCheck As String, strMessage As String
        Dim intCount As Integer
        Dim dt As DataTable = New DataTable
        DictionaryAddIn.Importing = False

        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
        ElseIf Not LookupHandlers.PasteClipboardIntoTable(dt) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3024261), StringTable.ReadString(3024503), 0, 4, 16) = 6 Then
                ClipboardReporter.ShowClipboardReport()
            End If
        ElseIf DictionaryAddIn.HasErrors Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        ElseIf DictionaryAddIn.IsProcessing Then
            Dim resultBusy As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Else
            DictionaryAddIn.EnsureConnected(False)
            If DictionaryAddIn.ItemWindow.IsChanged Or DictionaryAddIn.ItemWindow.ItemNumber.Value.Trim <> "" Then
                Dim resultWindow As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3024554), StringTable.ReadString(3024621), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Else
                Try
                    Dim UCvalue As String
                    Dim i As Integer

                    Dim ArrFieldUS(75) As String
                    Dim ArrFieldType(75) As String
                    Dim ArrFieldLen(75) As Integer

                    ArrFieldUS(0) = StringTable.ReadString(787124)
                    ArrFieldUS(1) = StringTable.ReadString(915781)
                    ArrFieldUS(2) = StringTable.ReadString(2108272)
                    ArrFieldUS(3) = StringTable.ReadString(3024666)
                    ArrFieldUS(4) = StringTable.ReadString(3024683)
                    ArrFieldUS(5) = StringTable.ReadString(3024700)
                    ArrFieldUS(6) = StringTable.ReadString(2785777)
                    ArrFieldUS(7) = StringTable.ReadString(3024717)
                    ArrFieldUS(8) = StringTable.ReadString(1912094)
                    ArrFieldUS(9) = StringTable.ReadString(1912032)
                    ArrFieldUS(10) = StringTable.ReadString(3024734)
                    ArrFieldUS(11) = StringTable.ReadString(3024751)
                    ArrFieldUS(12) = StringTable.ReadString(3024758)
                    ArrFieldUS(13) = StringTable.ReadString(1053557)
                    ArrFieldUS(14) = StringTable.ReadString(2118218)
                    ArrFieldUS(15) = StringTable.ReadString(3024777)
                    ArrFieldUS(16) = StringTable.ReadString(916082)
                    ArrFieldUS(17) = StringTable.ReadString(3024818)
                    ArrFieldUS(18) = StringTable.ReadString(3024835)
                    ArrFieldUS(19) = StringTable.ReadString(3024852)
                    ArrFieldUS(20) = StringTable.ReadString(922042)
                    ArrFieldUS(21) = StringTable.ReadString(3024869)
                    ArrFieldUS(22) = StringTable.ReadString(3024886)
                    ArrFieldUS(23) = StringTable.ReadString(1053574)
                    ArrFieldUS(24) = StringTable.ReadString(3024903)
                    ArrFieldUS(25) = StringTable.ReadString(3024918)
                    ArrFieldUS(26) = StringTable.ReadString(3024939)
                    ArrFieldUS(27) = StringTable.ReadString(3024968)
                    ArrFieldUS(28) = StringTable.ReadString(3024991)
                    ArrFieldUS(29) = StringTable.ReadString(3025010)
                    ArrFieldUS(30) = StringTable.ReadString(3025029)
                    ArrFieldUS(31) = StringTable.ReadString(3025046)
                    ArrFieldUS(32) = StringTable.ReadString(3025063)
                    ArrFieldUS(33) = StringTable.ReadString(3025078)
                    ArrFieldUS(34) = StringTable.ReadString(3025099)
                    ArrFieldUS(35) = StringTable.ReadString(3025120)
                    ArrFieldUS(36) = StringTable.ReadString(3025141)
                    ArrFieldUS(37) = StringTable.ReadString(3025162)
                    ArrFieldUS(38) = StringTable.ReadString(3025183)
                    ArrFieldUS(39) = StringTable.ReadString(3025204)
                    ArrFieldUS(40) = StringTable.ReadString(3025221)
                    ArrFieldUS(41) = StringTable.ReadString(3025238)
                    ArrFieldUS(42) = StringTable.ReadString(3025255)
                    ArrFieldUS(43) = StringTable.ReadString(3025272)
                    ArrFieldUS(44) = StringTable.ReadString(3025297)
                    ArrFieldUS(45) = StringTable.ReadString(3025326)
                    ArrFieldUS(46) = StringTable.ReadString(3025355)
                    ArrFieldUS(47) = StringTable.ReadString(3025382)
                    ArrFieldUS(48) = StringTable.ReadString(3025411)
                    ArrFieldUS(49) = StringTable.ReadString(3025440)
                    ArrFieldUS(50) = StringTable.ReadString(3025469)
                    ArrFieldUS(51) = StringTable.ReadString(3025498)
                    ArrFieldUS(52) = StringTable.ReadString(3025525)
                    ArrFieldUS(53) = StringTable.ReadString(3025552)
                    ArrFieldUS(54) = StringTable.ReadString(3025579)
                    ArrFieldUS(55) = StringTable.ReadString(3025606)
                    ArrFieldUS(56) = StringTable.ReadString(3025631)
                    ArrFieldUS(57) = StringTable.ReadString(3025658)
                    ArrFieldUS(58) = StringTable.ReadString(3025685)
                    ArrFieldUS(59) = StringTable.ReadString(3025702)
                    ArrFieldUS(60) = StringTable.ReadString(1021487)
                    ArrFieldUS(61) = StringTable.ReadString(3025719)
                    ArrFieldUS(62) = StringTable.ReadString(787141)
                    ArrFieldUS(63) = StringTable.ReadString(3025760)
                    ArrFieldUS(64) = StringTable.ReadString(3025777)
                    ArrFieldUS(65) = StringTable.ReadString(3025798)
                    ArrFieldUS(66) = StringTable.ReadString(1093407)
                    ArrFieldUS(67) = StringTable.ReadString(916354)
                    ArrFieldUS(68) = StringTable.ReadString(888720)
                    ArrFieldUS(69) = StringTable.ReadString(888739)
                    ArrFieldUS(70) = StringTable.ReadString(888758)
                    ArrFieldUS(71) = StringTable.ReadString(888777)
                    ArrFieldUS(72) = StringTable.ReadString(888796)
                    ArrFieldUS(73) = StringTable.ReadString(3025823)
                    ArrFieldUS(74) = StringTable.ReadString(1142074)
                    ArrFieldUS(75) = StringTable.ReadString(113204)

                    ArrFieldType(0) = StringTable.ReadString(95057)
                    ArrFieldType(1) = StringTable.ReadString(95057)
                    ArrFieldType(2) = StringTable.ReadString(95057)
                    ArrFieldType(3) = StringTable.ReadString(95057)
                    ArrFieldType(4) = StringTable.ReadString(95057)
                    ArrFieldType(5) = StringTable.ReadString(107892)
                    ArrFieldType(6) = StringTable.ReadString(107892)
                    ArrFieldType(7) = StringTable.ReadString(107892)
                    ArrFieldType(8) = StringTable.ReadString(95057)
                    ArrFieldType(9) = StringTable.ReadString(95057)
                    ArrFieldType(10) = StringTable.ReadString(107892)
                    ArrFieldType(11) = StringTable.ReadString(95057)
                    ArrFieldType(12) = StringTable.ReadString(95057)
                    ArrFieldType(13) = StringTable.ReadString(107892)
                    ArrFieldType(14) = StringTable.ReadString(107892)
                    ArrFieldType(15) = StringTable.ReadString(107892)
                    ArrFieldType(16) = StringTable.ReadString(95057)
                    ArrFieldType(17) = StringTable.ReadString(107892)
                    ArrFieldType(18) = StringTable.ReadString(107892)
                    ArrFieldType(19) = StringTable.ReadString(107892)
                    ArrFieldType(20) = StringTable.ReadString(95057)
                    ArrFieldType(21) = StringTable.ReadString(95057)
                    ArrFieldType(22) = StringTable.ReadString(95057)
                    ArrFieldType(23) = StringTable.ReadString(107892)
                    ArrFieldType(24) = StringTable.ReadString(95057)
                    ArrFieldType(25) = StringTable.ReadString(107892)
                    ArrFieldType(26) = StringTable.ReadString(107892)
                    ArrFieldType(27) = StringTable.ReadString(107892)
                    ArrFieldType(28) = StringTable.ReadString(107892)
                    ArrFieldType(29) = StringTable.ReadString(107892)
                    ArrFieldType(30) = StringTable.ReadString(107892)
                    ArrFieldType(31) = StringTable.ReadString(107892)
                    ArrFieldType(32) = StringTable.ReadString(107892)
                    ArrFieldType(33) = StringTable.ReadString(95057)
                    ArrFieldType(34) = StringTable.ReadString(95057)
                    ArrFieldType(35) = StringTable.ReadString(95057)
                    ArrFieldType(36) = StringTable.ReadString(95057)
                    ArrFieldType(37) = StringTable.ReadString(95057)
                    ArrFieldType(38) = StringTable.ReadString(95057)
                    ArrFieldType(39) = StringTable.ReadString(107892)
                    ArrFieldType(40) = StringTable.ReadString(107892)
                    ArrFieldType(41) = StringTable.ReadString(107892)
                    ArrFieldType(42) = StringTable.ReadString(107892)
                    ArrFieldType(43) = StringTable.ReadString(95057)
                    ArrFieldType(44) = StringTable.ReadString(95057)
                    ArrFieldType(45) = StringTable.ReadString(95057)
                    ArrFieldType(46) = StringTable.ReadString(95057)
                    ArrFieldType(47) = StringTable.ReadString(95057)
                    ArrFieldType(48) = StringTable.ReadString(95057)
                    ArrFieldType(49) = StringTable.ReadString(95057)
                    ArrFieldType(50) = StringTable.ReadString(95057)
                    ArrFieldType(51) = StringTable.ReadString(95057)
                    ArrFieldType(52) = StringTable.ReadString(95057)
                    ArrFieldType(53) = StringTable.ReadString(95057)
                    ArrFieldType(54) = StringTable.ReadString(95057)
                    ArrFieldType(55) = StringTable.ReadString(95057)
                    ArrFieldType(56) = StringTable.ReadString(95057)
                    ArrFieldType(57) = StringTable.ReadString(95057)
                    ArrFieldType(58) = StringTable.ReadString(107892)
                    ArrFieldType(59) = StringTable.ReadString(95057)
                    ArrFieldType(60) = StringTable.ReadString(107892)
                    ArrFieldType(61) = StringTable.ReadString(107892)
                    ArrFieldType(62) = StringTable.ReadString(95057)
                    ArrFieldType(63) = StringTable.ReadString(107892)
                    ArrFieldType(64) = StringTable.ReadString(95057)
                    ArrFieldType(65) = StringTable.ReadString(107892)
                    ArrFieldType(66) = StringTable.ReadString(107892)
                    ArrFieldType(67) = StringTable.ReadString(107892)
                    ArrFieldType(68) = StringTable.ReadString(95057)
                    ArrFieldType(69) = StringTable.ReadString(95057)
                    ArrFieldType(70) = StringTable.ReadString(95057)
                    ArrFieldType(71) = StringTable.ReadString(95057)
                    ArrFieldType(72) = StringTable.ReadString(95057)
                    ArrFieldType(73) = StringTable.ReadString(95057)
                    ArrFieldType(74) = StringTable.ReadString(107892)
                    ArrFieldType(75) = StringTable.ReadString(95057)

                    ArrFieldLen(0) = 30
                    ArrFieldLen(1) = 100
                    ArrFieldLen(2) = 15
                    ArrFieldLen(3) = 10
                    ArrFieldLen(4) = 10
                    ArrFieldLen(5) = 2
                    ArrFieldLen(6) = 2
                    ArrFieldLen(7) = 2
                    ArrFieldLen(8) = 15
                    ArrFieldLen(9) = 10
                    ArrFieldLen(10) = 1
                    ArrFieldLen(11) = 30
                    ArrFieldLen(12) = 6
                    ArrFieldLen(13) = 2
                    ArrFieldLen(14) = 2
                    ArrFieldLen(15) = 2
                    ArrFieldLen(16) = 15
                    ArrFieldLen(17) = 21
                    ArrFieldLen(18) = 21
                    ArrFieldLen(19) = 21
                    ArrFieldLen(20) = 8000
                    ArrFieldLen(21) = 30
                    ArrFieldLen(22) = 30
                    ArrFieldLen(23) = 2
                    ArrFieldLen(24) = 10
                    ArrFieldLen(25) = 1
                    ArrFieldLen(26) = 2
                    ArrFieldLen(27) = 1
                    ArrFieldLen(28) = 2
                    ArrFieldLen(29) = 2
                    ArrFieldLen(30) = 1
                    ArrFieldLen(31) = 2
                    ArrFieldLen(32) = 2
                    ArrFieldLen(33) = 10
                    ArrFieldLen(34) = 10
                    ArrFieldLen(35) = 10
                    ArrFieldLen(36) = 10
                    ArrFieldLen(37) = 10
                    ArrFieldLen(38) = 10
                    ArrFieldLen(39) = 1
                    ArrFieldLen(40) = 1
                    ArrFieldLen(41) = 1
                    ArrFieldLen(42) = 1
                    ArrFieldLen(43) = 75
                    ArrFieldLen(44) = 75
                    ArrFieldLen(45) = 75
                    ArrFieldLen(46) = 75
                    ArrFieldLen(47) = 75
                    ArrFieldLen(48) = 75
                    ArrFieldLen(49) = 75
                    ArrFieldLen(50) = 75
                    ArrFieldLen(51) = 75
                    ArrFieldLen(52) = 75
                    ArrFieldLen(53) = 75
                    ArrFieldLen(54) = 75
                    ArrFieldLen(55) = 75
                    ArrFieldLen(56) = 75
                    ArrFieldLen(57) = 75
                    ArrFieldLen(58) = 2
                    ArrFieldLen(59) = 8
                    ArrFieldLen(60) = 1
                    ArrFieldLen(61) = 21
                    ArrFieldLen(62) = 10
                    ArrFieldLen(63) = 2
                    ArrFieldLen(64) = 10
                    ArrFieldLen(65) = 1
                    ArrFieldLen(66) = 1
                    ArrFieldLen(67) = 2
                    ArrFieldLen(68) = 50
                    ArrFieldLen(69) = 50
                    ArrFieldLen(70) = 50
                    ArrFieldLen(71) = 8000
                    ArrFieldLen(72) = 8000
                    ArrFieldLen(73) = 21
                    ArrFieldLen(74) = 1
                    ArrFieldLen(75) = 20

                    For i = 0 To dt.Columns.Count - 1
                        UCvalue = StringTable.ReadString(108849) & UCase(Replace(Replace(dt.Rows(0)(i).ToString.ToUpper.TrimEnd, StringTable.ReadString(13808), ""), StringTable.ReadString(108849), "")) & StringTable.ReadString(108849)
                        UCvalue = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(i).ToString))

                        If StringTable.ReadString(3025838).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(787124)
                        ElseIf StringTable.ReadString(3025937).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(915781)
                        ElseIf StringTable.ReadString(3026016).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(2108272)
                        ElseIf StringTable.ReadString(3026103).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024666)
                        ElseIf StringTable.ReadString(2934605).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1142074)
                        ElseIf StringTable.ReadString(3026241).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024683)
                        ElseIf StringTable.ReadString(3026340).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024700)
                        ElseIf StringTable.ReadString(3026391).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(2785777)
                        ElseIf StringTable.ReadString(3026466).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024717)
                        ElseIf StringTable.ReadString(3026553).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1912094)
                        ElseIf StringTable.ReadString(3026701).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1912032)
                        ElseIf StringTable.ReadString(3026883).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024734)
                        ElseIf StringTable.ReadString(3026986).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024751)
                        ElseIf StringTable.ReadString(3027085).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024758)
                        ElseIf StringTable.ReadString(3027184).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1053557)
                        ElseIf StringTable.ReadString(3027265).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(2118218)
                        ElseIf StringTable.ReadString(3027380).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024777)
                        ElseIf StringTable.ReadString(3027548).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(916082)
                        ElseIf StringTable.ReadString(3027754).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024818)
                        ElseIf StringTable.ReadString(3027819).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024835)
                        ElseIf StringTable.ReadString(1702424).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(922042)
                        ElseIf StringTable.ReadString(3027884).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024869)
                        ElseIf StringTable.ReadString(3027967).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024886)
                        ElseIf StringTable.ReadString(3028052).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1053574)
                        ElseIf StringTable.ReadString(3028131).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024903)
                        ElseIf StringTable.ReadString(3028178).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024918)
                        ElseIf StringTable.ReadString(3028243).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024939)
                        ElseIf StringTable.ReadString(3028322).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024968)
                        ElseIf StringTable.ReadString(3028401).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024991)
                        ElseIf StringTable.ReadString(3028464).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025010)
                        ElseIf StringTable.ReadString(3028527).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025029)
                        ElseIf StringTable.ReadString(3028612).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025046)
                        ElseIf StringTable.ReadString(3028663).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025063)
                        ElseIf StringTable.ReadString(3028708).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025078)
                        ElseIf StringTable.ReadString(3028821).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025099)
                        ElseIf StringTable.ReadString(3028934).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025120)
                        ElseIf StringTable.ReadString(3029047).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025141)
                        ElseIf StringTable.ReadString(3029160).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025162)
                        ElseIf StringTable.ReadString(3029273).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025183)
                        ElseIf StringTable.ReadString(3029386).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025204)
                        ElseIf StringTable.ReadString(3029493).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025221)
                        ElseIf StringTable.ReadString(3029592).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025238)
                        ElseIf StringTable.ReadString(3029695).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025255)
                        ElseIf StringTable.ReadString(3029802).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025272)
                        ElseIf StringTable.ReadString(3029895).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025297)
                        ElseIf StringTable.ReadString(3029996).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025326)
                        ElseIf StringTable.ReadString(3030093).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025355)
                        ElseIf StringTable.ReadString(3030170).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025382)
                        ElseIf StringTable.ReadString(3030251).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025411)
                        ElseIf StringTable.ReadString(3030326).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025440)
                        ElseIf StringTable.ReadString(3030389).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025469)
                        ElseIf StringTable.ReadString(3030460).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025498)
                        ElseIf StringTable.ReadString(3030551).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025525)
                        ElseIf StringTable.ReadString(3030618).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025552)
                        ElseIf StringTable.ReadString(3030739).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025579)
                        ElseIf StringTable.ReadString(3030832).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025606)
                        ElseIf StringTable.ReadString(3031010).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025631)
                        ElseIf StringTable.ReadString(3031093).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025658)
                        ElseIf StringTable.ReadString(3031176).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025685)
                        ElseIf StringTable.ReadString(3031303).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025702)
                        ElseIf StringTable.ReadString(3031499).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025823)
                        ElseIf StringTable.ReadString(3031825).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1021487)
                        ElseIf StringTable.ReadString(3031932).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025719)
                        ElseIf StringTable.ReadString(3032021).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(787141)
                        ElseIf StringTable.ReadString(3032110).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025760)
                        ElseIf StringTable.ReadString(3032159).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025777)
                        ElseIf StringTable.ReadString(3032188).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025798)
                        ElseIf StringTable.ReadString(3032221).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1093407)
                        ElseIf StringTable.ReadString(3032298).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(916354)
                        ElseIf StringTable.ReadString(2977766).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888720)
                        ElseIf StringTable.ReadString(2977829).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888739)
                        ElseIf StringTable.ReadString(2977892).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888758)
                        ElseIf StringTable.ReadString(2977955).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888777)
                        ElseIf StringTable.ReadString(2978018).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888796)
                        ElseIf StringTable.ReadString(2093010).Contains(UCvalue) And UCvalue.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(113204)
                        End If
                    Next

                    If dt.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Then
                        Dim resultColumn As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3032373), StringTable.ReadString(3024621), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    End If

                    For i = 0 To ArrFieldUS.Length - 1
                        If dt.Columns.IndexOf(ArrFieldUS(i)) = -1 Then
                            dt.Columns.Add(ArrFieldUS(i))
                        End If
                    Next

                    strSQL = StringTable.ReadString(890561)
                    strSQL += StringTable.ReadString(3032565)
                    strSQL += StringTable.ReadString(3032721)
                    strSQLCheck = StringTable.ReadString(3037041)

                    For xRow As Integer = 1 To dt.Rows.Count - 1
                        strSQL += StringTable.ReadString(3037223)

                        For i = 0 To ArrFieldUS.Length - 1
                            strSQL = strSQL & ArrFieldUS(i).ToString.Trim & StringTable.ReadString(798982)
                        Next
                        strSQL = Mid(strSQL, 1, Len(strSQL) - 2) & StringTable.ReadString(892211)

                        For i = 0 To ArrFieldUS.Length - 1
                            If ArrFieldUS(i) = StringTable.ReadString(787124) Then
                                strSQLCheck = strSQLCheck & StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(xRow)(ArrFieldUS(i)).ToString.Trim, ArrFieldLen(0), "") & StringTable.ReadString(794799)
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(3024700) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim
                                    Case StringTable.ReadString(3037278), StringTable.ReadString(3037309), StringTable.ReadString(3037338), StringTable.ReadString(1329089), StringTable.ReadString(1426651), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3037357), StringTable.ReadString(3037382), StringTable.ReadString(107705), StringTable.ReadString(13384)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3037391), StringTable.ReadString(3037398), StringTable.ReadString(13387)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(3037401), StringTable.ReadString(3037444), StringTable.ReadString(782620), StringTable.ReadString(782647), StringTable.ReadString(3037485), StringTable.ReadString(95048), StringTable.ReadString(13390)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13390)
                                    Case StringTable.ReadString(3037490), StringTable.ReadString(881908), StringTable.ReadString(3037507), StringTable.ReadString(95057), StringTable.ReadString(13393)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13393)
                                    Case StringTable.ReadString(3037516), StringTable.ReadString(3037533), StringTable.ReadString(3037548), StringTable.ReadString(3037557), StringTable.ReadString(95054), StringTable.ReadString(842347)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(842347)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(2785777) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim
                                    Case StringTable.ReadString(3037562), StringTable.ReadString(13378)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13378)
                                    Case StringTable.ReadString(3037569), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3037598), StringTable.ReadString(13384)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3037627), StringTable.ReadString(13387)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(3037662), StringTable.ReadString(13390)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13390)
                                    Case StringTable.ReadString(3037689), StringTable.ReadString(13393)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13393)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(3024777) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim.Replace(StringTable.ReadString(108849), "")
                                    Case StringTable.ReadString(1919832), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1919847), StringTable.ReadString(13384)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3037716), StringTable.ReadString(3037745), StringTable.ReadString(3037772), StringTable.ReadString(1919924), StringTable.ReadString(13387)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13387)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(3024717) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim.Replace(StringTable.ReadString(108849), "")
                                    Case StringTable.ReadString(1919832), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1919847), StringTable.ReadString(13384)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3037787), StringTable.ReadString(3037820), StringTable.ReadString(3037851), StringTable.ReadString(3037880), StringTable.ReadString(3037899), StringTable.ReadString(13387)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13387)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            Select Case ArrFieldUS(i)
                                Case StringTable.ReadString(3025658), StringTable.ReadString(3025552), StringTable.ReadString(3025326), StringTable.ReadString(3025498), StringTable.ReadString(3025469), StringTable.ReadString(3025440), StringTable.ReadString(3025272), StringTable.ReadString(3025297), StringTable.ReadString(3025631), StringTable.ReadString(3025382), StringTable.ReadString(3025411), StringTable.ReadString(3025355), StringTable.ReadString(3025525), StringTable.ReadString(3025579), StringTable.ReadString(3025606)
                                    dt.Rows(xRow)(ArrFieldUS(i)) = LookupHandlers.LookupAccountNumber(CStr(IIf(IsDBNull(dt.Rows(xRow)(ArrFieldUS(i))), "", dt.Rows(xRow)(ArrFieldUS(i)))), "")
                            End Select

                            If ArrFieldUS(i) = StringTable.ReadString(3025063) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim
                                    Case StringTable.ReadString(878344), StringTable.ReadString(3037916), StringTable.ReadString(107892), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1160277), StringTable.ReadString(13384)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(1461669), StringTable.ReadString(13387)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(782728), StringTable.ReadString(13390)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13390)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(1053574) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim
                                    Case StringTable.ReadString(878344), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3037929), StringTable.ReadString(3037956), StringTable.ReadString(3037969), StringTable.ReadString(3037984), StringTable.ReadString(13384)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3038013), StringTable.ReadString(1053850), StringTable.ReadString(3038034), StringTable.ReadString(3038043), StringTable.ReadString(13387)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13387)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(3025029) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim
                                    Case StringTable.ReadString(1236222), StringTable.ReadString(821403), StringTable.ReadString(1236031), StringTable.ReadString(1397242), StringTable.ReadString(3038066), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(880558), StringTable.ReadString(94529), StringTable.ReadString(107892), StringTable.ReadString(3038081), StringTable.ReadString(3038096), StringTable.ReadString(13378)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13378)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(1142074) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim
                                    Case StringTable.ReadString(821403), StringTable.ReadString(1236031), StringTable.ReadString(1397242), StringTable.ReadString(3038066), StringTable.ReadString(1142074), StringTable.ReadString(782546), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(94529), StringTable.ReadString(107892), StringTable.ReadString(3038081), StringTable.ReadString(3038096), StringTable.ReadString(1053814), StringTable.ReadString(1160277), StringTable.ReadString(13378)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13378)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldUS(i) = StringTable.ReadString(3025798) Then
                                Select Case dt.Rows(xRow)(ArrFieldUS(i)).ToString.ToUpper.Trim
                                    Case StringTable.ReadString(821403), StringTable.ReadString(1236031), StringTable.ReadString(13381)
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(94529), StringTable.ReadString(107892), StringTable.ReadString(13378), ""
                                        dt.Rows(xRow)(ArrFieldUS(i)) = StringTable.ReadString(13378)
                                    Case Else
                                        dt.Rows(xRow)(ArrFieldUS(i)) = ""
                                End Select
                            End If

                            If ArrFieldType(i) = StringTable.ReadString(107892) Then
                                strSQL = strSQL + LookupHandlers.FormatAmount2(dt.Rows(xRow)(ArrFieldUS(i)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                            ElseIf ArrFieldType(i) = StringTable.ReadString(107705) Then
                                strSQL = strSQL & If(dt.Rows(xRow)(ArrFieldUS(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dt.Rows(xRow)(ArrFieldUS(i)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                            ElseIf ArrFieldType(i) = StringTable.ReadString(95057) Then
                                strSQL = strSQL & LookupHandlers.FormatQuotedSegment(dt.Rows(xRow)(ArrFieldUS(i)).ToString.Trim, ArrFieldLen(i), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                            Else
                                strSQL = strSQL & If(dt.Rows(xRow)(ArrFieldUS(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(xRow)(ArrFieldUS(i)).ToString.Trim, ArrFieldLen(i), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                            End If
                        Next

                        strSQL = Mid(strSQL, 1, Len(strSQL) - 2) & StringTable.ReadString(794957)
                    Next

                    strSQL = strSQL & StringTable.ReadString(3038115).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                    strSQL += StringTable.ReadString(3094349)
                    strSQL += StringTable.ReadString(910160)

                    If Right(strSQLCheck.Trim, 1) = StringTable.ReadString(96368) Then
                        strSQLCheck = strSQLCheck.Substring(0, strSQLCheck.Length - 1)
                    End If
                    strSQLCheck += StringTable.ReadString(12139)

                    DictionaryAddIn.EnsureConnected(False)
                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strSQLCheck
                    reader = cmd.ExecuteReader()

                    strMessage = StringTable.ReadString(92492)
                    intCount = 0
                    While reader.Read()
                        If intCount < 5 Then
                            strMessage = strMessage & reader(0).ToString & StringTable.ReadString(96495) & reader(1).ToString & StringTable.ReadString(16995)
                        End If
                        If intCount = 5 Then
                            strMessage += StringTable.ReadString(2975935)
                        End If
                        intCount += 1
                    End While
                    reader.Close()

                    If intCount > 0 Then
                        If MessageBox.Show(StringTable.ReadString(3094503) & intCount.ToString & StringTable.ReadString(2976242) & strMessage & StringTable.ReadString(852650), StringTable.ReadString(3094769), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If

                    cmd.CommandText = StringTable.ReadString(910211)
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = StringTable.ReadString(910425)
                    Dim rowsDeleted As Integer = cmd.ExecuteNonQuery()

                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandType = CommandType.Text
                    DictionaryAddIn.BypassTriggers = True
                    cmd.CommandText = strSQL
                    cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    Dim resultText As String
                    Try
                        Dim rowsInserted As Integer = cmd.ExecuteNonQuery()
                        resultText = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        cmd.CommandText = StringTable.ReadString(910211)
                        cmd.ExecuteNonQuery()
                    End Try

                    DictionaryAddIn.ShowMessage(resultText.Trim, StringTable.ReadString(3094822), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                    Clipboard.Clear()

                Catch ex As Exception
                    DictionaryAddIn.BypassTriggers = False
                    Dim result As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3024503), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                End Try
            End If
        End If
    End Sub

End Class
End Namespace
