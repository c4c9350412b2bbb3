Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms

Namespace App
Partial Friend Class ClickHandlers
    Public Shared Sub PasteComponentTransaction(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim command As SqlCommand = New SqlCommand
        Dim stockDataSet As DataSet = New DataSet
        Dim reader As SqlDataReader
        Dim sourceTable As DataTable = New DataTable()
        Dim spareTable As DataTable = New DataTable()
        Dim destTable As DataTable = New DataTable()
        Dim dtmDate As Date
        Dim strarryNewColnames() As String
        Dim strarryNewOldcolnames() As String
        Dim iColExpectedDataTypeCode() As Integer
        Dim ErrVal As Integer
        If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
            Dim msgAddinWnd As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(sourceTable) Then
            ErrVal = LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1091106) & DictionaryAddIn.MessageSuffix & StringTable.ReadString(795755), StringTable.ReadString(1091320) & DictionaryAddIn.MessageSuffix, 0, 4, 16)
            If ErrVal = 6 Then
                ClipboardReporter.CopyDiagnosticsReport()
            End If
            Exit Sub
        End If
        If DictionaryAddIn.DestinationWindowOpen Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        If DictionaryAddIn.IsProcessing = True Then
            Dim msgAddinWnd As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If


        Dim refnum = DictionaryAddIn.ComponentTrxEntryWindow.PickNumber.Value.ToString

        If refnum.Trim = "" Then
            Dim msgAddinWnd As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1091339), StringTable.ReadString(1091320) & DictionaryAddIn.MessageSuffix, 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        strarryNewColnames = {StringTable.ReadString(1091521), StringTable.ReadString(787124), StringTable.ReadString(1091530), StringTable.ReadString(915880), StringTable.ReadString(1060032), StringTable.ReadString(1091553), StringTable.ReadString(1091572)}
        strarryNewOldcolnames = {StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057)}
        iColExpectedDataTypeCode = {CInt(2), CInt(31), CInt(11), CInt(21), CInt(11), CInt(11), CInt(23)}


        Dim iColTemp As Integer
        Dim clmnName As String
        For iColTemp = 0 To sourceTable.Columns.Count - 1
            clmnName = LookupHandlers.ExtractAlphanumericToken(sourceTable.Rows(0).Item(iColTemp).ToString)


            If StringTable.ReadString(1053915).Contains(clmnName) And clmnName.Length > 2 Then
                sourceTable.Columns(iColTemp).ColumnName = StringTable.ReadString(787124)

            ElseIf StringTable.ReadString(1091595).Contains(clmnName) And clmnName.Length > 2 Then
                sourceTable.Columns(iColTemp).ColumnName = StringTable.ReadString(1091530)

            ElseIf StringTable.ReadString(1091692).Contains(clmnName) And clmnName.Length > 2 Then
                sourceTable.Columns(iColTemp).ColumnName = StringTable.ReadString(915880)

            ElseIf StringTable.ReadString(1091713).Contains(clmnName) And clmnName.Length > 2 Then
                sourceTable.Columns(iColTemp).ColumnName = StringTable.ReadString(1060032)

            ElseIf StringTable.ReadString(1091776).Contains(clmnName) And clmnName.Length > 2 Then
                sourceTable.Columns(iColTemp).ColumnName = StringTable.ReadString(1091553)

            ElseIf StringTable.ReadString(1091821).Contains(clmnName) And clmnName.Length > 2 Then
                sourceTable.Columns(iColTemp).ColumnName = StringTable.ReadString(1091572)
            End If

        Next
        If sourceTable.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Then
            Dim msgAddinWnd As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1091864), StringTable.ReadString(1091320) & DictionaryAddIn.MessageSuffix, 0, 16, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If


        Dim strTemp As String = ""
        strTemp = BuildFieldList(sourceTable, strarryNewColnames)

        If strTemp = "" OrElse CShort(DictionaryAddIn.PromptLogin(strTemp, StringTable.ReadString(1023725) & DictionaryAddIn.MessageSuffix, "", 4, 16, "", Color.Gold, StringTable.ReadString(12546), "", "", "")) = 6 Then

            Dim Col As Integer
            For Col = 0 To strarryNewColnames.Length - 1
                If sourceTable.Columns.IndexOf(strarryNewColnames(Col)) = -1 Then
                    sourceTable.Columns.Add(strarryNewColnames(Col))
                End If
            Next

            Try
                Dim rCount As Integer
                For rCount = 1 To sourceTable.Rows.Count - 1
                    For iCol = 0 To strarryNewColnames.Length - 1
                        If strarryNewOldcolnames(iCol) = StringTable.ReadString(107892) Then
                            Dim formattedValue = CStr(LookupHandlers.FormatAmount2(sourceTable.Rows(rCount).Item(strarryNewColnames(iCol)).ToString.Trim, StringTable.ReadString(13378), 2))
                        ElseIf strarryNewOldcolnames(iCol) = StringTable.ReadString(107705) Then
                            If sourceTable.Rows(rCount).Item(strarryNewColnames(iCol)).ToString.Trim <> "" Then
                                Dim formattedDate = StringTable.ReadString(928979) & LookupHandlers.FormatDate(sourceTable.Rows(rCount).Item(strarryNewColnames(iCol)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)
                            End If
                        Else
                            Dim formattedValue = sourceTable.Rows(rCount).Item(strarryNewColnames(iCol)).ToString.Trim
                        End If
                    Next
                Next

                Dim DestTableSql As String
                DestTableSql = StringTable.ReadString(1092032) & refnum.Trim & StringTable.ReadString(1092262)
                DictionaryAddIn.EnsureConnected(False)
                command.Connection = DictionaryAddIn.Connection

                command.CommandText = DestTableSql
                reader = command.ExecuteReader

                Dim Dt As DataTable = New DataTable()
                destTable.Load(reader)


                Dim dRowdest As Object, dRowSource As Object
                For Each dRowdest In destTable.Rows
                    For Each dRowSource In sourceTable.Rows
                        If dRowdest(StringTable.ReadString(787124)).ToString.ToUpper.Trim = dRowSource(StringTable.ReadString(787124)).ToString.ToUpper.Trim Then
                            dRowdest(StringTable.ReadString(1053498)) = dRowSource(StringTable.ReadString(1053498))
                            If Not IsDBNull(dRowSource(StringTable.ReadString(1053519))) Then dRowdest(StringTable.ReadString(1053519)) = dRowSource(StringTable.ReadString(1053519))
                            If Not IsDBNull(dRowSource(StringTable.ReadString(1053538))) Then dRowdest(StringTable.ReadString(1053538)) = dRowSource(StringTable.ReadString(1053538))
                        End If
                    Next
                Next


                Dim strsql As String
                strsql = ""
                strsql = strsql & StringTable.ReadString(1055901)
                strsql = strsql & StringTable.ReadString(1056077)
                strsql = strsql & StringTable.ReadString(1056217)

                Dim iRec As Integer = 1
                For Each dRowdest In destTable.Rows
                    strsql = strsql & StringTable.ReadString(1056302) & iRec.ToString & StringTable.ReadString(1056331)

                    If dRowdest(StringTable.ReadString(1053827)).ToString.Trim <> "" Then
                        strsql = strsql & StringTable.ReadString(1056420) & iRec.ToString & StringTable.ReadString(1056449) & dRowdest(StringTable.ReadString(1053827)) & StringTable.ReadString(1056540)
                    End If

                    strsql = strsql & StringTable.ReadString(1056302) & iRec.ToString & StringTable.ReadString(1056547)
                    If dRowdest(StringTable.ReadString(1053498)) <> 0 Then
                        Dim Qty = FormatNumber(dRowdest(StringTable.ReadString(1053498)) * (10 ^ dRowdest(StringTable.ReadString(1053557))), 0).ToString
                        strsql = strsql & StringTable.ReadString(1056420) & iRec.ToString & StringTable.ReadString(1056636) & Qty & StringTable.ReadString(1056540)
                    End If

                    strsql = strsql & StringTable.ReadString(1056302) & iRec.ToString & StringTable.ReadString(1056727)
                    strsql = strsql & StringTable.ReadString(1056302) & iRec.ToString & StringTable.ReadString(1056818)
                    strsql = strsql & StringTable.ReadString(1056302) & iRec.ToString & StringTable.ReadString(1056925)

                    If dRowdest(StringTable.ReadString(1053519)) <> CDate(StringTable.ReadString(95327)) Then
                        dtmDate = CDate(dRowdest(StringTable.ReadString(1053519)))
                        strsql = strsql & StringTable.ReadString(1056420) & iRec.ToString & StringTable.ReadString(1057012) & dtmDate.ToString(StringTable.ReadString(1057101)) & StringTable.ReadString(1056540)
                    End If

                    strsql = strsql & StringTable.ReadString(1056302) & iRec.ToString & StringTable.ReadString(1057118)

                    If dRowdest(StringTable.ReadString(1053538)) <> CDate(StringTable.ReadString(95327)) Then
                        dtmDate = CDate(dRowdest(StringTable.ReadString(1053538)))
                        strsql = strsql & StringTable.ReadString(1056420) & iRec.ToString & StringTable.ReadString(1057205) & dtmDate.ToString(StringTable.ReadString(1057294)) & StringTable.ReadString(1056540)
                    End If

                    If dRowdest(StringTable.ReadString(1053591)).ToString.Trim <> "" Or dRowdest(StringTable.ReadString(1053696)).ToString.Trim <> "" Then
                        strsql = strsql & StringTable.ReadString(1057307)
                        strsql = strsql & StringTable.ReadString(1057386)
                        strsql = strsql & StringTable.ReadString(1057469)
                    End If

                    Dim segments() As String
                    If dRowdest(StringTable.ReadString(1053591)).ToString.Trim <> "" Then
                        segments = dRowdest(StringTable.ReadString(1053591)).ToString.Trim.Split("-"c)
                        For iSeg As Integer = 1 To DictionaryAddIn.RecordCount
                            strsql = strsql & StringTable.ReadString(1057689) & iSeg.ToString.Trim & StringTable.ReadString(1057825)
                            strsql = strsql & StringTable.ReadString(1057834) & iSeg.ToString.Trim & StringTable.ReadString(1057970) & segments(iSeg - 1).Trim & StringTable.ReadString(1056540)
                        Next
                    End If

                    If dRowdest(StringTable.ReadString(1053696)).ToString.Trim <> "" Then
                        segments = dRowdest(StringTable.ReadString(1053696)).ToString.Trim.Split("-"c)
                        For iSeg As Integer = 1 To DictionaryAddIn.RecordCount
                            strsql = strsql & StringTable.ReadString(1057981) & iSeg.ToString.Trim & StringTable.ReadString(1057825)
                            strsql = strsql & StringTable.ReadString(1058115) & iSeg.ToString.Trim & StringTable.ReadString(1057970) & segments(iSeg - 1).Trim & StringTable.ReadString(1056540)
                        Next
                    End If

                    If dRowdest(StringTable.ReadString(1053591)).ToString.Trim <> "" Or dRowdest(StringTable.ReadString(1053696)).ToString.Trim <> "" Then
                        strsql = strsql & StringTable.ReadString(1058249)
                        strsql = strsql & StringTable.ReadString(1058308)
                        strsql = strsql & StringTable.ReadString(1058371)
                        strsql = strsql & StringTable.ReadString(1058543)
                    End If

                    strsql = strsql & StringTable.ReadString(1056217)
                    strsql = strsql & StringTable.ReadString(1058806)
                    iRec = iRec + 1
                Next
                strsql = strsql & StringTable.ReadString(1058371)

                If DictionaryAddIn.ShowErrorMessages Then
                    DictionaryAddIn.ShowMessage(strsql, StringTable.ReadString(1058982), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Else
                    LookupHandlers.ShowTextInExternalTool(strsql)
                    Clipboard.Clear()

                End If

            Catch ex As Exception

                DictionaryAddIn.ShowMessage(StringTable.ReadString(1059017) & ex.Message, StringTable.ReadString(849692), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try
        End If
    End Sub
End Class
End Namespace
