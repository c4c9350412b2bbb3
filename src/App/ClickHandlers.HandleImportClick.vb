Imports System.Data.SqlClient
Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub HandleImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim command As New SqlCommand
        Dim cSQLString, insertHeader As String
        Dim rowsAffected As Integer
        Dim dtExcel As New DataTable
        Dim TempColumn As String
        Dim Col_DataType() As String
        Dim Col_Length() As Integer


        If Not DictionaryAddIn.FlagBit1 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(887872), StringTable.ReadString(782930), 0, 0, "0", Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(dtExcel) Then

            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(2785063), StringTable.ReadString(2785323), 0, 4, 16) = 6 Then
                ClipboardReporter.CopyVersionInfoToClipboard()
                Exit Sub
            End If

        Else

            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            If DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            Call DictionaryAddIn.EnsureConnected(False)

            '================ CHECK FOR CHANGES ON WINDOWS WHICH WOULD BE LOST ON REFRESH ==================
            If DictionaryAddIn.CurrentWindow.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(2785396), StringTable.ReadString(2785481), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            Try

                Dim ColumnName As String()

                ColumnName = {
                    StringTable.ReadString(787509),
                    StringTable.ReadString(2785534),
                    StringTable.ReadString(2785579),
                    StringTable.ReadString(2094095),
                    StringTable.ReadString(1154591),
                    StringTable.ReadString(2611255),
                    StringTable.ReadString(2611352),
                    StringTable.ReadString(2094335),
                    StringTable.ReadString(2610510),
                    StringTable.ReadString(1982928),
                    StringTable.ReadString(1092845),
                    StringTable.ReadString(1092862),
                    StringTable.ReadString(1092879),
                    StringTable.ReadString(1092896),
                    StringTable.ReadString(883893),
                    StringTable.ReadString(1446360),
                    StringTable.ReadString(2610527),
                    StringTable.ReadString(1092912),
                    StringTable.ReadString(1446388),
                    StringTable.ReadString(1446401),
                    StringTable.ReadString(1446414),
                    StringTable.ReadString(1446427),
                    StringTable.ReadString(1319342),
                    StringTable.ReadString(2785614),
                    StringTable.ReadString(2785631),
                    StringTable.ReadString(2785646),
                    StringTable.ReadString(2785663),
                    StringTable.ReadString(2785674),
                    StringTable.ReadString(1093268),
                    StringTable.ReadString(1093285),
                    StringTable.ReadString(787124),
                    StringTable.ReadString(915781),
                    StringTable.ReadString(787192),
                    StringTable.ReadString(915923),
                    StringTable.ReadString(915880),
                    StringTable.ReadString(787141),
                    StringTable.ReadString(2785703),
                    StringTable.ReadString(915889),
                    StringTable.ReadString(915906),
                    StringTable.ReadString(2785720),
                    StringTable.ReadString(2611502),
                    StringTable.ReadString(2785737),
                    StringTable.ReadString(2785762),
                    StringTable.ReadString(787761),
                    StringTable.ReadString(2785777),
                    StringTable.ReadString(786958),
                    StringTable.ReadString(2611806),
                    StringTable.ReadString(2611831),
                    StringTable.ReadString(2611854),
                    StringTable.ReadString(2611879),
                    StringTable.ReadString(2611904),
                    StringTable.ReadString(2611929),
                    StringTable.ReadString(2611946),
                    StringTable.ReadString(2611965),
                    StringTable.ReadString(2612007),
                    StringTable.ReadString(2612030),
                    StringTable.ReadString(2612051),
                    StringTable.ReadString(2612072),
                    StringTable.ReadString(2612093),
                    StringTable.ReadString(2611667),
                    StringTable.ReadString(2785794),
                    StringTable.ReadString(2785817),
                    StringTable.ReadString(917812),
                    StringTable.ReadString(2785842),
                    StringTable.ReadString(2611369),
                    StringTable.ReadString(2785867),
                    StringTable.ReadString(2785892),
                    StringTable.ReadString(916276),
                    StringTable.ReadString(916291)
                }

                Col_DataType = {
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107705),
                    StringTable.ReadString(107705),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107705),
                    StringTable.ReadString(107705),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107705),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(107892),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057),
                    StringTable.ReadString(95057)
                }


                Col_Length = {
                    17,
                    61,
                    5,
                    15,
                    8,
                    8,
                    21,
                    15,
                    65,
                    61,
                    61,
                    61,
                    61,
                    35,
                    29,
                    11,
                    7,
                    61,
                    21,
                    21,
                    21,
                    21,
                    21,
                    8,
                    8,
                    15,
                    5,
                    255,
                    21,
                    21,
                    31,
                    101,
                    15,
                    5,
                    9,
                    11,
                    21,
                    21,
                    21,
                    21,
                    -1,
                    21,
                    10,
                    15,
                    5,
                    15,
                    65,
                    61,
                    61,
                    61,
                    61,
                    35,
                    29,
                    11,
                    61,
                    21,
                    21,
                    21,
                    21,
                    15,
                    21,
                    21,
                    21,
                    21,
                    15,
                    21,
                    21,
                    15,
                    15
                }


                For c As Integer = 0 To dtExcel.Columns.Count - 1

                    TempColumn = dtExcel.Rows(0)(c).ToString
                    TempColumn = LookupHandlers.ExtractAlphanumericToken(TempColumn)

                    If StringTable.ReadString(2785917).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(787509)
                    ElseIf StringTable.ReadString(2786004).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785534)
                    ElseIf StringTable.ReadString(2786099).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785579)
                    ElseIf StringTable.ReadString(2614855).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2094095)
                    ElseIf StringTable.ReadString(1822786).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1154591)
                    ElseIf StringTable.ReadString(2616250).Contains(TempColumn) And TempColumn.Length > 2 And dtExcel.Columns.IndexOf(StringTable.ReadString(2611255)) = -1 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611255)
                    ElseIf StringTable.ReadString(2786174).Contains(TempColumn) And TempColumn.Length > 2 And dtExcel.Columns.IndexOf(StringTable.ReadString(2611352)) = -1 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611352)
                    ElseIf StringTable.ReadString(2786219).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2094335)
                    ElseIf StringTable.ReadString(2786290).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2610510)
                    ElseIf StringTable.ReadString(2786337).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1982928)
                    ElseIf StringTable.ReadString(2786374).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1092845)
                    ElseIf StringTable.ReadString(2786415).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1092862)
                    ElseIf StringTable.ReadString(2786456).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1092879)
                    ElseIf StringTable.ReadString(2786497).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1092896)
                    ElseIf StringTable.ReadString(2786524).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(883893)
                    ElseIf StringTable.ReadString(2786553).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1446360)
                    ElseIf StringTable.ReadString(2786590).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2610527)
                    ElseIf StringTable.ReadString(2786631).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1092912)
                    ElseIf StringTable.ReadString(2786668).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1446388)
                    ElseIf StringTable.ReadString(2786701).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1446401)
                    ElseIf StringTable.ReadString(2786734).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1446414)
                    ElseIf StringTable.ReadString(2786767).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1446427)
                    ElseIf StringTable.ReadString(2786794).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1319342)
                    ElseIf StringTable.ReadString(2786845).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785674)
                    ElseIf StringTable.ReadString(2786908).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1093268)
                    ElseIf StringTable.ReadString(1096645).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(1093285)
                    ElseIf StringTable.ReadString(2786957).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(2787030).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(915781)
                    ElseIf StringTable.ReadString(1552479).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(787192)
                    ElseIf StringTable.ReadString(2787123).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(915923)
                    ElseIf StringTable.ReadString(2787182).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(915880)
                    ElseIf StringTable.ReadString(2787205).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(787141)
                    ElseIf StringTable.ReadString(2787252).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785703)
                    ElseIf StringTable.ReadString(2787295).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2787366)
                    ElseIf StringTable.ReadString(2018643).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(915889)
                    ElseIf StringTable.ReadString(2787399).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2787460)
                    ElseIf StringTable.ReadString(2787477).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2787524)
                    ElseIf StringTable.ReadString(2787549).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2787618)
                    ElseIf StringTable.ReadString(2616250).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611502)
                    ElseIf StringTable.ReadString(2786174).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785737)
                    ElseIf StringTable.ReadString(2787643).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2787696)
                    ElseIf StringTable.ReadString(1822982).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(787761)
                    ElseIf StringTable.ReadString(2787719).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2787788)
                    ElseIf StringTable.ReadString(2787813).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2787846)
                    ElseIf StringTable.ReadString(2787871).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611806)
                    ElseIf StringTable.ReadString(2787904).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611831)
                    ElseIf StringTable.ReadString(2787935).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611854)
                    ElseIf StringTable.ReadString(2787968).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611879)
                    ElseIf StringTable.ReadString(2788001).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611904)
                    ElseIf StringTable.ReadString(2788034).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611929)
                    ElseIf StringTable.ReadString(2788055).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611946)
                    ElseIf StringTable.ReadString(2788078).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611965)
                    ElseIf StringTable.ReadString(2620786).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2788109)
                    ElseIf StringTable.ReadString(2788128).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2612007)
                    ElseIf StringTable.ReadString(2788159).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2612030)
                    ElseIf StringTable.ReadString(2788188).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2612051)
                    ElseIf StringTable.ReadString(2788217).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2612072)
                    ElseIf StringTable.ReadString(2788246).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2612093)
                    ElseIf StringTable.ReadString(2788269).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2788338)
                    ElseIf StringTable.ReadString(2619645).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611667)
                    ElseIf StringTable.ReadString(2788367).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785794)
                    ElseIf StringTable.ReadString(2788430).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785817)
                    ElseIf StringTable.ReadString(2102158).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(917812)
                    ElseIf StringTable.ReadString(2788517).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785842)
                    ElseIf StringTable.ReadString(2617148).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2611369)
                    ElseIf StringTable.ReadString(2788596).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785867)
                    ElseIf StringTable.ReadString(2788659).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2785892)
                    ElseIf StringTable.ReadString(2788722).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2788785)
                    ElseIf StringTable.ReadString(2788808).Contains(TempColumn) And TempColumn.Length > 2 Then
                        dtExcel.Columns(c).ColumnName = StringTable.ReadString(2788877)
                    End If

                Next
                For XColumn As Integer = 0 To ColumnName.Length - 1
                    If Not dtExcel.Columns.IndexOf(ColumnName(XColumn)) > -1 Then
                        dtExcel.Columns.Add(ColumnName(XColumn))
                    End If
                Next

                If Not dtExcel.Columns.IndexOf(StringTable.ReadString(787509)) > -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(2788904), StringTable.ReadString(2789094), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                cSQLString = StringTable.ReadString(890561)
                cSQLString = cSQLString & StringTable.ReadString(2789153)
                cSQLString = cSQLString & StringTable.ReadString(2789373)

                insertHeader = StringTable.ReadString(2794417)
                For y As Integer = 0 To ColumnName.Length - 1
                    insertHeader = insertHeader & ColumnName(y).ToString.Trim & StringTable.ReadString(798982)
                Next

                insertHeader = Mid(insertHeader, 1, Len(insertHeader) - 2) & StringTable.ReadString(892211)
                For x As Integer = 1 To dtExcel.Rows.Count - 1

                    cSQLString = cSQLString & insertHeader
                    For y As Integer = 0 To ColumnName.Length - 1

                        If Col_DataType(y) = StringTable.ReadString(107892) Then
                            cSQLString = cSQLString + LookupHandlers.FormatAmount2(dtExcel.Rows(x)(ColumnName(y)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf Col_DataType(y) = StringTable.ReadString(107705) Then
                            cSQLString = cSQLString & If(dtExcel.Rows(x)(ColumnName(y)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dtExcel.Rows(x)(ColumnName(y)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf Col_DataType(y) = StringTable.ReadString(95057) Then
                            cSQLString = cSQLString & LookupHandlers.FormatQuotedSegment(dtExcel.Rows(x)(ColumnName(y)).ToString.Trim, Col_Length(y), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            cSQLString = cSQLString & If(dtExcel.Rows(x)(ColumnName(y)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dtExcel.Rows(x)(ColumnName(y)).ToString.Trim, Col_Length(y), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If

                    Next y

                    cSQLString = Mid(cSQLString, 1, Len(cSQLString) - 2) & StringTable.ReadString(794957)

                Next x
                cSQLString = cSQLString & StringTable.ReadString(910160)

                command.Connection = DictionaryAddIn.Connection
                command.CommandText = StringTable.ReadString(910211)
                rowsAffected = command.ExecuteNonQuery

                command.CommandText = StringTable.ReadString(910425)
                rowsAffected = command.ExecuteNonQuery

                command.Connection = DictionaryAddIn.Connection
                command.CommandType = CommandType.Text
                command.CommandText = cSQLString
                ' CommandTimeout value from global variable
                command.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                rowsAffected = command.ExecuteNonQuery

                command.CommandText = StringTable.ReadString(2794494)

                Dim messageParameter As SqlParameter = command.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                command.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                command.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                rowsAffected = command.ExecuteNonQuery
                Dim resultMessage As String
                resultMessage = command.Parameters(StringTable.ReadString(912677)).Value.ToString
                command.CommandText = StringTable.ReadString(910211)
                rowsAffected = command.ExecuteNonQuery

                DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(2794543), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(2789094), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            End Try

        End If

    End Sub


End Class
End Namespace
