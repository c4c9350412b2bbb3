Namespace App
Partial Friend Class ClickHandlers
    Public Shared Sub HandleExportClick(sender As Object, e As EventArgs)
        Dim cmd As New SqlClient.SqlCommand
        Dim sImportCommand As String
        Dim dtUpload As New DataTable
        Dim colHeading, sResult As String
        Dim bCustomersIdentified As Boolean = False

        DictionaryAddIn.Importing = False

        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        Dim o As Integer
        Dim q(), r() As String
        Dim s() As Integer

        If Not LookupHandlers.PasteClipboardIntoTable(dtUpload) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3368958), StringTable.ReadString(3369224), 0, 4, 16) = 6 Then
                ClipboardReporter.ShowPasteInstructions()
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
            DictionaryAddIn.EnsureConnected(False)
            If DictionaryAddIn.CurrentWindow.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3318045), StringTable.ReadString(3369275), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            Try
                ReDim q(48)
                ReDim r(48)
                ReDim s(48)

                q(0) = StringTable.ReadString(787107)
                q(1) = StringTable.ReadString(786958)
                q(2) = StringTable.ReadString(787241)
                q(3) = StringTable.ReadString(2095626)
                q(4) = StringTable.ReadString(1319389)
                q(5) = StringTable.ReadString(1319406)
                q(6) = StringTable.ReadString(1092927)
                q(7) = StringTable.ReadString(1092845)
                q(8) = StringTable.ReadString(1092862)
                q(9) = StringTable.ReadString(1092879)
                q(10) = StringTable.ReadString(1092912)
                q(11) = StringTable.ReadString(1092896)
                q(12) = StringTable.ReadString(883893)
                q(13) = StringTable.ReadString(1446360)
                q(14) = StringTable.ReadString(3318261)
                q(15) = StringTable.ReadString(3318278)
                q(16) = StringTable.ReadString(3318295)
                q(17) = StringTable.ReadString(1446427)
                q(18) = StringTable.ReadString(2094650)
                q(19) = StringTable.ReadString(2094687)
                q(20) = StringTable.ReadString(2094722)
                q(21) = StringTable.ReadString(2610527)
                q(22) = StringTable.ReadString(787141)
                q(23) = StringTable.ReadString(787258)
                q(24) = StringTable.ReadString(1093268)
                q(25) = StringTable.ReadString(1093285)
                q(26) = StringTable.ReadString(1093407)
                q(27) = StringTable.ReadString(916354)
                q(28) = StringTable.ReadString(888720)
                q(29) = StringTable.ReadString(888739)
                q(30) = StringTable.ReadString(888758)
                q(31) = StringTable.ReadString(888777)
                q(32) = StringTable.ReadString(888796)
                q(33) = StringTable.ReadString(113204)
                q(34) = StringTable.ReadString(888491)
                q(35) = StringTable.ReadString(888502)
                q(36) = StringTable.ReadString(888513)
                q(37) = StringTable.ReadString(888524)
                q(38) = StringTable.ReadString(888535)
                q(39) = StringTable.ReadString(888546)
                q(40) = StringTable.ReadString(888557)
                q(41) = StringTable.ReadString(888568)
                q(42) = StringTable.ReadString(888579)
                q(43) = StringTable.ReadString(888596)
                q(44) = StringTable.ReadString(888631)
                q(45) = StringTable.ReadString(888662)
                q(46) = StringTable.ReadString(888691)
                q(47) = StringTable.ReadString(2094352)
                q(48) = StringTable.ReadString(2610538)

                r(0) = StringTable.ReadString(95057)
                r(1) = StringTable.ReadString(95057)
                r(2) = StringTable.ReadString(95057)
                r(3) = StringTable.ReadString(95057)
                r(4) = StringTable.ReadString(95057)
                r(5) = StringTable.ReadString(95057)
                r(6) = StringTable.ReadString(95057)
                r(7) = StringTable.ReadString(95057)
                r(8) = StringTable.ReadString(95057)
                r(9) = StringTable.ReadString(95057)
                r(10) = StringTable.ReadString(95057)
                r(11) = StringTable.ReadString(95057)
                r(12) = StringTable.ReadString(95057)
                r(13) = StringTable.ReadString(95057)
                r(14) = StringTable.ReadString(95057)
                r(15) = StringTable.ReadString(95057)
                r(16) = StringTable.ReadString(95057)
                r(17) = StringTable.ReadString(95057)
                r(18) = StringTable.ReadString(95057)
                r(19) = StringTable.ReadString(107892)
                r(20) = StringTable.ReadString(95057)
                r(21) = StringTable.ReadString(95057)
                r(22) = StringTable.ReadString(95057)
                r(23) = StringTable.ReadString(95057)
                r(24) = StringTable.ReadString(95057)
                r(25) = StringTable.ReadString(95057)
                r(26) = StringTable.ReadString(107892)
                r(27) = StringTable.ReadString(107892)
                r(28) = StringTable.ReadString(95057)
                r(29) = StringTable.ReadString(95057)
                r(30) = StringTable.ReadString(95057)
                r(31) = StringTable.ReadString(95057)
                r(32) = StringTable.ReadString(95057)
                r(33) = StringTable.ReadString(95057)
                r(34) = StringTable.ReadString(95057)
                r(35) = StringTable.ReadString(95057)
                r(36) = StringTable.ReadString(95057)
                r(37) = StringTable.ReadString(95057)
                r(38) = StringTable.ReadString(95057)
                r(39) = StringTable.ReadString(95057)
                r(40) = StringTable.ReadString(95057)
                r(41) = StringTable.ReadString(95057)
                r(42) = StringTable.ReadString(95057)
                r(43) = StringTable.ReadString(95057)
                r(44) = StringTable.ReadString(95057)
                r(45) = StringTable.ReadString(95057)
                r(46) = StringTable.ReadString(95057)
                r(47) = StringTable.ReadString(95057)
                r(48) = StringTable.ReadString(107892)

                s(0) = 15
                s(1) = 15
                s(2) = 15
                s(3) = 3
                s(4) = 15
                s(5) = 15
                s(6) = 60
                s(7) = 60
                s(8) = 60
                s(9) = 60
                s(10) = 60
                s(11) = 35
                s(12) = 29
                s(13) = 10
                s(14) = 21
                s(15) = 21
                s(16) = 21
                s(17) = 21
                s(18) = 30
                s(19) = 2
                s(20) = 30
                s(21) = 6
                s(22) = 10
                s(23) = 15
                s(24) = 20
                s(25) = 20
                s(26) = 1
                s(27) = 2
                s(28) = 50
                s(29) = 50
                s(30) = 50
                s(31) = 8000
                s(32) = 8000
                s(33) = 10
                s(34) = 200
                s(35) = 200
                s(36) = 200
                s(37) = 200
                s(38) = 200
                s(39) = 200
                s(40) = 200
                s(41) = 200
                s(42) = 1000
                s(43) = 200
                s(44) = 1000
                s(45) = 1000
                s(46) = 1000
                s(47) = 64
                s(48) = 2

                For o = 0 To dtUpload.Columns.Count - 1
                    colHeading = CStr(LookupHandlers.ExtractAlphanumericToken(dtUpload.Rows(0)(o).ToString()))
                    If StringTable.ReadString(3369344).Contains(colHeading) And colHeading.Length > 2 Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(3369381), StringTable.ReadString(3369613), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                    If StringTable.ReadString(1425267).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(113204)
                        bCustomersIdentified = True
                    ElseIf StringTable.ReadString(3369678).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(787107)
                    ElseIf StringTable.ReadString(3369801).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(786958)
                    ElseIf StringTable.ReadString(3321412).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(787241)
                    ElseIf StringTable.ReadString(3320901).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(2095626)
                    ElseIf StringTable.ReadString(1704706).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1319389)
                    ElseIf StringTable.ReadString(3369884).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1319406)
                    ElseIf StringTable.ReadString(3369959).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1092927)
                    ElseIf StringTable.ReadString(3370024).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1092845)
                    ElseIf StringTable.ReadString(3370097).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1092862)
                    ElseIf StringTable.ReadString(3370170).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1092879)
                    ElseIf StringTable.ReadString(3370247).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1092912)
                    ElseIf StringTable.ReadString(3370316).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1092896)
                    ElseIf StringTable.ReadString(3370367).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(883893)
                    ElseIf StringTable.ReadString(3370424).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1446360)
                    ElseIf StringTable.ReadString(3320711).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(3318261)
                    ElseIf StringTable.ReadString(3320766).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(3318278)
                    ElseIf StringTable.ReadString(3320821).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(3318295)
                    ElseIf StringTable.ReadString(3320880).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1446427)
                    ElseIf StringTable.ReadString(3325938).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(2094650)
                    ElseIf StringTable.ReadString(3326070).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(2094687)
                    ElseIf StringTable.ReadString(3326147).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(2094722)
                    ElseIf StringTable.ReadString(3370477).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(2610527)
                    ElseIf StringTable.ReadString(3370518).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(787141)
                    ElseIf StringTable.ReadString(3370629).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(787258)
                    ElseIf StringTable.ReadString(2102079).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(2094352)
                    ElseIf StringTable.ReadString(3370759).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(2610538)
                    ElseIf StringTable.ReadString(1451536).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1093268)
                    ElseIf StringTable.ReadString(1451585).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1093285)
                    ElseIf StringTable.ReadString(3224342).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(1705689).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(1157050).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(1157141).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(1157232).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(1157323).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(1157414).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888796)
                    ElseIf StringTable.ReadString(3370836).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888491)
                    ElseIf StringTable.ReadString(3370879).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888502)
                    ElseIf StringTable.ReadString(3370926).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888513)
                    ElseIf StringTable.ReadString(3370965).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888524)
                    ElseIf StringTable.ReadString(3370994).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888535)
                    ElseIf StringTable.ReadString(3371023).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888546)
                    ElseIf StringTable.ReadString(3371058).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888557)
                    ElseIf StringTable.ReadString(3371111).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888568)
                    ElseIf StringTable.ReadString(3371164).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888579)
                    ElseIf StringTable.ReadString(3371227).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888596)
                    ElseIf StringTable.ReadString(3371302).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888631)
                    ElseIf StringTable.ReadString(3371371).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888662)
                    ElseIf StringTable.ReadString(3371436).Contains(colHeading) And colHeading.Length > 2 Then
                        dtUpload.Columns(o).ColumnName = StringTable.ReadString(888691)
                    End If
                Next

                If dtUpload.Columns.IndexOf(StringTable.ReadString(787107)) = -1 Or dtUpload.Columns.IndexOf(StringTable.ReadString(786958)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3371501), StringTable.ReadString(3371715), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                If bCustomersIdentified And Not (dtUpload.Columns.Count = 3) Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3371760), StringTable.ReadString(3372090), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                For o = 0 To q.Length - 1
                    If dtUpload.Columns.IndexOf(q(o)) = -1 Then
                        dtUpload.Columns.Add(q(o))
                    End If
                Next

                sImportCommand = StringTable.ReadString(890561)
                sImportCommand += StringTable.ReadString(3372141)
                sImportCommand += StringTable.ReadString(3372321)
                For x As Integer = 1 To dtUpload.Rows.Count - 1
                    sImportCommand += StringTable.ReadString(3375087)
                    For o = 0 To q.Length - 1
                        sImportCommand = sImportCommand & q(o).ToString().Trim() & StringTable.ReadString(798982)
                    Next
                    sImportCommand = Mid(sImportCommand, 1, Len(sImportCommand) - 2) & StringTable.ReadString(892211)
                    For o = 0 To q.Length - 1
                        If (q(o) = StringTable.ReadString(3318261) Or q(o) = StringTable.ReadString(3318278) Or q(o) = StringTable.ReadString(3318295) Or q(o) = StringTable.ReadString(1446427)) And Not IsDBNull(dtUpload.Rows(x)(q(o))) Then
                            dtUpload.Rows(x)(q(o)) = CallByName(
                                CallByName(
                                    CallByName(
                                        CallByName(
                                            CallByName(dtUpload.Rows(x)(q(o)), StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(108101), ""),
                                            StringTable.ReadString(2118308), CallType.Get, StringTable.ReadString(113201), ""),
                                        StringTable.ReadString(2118323), CallType.Get, StringTable.ReadString(12139), ""),
                                    StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(108849), ""),
                                StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(1461514), "").ToString().ToUpper().Trim()
                        End If
                        If r(o) = StringTable.ReadString(107892) Then
                            sImportCommand = sImportCommand + LookupHandlers.FormatAmount2(dtUpload.Rows(x)(q(o)).ToString().Trim(), StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf r(o) = StringTable.ReadString(107705) Then
                            sImportCommand = sImportCommand & If(dtUpload.Rows(x)(q(o)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dtUpload.Rows(x)(q(o)).ToString().Trim(), StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf r(o) = StringTable.ReadString(95057) Then
                            sImportCommand = sImportCommand & LookupHandlers.FormatQuotedSegment(dtUpload.Rows(x)(q(o)).ToString().Trim(), s(o), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            sImportCommand = sImportCommand & If(dtUpload.Rows(x)(q(o)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dtUpload.Rows(x)(q(o)).ToString().Trim(), s(o), "").Replace(StringTable.ReadString(18808), StringTable.ReadString(18808) & StringTable.ReadString(18808)) & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If
                    Next
                    sImportCommand = Mid(sImportCommand, 1, Len(sImportCommand) - 2) & StringTable.ReadString(794957)
                Next

                sImportCommand = sImportCommand & StringTable.ReadString(3375154).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                sImportCommand += StringTable.ReadString(3406188)
                sImportCommand += StringTable.ReadString(910160)

                DictionaryAddIn.EnsureConnected(False)
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = StringTable.ReadString(910211)
                cmd.ExecuteNonQuery()
                cmd.CommandText = StringTable.ReadString(910425)
                cmd.ExecuteNonQuery()
                cmd.CommandText = sImportCommand
                cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                DictionaryAddIn.BypassTriggers = True
                Try
                    cmd.ExecuteNonQuery()
                    sResult = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString()
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    cmd.CommandText = StringTable.ReadString(910211)
                    cmd.ExecuteNonQuery()
                End Try

                DictionaryAddIn.ShowMessage(StringTable.ReadString(3406366) & sResult.Trim(), StringTable.ReadString(3406439), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3406506), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            Finally
                cmd.Dispose()
            End Try
        End If
    End Sub
End Class
End Namespace
