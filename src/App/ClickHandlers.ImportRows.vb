Imports System.Data.SqlClient
Namespace App
    Partial Friend Class ClickHandlers
        Public Shared Sub ImportRows()
            Dim sMsg As String, cmd As New SqlCommand, dtr As SqlDataReader
            Dim sSQL As String, resultMessage As String, bookDate As Date
            Dim dt As New DataTable, headerToken As String, invalidValues As String, cntr As Integer, camount As Decimal
            Dim bookedInVault As Integer = 0, checksReturned As Integer = 0, depositsReturned As Integer = 0

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                Dim messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If
            Dim ColHeader() As String
            Dim ColNum() As Integer
            Dim ColType() As String
            If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1091106) & DictionaryAddIn.ProductName & StringTable.ReadString(795755), StringTable.ReadString(1091320) & DictionaryAddIn.ProductName, 0, 4, 16) = MsgBoxResult.Yes Then
                    ClipboardReporter.CopyTemplate()
                    Exit Sub
                End If
            Else
                If DictionaryAddIn.IsLocked Then
                    Dim messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                ElseIf DictionaryAddIn.IsProcessing Then
                    Dim messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                ElseIf DictionaryAddIn.ActiveWindow.IsChanged Then
                    Dim messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(1124210), StringTable.ReadString(1091320) & DictionaryAddIn.ProductName, 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                Try
                    '------------------------------------------------------------------------------------------------------
                    '1. declare the posting columns of the input file(ColHeader(), ColNum(),ColType())
                    ReDim ColHeader(8), ColNum(8), ColType(8)
                    ColHeader(0) = StringTable.ReadString(788034) : ColHeader(1) = StringTable.ReadString(1124307) : ColHeader(2) = StringTable.ReadString(1142074) : ColHeader(3) = StringTable.ReadString(1142091)
                    ColHeader(4) = StringTable.ReadString(1142116) : ColHeader(5) = StringTable.ReadString(1142143) : ColHeader(6) = StringTable.ReadString(1142174) : ColHeader(7) = StringTable.ReadString(1142191)
                    ColHeader(8) = StringTable.ReadString(1126404)
                    '------------------------------------------------------------------------------------------------------
                    ColType(0) = StringTable.ReadString(95057) : ColType(1) = StringTable.ReadString(95057) : ColType(2) = StringTable.ReadString(107892) : ColType(3) = StringTable.ReadString(95057)
                    ColType(4) = StringTable.ReadString(107705) : ColType(5) = StringTable.ReadString(107705) : ColType(6) = StringTable.ReadString(107892) : ColType(7) = StringTable.ReadString(107892)
                    ColType(8) = StringTable.ReadString(107892)
                    '------------------------------------------------------------------------------------------------------
                    ColNum(0) = 15 : ColNum(1) = 7 : ColNum(2) = 5 : ColNum(3) = 7
                    ColNum(4) = 12 : ColNum(5) = 12 : ColNum(6) = 5 : ColNum(7) = 5
                    ColNum(6) = 12
                    '--------------------------------------------------------------------------------------------------------------
                    'Checks columns if there are in the file
                    For cntr = 0 To dt.Columns.Count - 1
                        'CHECKS THE HEADER ROW(ROW 1) ONLY OF THE FILE
                        headerToken = LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(cntr).ToString)
                        If headerToken.Length <= 2 Then
                            'too short to identify a column, keep its name
                        ElseIf StringTable.ReadString(1124469).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(788034)
                        ElseIf StringTable.ReadString(1124542).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1124307)
                        ElseIf StringTable.ReadString(1142216).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1142074)
                        ElseIf StringTable.ReadString(1142237).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1142091)
                        ElseIf StringTable.ReadString(1142298).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1142116)
                        ElseIf StringTable.ReadString(1142331).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1142143)
                        ElseIf StringTable.ReadString(1142368).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1142174)
                        ElseIf StringTable.ReadString(1142443).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1142191)
                        ElseIf StringTable.ReadString(1142607).Contains(headerToken) Then
                            dt.Columns(cntr).ColumnName = StringTable.ReadString(1126404)
                        End If
                    Next
                    If dt.Columns.IndexOf(StringTable.ReadString(788034)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(1124307)) = -1 Then
                        Dim messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(1142662), StringTable.ReadString(1091320) & DictionaryAddIn.ProductName, 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                    '------------------------------------------------------------------------------------------------------
                    'ADD THE REQUIRED COLUMNS IF THEY ARE INVALID OR NOT FOUND IN THE FILE
                    For cntr = 0 To ColHeader.Length - 1
                        If dt.Columns.IndexOf(ColHeader(cntr)) = -1 Then
                            dt.Columns.Add(ColHeader(cntr))
                        End If
                    Next
                    '----------------------------------------------------------------------------------------------------
                    'check if there are invalid value in the row
                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandTimeout = DictionaryAddIn.QueryTimeout
                    cmd.CommandType = CommandType.Text
                    invalidValues = ""
                    '---------------------------------------------------------------------------------------------------------------------------
                    '1. delete the header row
                    dt.Rows(0).Delete()
                    '---------------------------------------------------------------------------------------------------------------------------
                    '2. generate the SQL statement(sSQL) and the invalid values(invalidValues) of the file
                    sSQL = StringTable.ReadString(1061910)
                    sSQL += StringTable.ReadString(1142818)
                    sSQL += StringTable.ReadString(1143030)
                    sSQL += StringTable.ReadString(1063538)
                    For Ctr As Integer = 0 To dt.Rows.Count - 1
                        sSQL += StringTable.ReadString(1143606)
                        For cntr = 0 To ColHeader.Length - 1
                            sSQL = sSQL & ColHeader(cntr).ToString.Trim & StringTable.ReadString(798982)
                        Next
                        sSQL = Mid(sSQL, 1, Len(sSQL) - 2) & StringTable.ReadString(892211)
                        For cntr = 0 To ColHeader.Length - 1
                            If dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim = StringTable.ReadString(841564) Then
                                sSQL = sSQL & dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim & StringTable.ReadString(798982)
                            ElseIf ColType(cntr) = StringTable.ReadString(107892) Then
                                If Not IsNumeric(dt.Rows(Ctr)(ColHeader(cntr)).ToString.Replace(StringTable.ReadString(96368), "")) And dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim <> "" Then
                                    invalidValues = invalidValues & StringTable.ReadString(1126436) & Ctr.ToString.Trim & StringTable.ReadString(863607) & dt.Rows(Ctr)(ColHeader(cntr)).ToString & StringTable.ReadString(16995)
                                End If
                                sSQL = sSQL + LookupHandlers.FormatAmount2(dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                            ElseIf ColType(cntr) = StringTable.ReadString(107705) And dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim <> "" Then
                                If Not IsDate(dt.Rows(Ctr)(ColHeader(cntr)).ToString.Replace(StringTable.ReadString(108849), "")) Then
                                    invalidValues = invalidValues & StringTable.ReadString(1126497) & Ctr.ToString.Trim & StringTable.ReadString(863607) & dt.Rows(Ctr)(ColHeader(cntr)).ToString & StringTable.ReadString(16995)
                                End If
                                sSQL = sSQL & If(dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                            ElseIf ColType(cntr) = StringTable.ReadString(95057) Then
                                sSQL = sSQL & If(dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim = "", StringTable.ReadString(841564), LookupHandlers.FormatQuotedSegment(dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim, ColNum(cntr), "")) & StringTable.ReadString(798982)
                            Else
                                sSQL = sSQL & StringTable.ReadString(18808) & dt.Rows(Ctr)(ColHeader(cntr)).ToString.Trim & StringTable.ReadString(827095)
                            End If
                        Next
                        sSQL = Mid(sSQL, 1, Len(sSQL) - 2) & StringTable.ReadString(794957)
                    Next
                    If invalidValues <> "" Then
                        Dim messageShown = DictionaryAddIn.ShowMessage(invalidValues, StringTable.ReadString(1126540) & DictionaryAddIn.ProductName, 0, 0, "", Color.Red, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                    '---------------------------------------------------------------------------------------------------------------------------
                    '3.insert the records
                    sSQL += StringTable.ReadString(1063644)
                    sSQL += StringTable.ReadString(1063663)
                    sSQL += StringTable.ReadString(1063690)
                    sSQL += StringTable.ReadString(1063924)
                    sSQL += StringTable.ReadString(96495)
                    sSQL = sSQL & StringTable.ReadString(1143689).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                    sSQL += StringTable.ReadString(1151681)
                    sSQL += StringTable.ReadString(910160)
                    '----------------------------------------------------------------------------------------------------------------------------
                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sSQL
                    Dim output As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(1083769), StringTable.ReadString(1151891), "", "")
                    DictionaryAddIn.SkipTriggers = True
                    Try
                        cmd.ExecuteNonQuery()
                    Finally
                        DictionaryAddIn.SkipTriggers = False
                    End Try
                    resultMessage = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString.Trim
                    If resultMessage <> "" Then
                        Dim messageShown = DictionaryAddIn.ShowMessage(resultMessage, StringTable.ReadString(1139362) & DictionaryAddIn.ProductName, 0, 0, "", Color.Red, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                    '-------------------------------------------------------------------------------------------------------
                    sSQL = ""
                    sMsg = ""
                    sMsg += StringTable.ReadString(1151948)
                    sMsg += StringTable.ReadString(1139611)
                    sMsg += StringTable.ReadString(1139678)
                    'loop through all the rows of the file
                    For Each dataRow As Object In dt.Rows
                        sSQL = StringTable.ReadString(1152178) & dataRow(StringTable.ReadString(788034)).ToString.Trim.Replace("'", "''") & StringTable.ReadString(1152490) & dataRow(StringTable.ReadString(1124307)).ToString.Trim.Replace("'", "''") & StringTable.ReadString(18808)
                        cmd.Connection = DictionaryAddIn.Connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sSQL
                        dtr = cmd.ExecuteReader
                        bookedInVault = 0 : checksReturned = 0 : depositsReturned = 0
                        If dtr.Read Then
                            If dtr(StringTable.ReadString(1142074)) = 1 Then bookedInVault = 1
                            If dtr(StringTable.ReadString(1152531)) = 1 Then checksReturned = 1
                            If dtr(StringTable.ReadString(1152562)) = 1 Then depositsReturned = 1
                        End If
                        dtr.Close()
                        sMsg += StringTable.ReadString(1139751)
                        If dataRow(StringTable.ReadString(788034)).ToString.Trim <> "" Then
                            sMsg = sMsg & StringTable.ReadString(1139806) & dataRow(StringTable.ReadString(788034)).ToString.Trim & StringTable.ReadString(1056540)
                        End If
                        '---------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1124307)).ToString.Trim <> "" Then
                            sMsg += StringTable.ReadString(1139863)
                            sMsg = sMsg & StringTable.ReadString(1139924) & dataRow(StringTable.ReadString(1124307)).ToString.Trim & StringTable.ReadString(1056540)
                        End If
                        '---------------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1142074)).ToString.Trim <> "" Then
                            sMsg += StringTable.ReadString(1152601)
                            If dataRow(StringTable.ReadString(1142074)).ToString.Trim = StringTable.ReadString(13381) And bookedInVault = 0 Then
                                sMsg += StringTable.ReadString(1152658)
                            End If
                            If dataRow(StringTable.ReadString(1142074)).ToString.Trim = StringTable.ReadString(13378) And bookedInVault = 1 Then
                                sMsg += StringTable.ReadString(1152658)
                            End If
                        Else
                            sMsg += StringTable.ReadString(1152717)
                        End If
                        '------------------------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1142091)).ToString.Trim <> "" Then
                            sMsg += StringTable.ReadString(1152774)
                            sMsg = sMsg & StringTable.ReadString(1152831) & dataRow(StringTable.ReadString(1142091)) & StringTable.ReadString(1056540)
                        End If
                        '-------------------------------------------------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1142116)).ToString.Trim <> "" Then
                            sMsg += StringTable.ReadString(1152890)
                            bookDate = CDate(dataRow(StringTable.ReadString(1142116)))
                            sMsg = sMsg & StringTable.ReadString(1152961) & bookDate.ToString(StringTable.ReadString(1057101)) & StringTable.ReadString(1056540)
                        End If
                        '----------------------------------------------------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1142143)).ToString.Trim <> "" Then
                            sMsg += StringTable.ReadString(1153034)
                            bookDate = CDate(dataRow(StringTable.ReadString(1142143)))
                            sMsg = sMsg & StringTable.ReadString(1153111) & bookDate.ToString(StringTable.ReadString(1057101)) & StringTable.ReadString(1056540)
                        End If
                        '----------------------------------------------------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1142174)).ToString.Trim <> "" Then
                            sMsg += StringTable.ReadString(1153190)
                            If dataRow(StringTable.ReadString(1142174)).ToString.Trim = StringTable.ReadString(13381) And depositsReturned = 0 Then
                                sMsg += StringTable.ReadString(1153287)
                            End If
                            If dataRow(StringTable.ReadString(1142174)).ToString.Trim = StringTable.ReadString(13378) And depositsReturned = 1 Then
                                sMsg += StringTable.ReadString(1153287)
                            End If
                        End If
                        '-----------------------------------------------------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1142191)).ToString.Trim <> "" Then
                            sMsg += StringTable.ReadString(1153386)
                            If dataRow(StringTable.ReadString(1142191)).ToString.Trim = StringTable.ReadString(13381) And checksReturned = 0 Then
                                sMsg += StringTable.ReadString(1153501)
                            End If
                            If dataRow(StringTable.ReadString(1142191)).ToString.Trim = StringTable.ReadString(13378) And checksReturned = 1 Then
                                sMsg += StringTable.ReadString(1153501)
                            End If
                        End If
                        '-----------------------------------------------------------------------------------------------------------------------------------------
                        If dataRow(StringTable.ReadString(1126404)).ToString.Trim <> "" Then
                            camount = CDec(Val(dataRow(StringTable.ReadString(1126404)).ToString.Replace(",", "")) * 100)
                            sMsg += StringTable.ReadString(1140195)
                            sMsg = sMsg & StringTable.ReadString(1140268) & camount.ToString & StringTable.ReadString(1056540)
                        End If
                        '-----------------------------------------------------------------------------------------------------------------------------------------
                        sMsg += StringTable.ReadString(1141887)
                        sMsg += StringTable.ReadString(1141950)
                        sMsg += StringTable.ReadString(1139611)
                        sMsg += StringTable.ReadString(1139678)
                    Next
                    '-----------------------------------------------------------------------------------------------------------------------------------------------
                    If DictionaryAddIn.ShowErrorMessages Then
                        DictionaryAddIn.ShowMessage(sMsg, DictionaryAddIn.ProductName & StringTable.ReadString(1142017), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Else
                        LookupHandlers.ShowTextInExternalTool(sMsg)
                    End If
                    '-----------------------------------------------------------------------------------------------------------------------------------------------------
                Catch ex As Exception
                    Dim messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(1142030) & DictionaryAddIn.ProductName & StringTable.ReadString(1142065) & ex.Message, DictionaryAddIn.ProductName, 0, 0, "", Color.Red, StringTable.ReadString(12546))
                End Try
            End If
        End Sub
    End Class
End Namespace
