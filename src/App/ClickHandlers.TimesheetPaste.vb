Imports System.Web
Imports System.Math
Imports TenTec.Windows.iGridLib
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Dynamics
Imports Microsoft.Dexterity.Applications
Imports GP = Microsoft.Dexterity.Applications
Imports DictionaryConstants = Microsoft.Dexterity.Applications.DictionaryConstants
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.ServiceModel
Imports System.Web.Services
Imports Microsoft.Dexterity.Bridge
Imports System.Data.Services.Client

Namespace App
    Partial Friend Class ClickHandlers


        Public Shared Sub PasteTimesheet(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Comm As New SqlClient.SqlCommand
            Dim sql As String = ""
            'get clipboard
            Dim rt As New DataTable

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(rt) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1886658), StringTable.ReadString(1886900), 0, 4, 16) = 6 Then
                    ClipboardReporter.BuildMinimalReport()
                End If
            ElseIf DictionaryAddIn.HasErrors Then
                Dim holdShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf DictionaryAddIn.IsProcessing Then
                Dim monthEndShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Else

                If DictionaryAddIn.PayrollEntryTable.PaTimesheetTrxType.Value.ToString.Trim = "" Or DictionaryAddIn.PayrollEntryTable.PaTimesheetNo.Value.Trim = "" Or DictionaryAddIn.PayrollEntryTable.PaReportingPeriod.Value.ToString.Trim = "" Or DictionaryAddIn.PayrollEntryTable.PaReportingDate.Value.ToString.Trim = "" Or DictionaryAddIn.PayrollEntryTable.EmployeeId.Value.ToString.Trim = "" Then
                    Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1886975), StringTable.ReadString(1887191), 0, 16, StringTable.ReadString(1154356), System.Drawing.Color.Gold, StringTable.ReadString(12546))
                Else
                    Dim SavedTsTy As Integer = DictionaryAddIn.PayrollEntryTable.PaTimesheetTrxType.Value
                    Dim SavedTsNo As String = DictionaryAddIn.PayrollEntryTable.PaTimesheetNo.Value.ToString
                    Dim recColsAll(32) As String
                    Dim recColLen(32) As Integer
                    Dim recColType(32) As String
                    recColsAll(0) = StringTable.ReadString(1855294)
                    recColsAll(1) = StringTable.ReadString(1855344)
                    recColsAll(2) = StringTable.ReadString(787209)
                    recColsAll(3) = StringTable.ReadString(787761)
                    recColsAll(4) = StringTable.ReadString(1849273)
                    recColsAll(5) = StringTable.ReadString(787307)
                    recColsAll(6) = StringTable.ReadString(1849371)
                    recColsAll(7) = StringTable.ReadString(1849380)
                    recColsAll(8) = StringTable.ReadString(1849405)
                    recColsAll(9) = StringTable.ReadString(1887278)
                    recColsAll(10) = StringTable.ReadString(1887287)
                    recColsAll(11) = StringTable.ReadString(1849428)
                    recColsAll(12) = StringTable.ReadString(1849441)
                    recColsAll(13) = StringTable.ReadString(1849464)
                    recColsAll(14) = StringTable.ReadString(1849499)
                    recColsAll(15) = StringTable.ReadString(1887296)
                    recColsAll(16) = StringTable.ReadString(1887315)
                    recColsAll(17) = StringTable.ReadString(1887340)
                    recColsAll(18) = StringTable.ReadString(1849520)
                    recColsAll(19) = StringTable.ReadString(1887363)
                    recColsAll(20) = StringTable.ReadString(916354)
                    recColsAll(21) = StringTable.ReadString(1887406)
                    recColsAll(22) = StringTable.ReadString(888720)
                    recColsAll(23) = StringTable.ReadString(888739)
                    recColsAll(24) = StringTable.ReadString(888758)
                    recColsAll(25) = StringTable.ReadString(888777)
                    recColsAll(26) = StringTable.ReadString(888796)
                    recColsAll(27) = StringTable.ReadString(1849213)
                    recColsAll(28) = StringTable.ReadString(787492)
                    recColsAll(29) = StringTable.ReadString(1849245)
                    recColsAll(30) = StringTable.ReadString(1849258)
                    recColsAll(31) = StringTable.ReadString(1849288)
                    recColsAll(32) = StringTable.ReadString(1849309)


                    recColType(0) = StringTable.ReadString(107892)
                    recColType(1) = StringTable.ReadString(95057)
                    recColType(2) = StringTable.ReadString(95057)
                    recColType(3) = StringTable.ReadString(95057)
                    recColType(4) = StringTable.ReadString(95057)
                    recColType(5) = StringTable.ReadString(107892)
                    recColType(6) = StringTable.ReadString(107705)
                    recColType(7) = StringTable.ReadString(95057)
                    recColType(8) = StringTable.ReadString(95057)
                    recColType(9) = StringTable.ReadString(5582)
                    recColType(10) = StringTable.ReadString(5582)
                    recColType(11) = StringTable.ReadString(107892)
                    recColType(12) = StringTable.ReadString(107892)
                    recColType(13) = StringTable.ReadString(95057)
                    recColType(14) = StringTable.ReadString(107892)
                    recColType(15) = StringTable.ReadString(95057)
                    recColType(16) = StringTable.ReadString(95057)
                    recColType(17) = StringTable.ReadString(95057)
                    recColType(18) = StringTable.ReadString(107892)
                    recColType(19) = StringTable.ReadString(107892)
                    recColType(20) = StringTable.ReadString(107892)
                    recColType(21) = StringTable.ReadString(95057)
                    recColType(22) = StringTable.ReadString(95057)
                    recColType(23) = StringTable.ReadString(95057)
                    recColType(24) = StringTable.ReadString(95057)
                    recColType(25) = StringTable.ReadString(95057)
                    recColType(26) = StringTable.ReadString(95057)
                    recColType(27) = StringTable.ReadString(107705)
                    recColType(28) = StringTable.ReadString(95057)
                    recColType(29) = StringTable.ReadString(107892)
                    recColType(30) = StringTable.ReadString(107705)
                    recColType(31) = StringTable.ReadString(95057)
                    recColType(32) = StringTable.ReadString(95057)

                    recColLen(0) = 2
                    recColLen(1) = 17
                    recColLen(2) = 15
                    recColLen(3) = 15
                    recColLen(4) = 17
                    recColLen(5) = 4
                    recColLen(6) = 16
                    recColLen(7) = 21
                    recColLen(8) = 15
                    recColLen(9) = 16
                    recColLen(10) = 16
                    recColLen(11) = 21
                    recColLen(12) = 2
                    recColLen(13) = 9
                    recColLen(14) = 21
                    recColLen(15) = 7
                    recColLen(16) = 7
                    recColLen(17) = 7
                    recColLen(18) = 21
                    recColLen(19) = 2
                    recColLen(20) = 2
                    recColLen(21) = 8000
                    recColLen(22) = 50
                    recColLen(23) = 50
                    recColLen(24) = 50
                    recColLen(25) = 8000
                    recColLen(26) = 8000
                    recColLen(27) = 16
                    recColLen(28) = 15
                    recColLen(29) = 4
                    recColLen(30) = 16
                    recColLen(31) = 5
                    recColLen(32) = 51

                    Try

                        Dim i As Integer
                        Dim largestring As String
                        For i = 0 To rt.Columns.Count - 1
                            largestring = LookupHandlers.ExtractAlphanumericToken(rt.Rows(0).Item(i).ToString)

                            If StringTable.ReadString(1887421).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1855294)
                            ElseIf StringTable.ReadString(1887595).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1855344)
                            ElseIf StringTable.ReadString(1887743).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849213)
                            ElseIf StringTable.ReadString(918233).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(787492)
                            ElseIf StringTable.ReadString(1887820).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849245)
                            ElseIf StringTable.ReadString(1887927).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849258)
                            ElseIf StringTable.ReadString(1888089).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849273)
                            ElseIf StringTable.ReadString(1888277).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849288)
                            ElseIf StringTable.ReadString(1888340).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849309)
                            ElseIf StringTable.ReadString(1888379).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(787209)
                            ElseIf StringTable.ReadString(1888434).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(787761)
                            ElseIf StringTable.ReadString(1888493).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849273)
                            ElseIf StringTable.ReadString(1888699).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(787307)
                            ElseIf StringTable.ReadString(1888756).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(787492)
                            ElseIf StringTable.ReadString(1888831).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849371)
                            ElseIf StringTable.ReadString(1888878).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849380)
                            ElseIf StringTable.ReadString(1889028).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849405)
                            ElseIf StringTable.ReadString(1889158).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1887278)
                            ElseIf StringTable.ReadString(1889227).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1887287)
                            ElseIf StringTable.ReadString(1889284).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849428)
                            ElseIf StringTable.ReadString(1889343).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849441)
                            ElseIf StringTable.ReadString(1889424).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849464)
                            ElseIf StringTable.ReadString(1889541).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849499)
                            ElseIf StringTable.ReadString(1889608).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1887296)
                            ElseIf StringTable.ReadString(1889669).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1887315)
                            ElseIf StringTable.ReadString(1889756).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1887340)
                            ElseIf StringTable.ReadString(1889841).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1849520)
                            ElseIf StringTable.ReadString(1889908).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1887363)
                            ElseIf StringTable.ReadString(1890033).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(916354)
                            ElseIf StringTable.ReadString(1890126).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(1887406)
                            ElseIf StringTable.ReadString(1157050).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(888720)
                            ElseIf StringTable.ReadString(1157141).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(888739)
                            ElseIf StringTable.ReadString(1157232).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(888758)
                            ElseIf StringTable.ReadString(1157323).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(888777)
                            ElseIf StringTable.ReadString(1157414).Contains(largestring) = True And largestring.Length > 2 Then
                                rt.Columns(i).ColumnName = StringTable.ReadString(888796)
                            End If
                        Next

                        For i = 0 To recColsAll.Length - 1
                            If rt.Columns.IndexOf(recColsAll(i)) = -1 Then
                                rt.Columns.Add(recColsAll(i))
                            End If
                        Next

                        sql = StringTable.ReadString(108849)
                        sql = sql & StringTable.ReadString(1890278)
                        sql = sql & StringTable.ReadString(1890422)

                        Dim rw As Integer
                        For rw = 1 To rt.Rows.Count - 1

                            If Not (rt.Rows(rw).Item(StringTable.ReadString(1849380)).ToString.Trim = "" And rt.Rows(rw).Item(StringTable.ReadString(1849405)).ToString.Trim = "" And rt.Rows(rw).Item(StringTable.ReadString(1849371)).ToString.Trim = "") Then

                                sql = sql & StringTable.ReadString(1892314)
                                For i = 0 To recColsAll.Length - 1
                                    sql = sql & recColsAll(i).ToString.Trim & StringTable.ReadString(798982)
                                Next
                                sql = Mid(sql, 1, Len(sql) - 2)
                                sql = sql & StringTable.ReadString(928945) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(rw)), 8) & StringTable.ReadString(794799)
                                For i = 0 To recColsAll.Length - 1
                                    Dim recAdd As String = ""
                                    If recColsAll(i) = StringTable.ReadString(1855294) Then
                                        Dim tt As String = UCase(Replace(Replace(rt.Rows(rw).Item(recColsAll(i)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Select Case tt
                                            Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381)
                                                recAdd = StringTable.ReadString(13381)
                                            Case StringTable.ReadString(1855316), StringTable.ReadString(1855337), StringTable.ReadString(782691), StringTable.ReadString(13384)
                                                recAdd = StringTable.ReadString(13384)
                                            Case Else
                                                recAdd = DictionaryAddIn.PayrollEntryTable.PaTimesheetTrxType.Value.ToString.Trim
                                        End Select
                                    End If

                                    If recColsAll(i) = StringTable.ReadString(1855344) Then
                                        Dim tn As String = UCase(Replace(Replace(rt.Rows(rw).Item(recColsAll(i)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        If tn = "" Then
                                            recAdd = DictionaryAddIn.PayrollEntryTable.PaTimesheetNo.Value.Trim
                                        End If
                                    End If

                                    If recColsAll(i) = StringTable.ReadString(1849273) Then
                                        Dim ap As String = UCase(Replace(Replace(rt.Rows(rw).Item(recColsAll(i)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        If ap = "" Then
                                            recAdd = DictionaryAddIn.PayrollEntryTable.PaReferenceDocumentNo.Value.Trim
                                        End If
                                    End If

                                    If recColsAll(i) = StringTable.ReadString(1849213) Then
                                        Dim ap As String = UCase(Replace(Replace(rt.Rows(rw).Item(recColsAll(i)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        If ap = "" Then
                                            recAdd = DictionaryAddIn.PayrollEntryTable.PaDocumentDate.Value.ToShortDateString
                                        End If
                                    End If

                                    If recColsAll(i) = StringTable.ReadString(787209) Then
                                        Dim ap As String = UCase(Replace(Replace(rt.Rows(rw).Item(recColsAll(i)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        If ap = "" Then
                                            recAdd = DictionaryAddIn.PayrollEntryTable.EmployeeId.Value.Trim
                                        End If
                                    End If

                                    If recColsAll(i) = StringTable.ReadString(787761) Then
                                        Dim ap As String = UCase(Replace(Replace(rt.Rows(rw).Item(recColsAll(i)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        If ap = "" Then
                                            recAdd = DictionaryAddIn.PayrollEntryTable.CurrencyId.Value.Trim
                                        End If
                                    End If


                                    If recColsAll(i) = StringTable.ReadString(1849441) Then
                                        Dim tu As String = UCase(Replace(Replace(rt.Rows(rw).Item(recColsAll(i)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                        Select Case tu
                                            Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381)
                                                recAdd = StringTable.ReadString(13381)
                                            Case StringTable.ReadString(1855357), StringTable.ReadString(1855374), StringTable.ReadString(1855387), StringTable.ReadString(13384)
                                                recAdd = StringTable.ReadString(13384)
                                            Case StringTable.ReadString(1855392), StringTable.ReadString(1892381), StringTable.ReadString(1855411), StringTable.ReadString(13387)
                                                recAdd = StringTable.ReadString(13387)
                                        End Select
                                    End If
                                    If recAdd.Trim = "" Then
                                        recAdd = rt.Rows(rw).Item(recColsAll(i)).ToString.Trim
                                    End If

                                    If recColType(i) = StringTable.ReadString(107892) Then
                                        recAdd = LookupHandlers.FormatAmount2(recAdd, StringTable.ReadString(13378), 2)
                                    ElseIf recColType(i) = StringTable.ReadString(107705) Then
                                        recAdd = If(recAdd = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) & LookupHandlers.FormatDate(recAdd, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                                    ElseIf recColType(i) = StringTable.ReadString(5582) Then
                                        If recAdd <> "" Then
                                            recAdd = If(recAdd = "", StringTable.ReadString(1855429), StringTable.ReadString(928979) & recAdd.Replace("'", "''") & StringTable.ReadString(1855416))
                                        Else
                                            recAdd = StringTable.ReadString(841538)
                                        End If
                                    Else
                                        recAdd = LookupHandlers.ExtractLeadingSegment(recAdd, recColLen(i), "")
                                    End If

                                    If recAdd = StringTable.ReadString(841564) Then
                                        sql = sql & recAdd & StringTable.ReadString(798982)
                                    ElseIf recColType(i) = StringTable.ReadString(107892) Then
                                        sql = sql & recAdd & StringTable.ReadString(798982)
                                    ElseIf recColType(i) = StringTable.ReadString(107705) Then
                                        sql = sql & recAdd & StringTable.ReadString(798982)
                                    ElseIf recColType(i) = StringTable.ReadString(5582) Then
                                        sql = sql & recAdd & StringTable.ReadString(798982)
                                    Else
                                        sql = sql & StringTable.ReadString(18808) & recAdd & StringTable.ReadString(827095)
                                    End If
                                Next
                                sql = Mid(sql, 1, Len(sql) - 2)
                                sql = sql & StringTable.ReadString(794957)

                            End If
                        Next
                        sql = sql & StringTable.ReadString(1892394).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                        sql = sql & StringTable.ReadString(1911064)
                        sql = sql & StringTable.ReadString(910160)
                        DictionaryAddIn.EnsureConnected(False)
                        Comm.Connection = DictionaryAddIn.Connection
                        Comm.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                        Comm.CommandType = CommandType.Text
                        Comm.CommandText = StringTable.ReadString(910211)
                        Dim startResult As Integer = Comm.ExecuteNonQuery()

                        Comm.CommandText = StringTable.ReadString(910425)
                        Comm.ExecuteNonQuery()
                        Comm.CommandText = sql
                        Comm.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                        Comm.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                        DictionaryAddIn.PayrollEntryTable.SaveButton.RunValidate()
                        DictionaryAddIn.BypassTriggers = True
                        Dim sOutput As String
                        Try
                            Dim loadedRows As Integer = Comm.ExecuteNonQuery()
                            sOutput = Comm.Parameters(StringTable.ReadString(912677)).Value.ToString
                        Finally
                            DictionaryAddIn.BypassTriggers = False
                            Comm.CommandText = StringTable.ReadString(910211)
                            Comm.ExecuteNonQuery()
                        End Try

                        DictionaryAddIn.PayrollEntryTable.PaTimesheetTrxType.Value = SavedTsTy
                        DictionaryAddIn.PayrollEntryTable.PaTimesheetTrxType.RunValidate()
                        DictionaryAddIn.PayrollEntryTable.PaTimesheetNo.Value = SavedTsNo
                        DictionaryAddIn.PayrollEntryTable.PaTimesheetNo.RunValidate()
                        Comm.CommandText = StringTable.ReadString(910211)
                        Dim cleanupRows As Integer = Comm.ExecuteNonQuery()


                        Dim doneShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1911208) & sOutput.Trim, StringTable.ReadString(1911251), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                        System.Windows.Forms.Clipboard.Clear()
                    Catch ex As Exception
                        DictionaryAddIn.BypassTriggers = False
                        Dim errorShown As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1911310), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    End Try
                End If
            End If
        End Sub


    End Class
End Namespace
