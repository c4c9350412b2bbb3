Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub CopyReportToClipboard(sender As Object, e As EventArgs)
            Dim sqlcmd As SqlCommand = Nothing
            Dim sqlstr, sqlfields As String
            Dim dtclipboard As New DataTable
            DictionaryAddIn.Importing = False
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
                Exit Sub
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(dtclipboard) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3579320), StringTable.ReadString(3579572), 0, 4, 16) = MsgBoxResult.Yes Then
                    ClipboardReporter.CopyToClipboardFromTrx()
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            DictionaryAddIn.EnsureConnected(False)
            If DictionaryAddIn.TargetWindow.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3579635), StringTable.ReadString(3579710), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            Try
                sqlcmd = New SqlCommand
                Dim dtoldcolumn As String
                Dim colfound As Integer
                Dim dtcolnamewant(23) As String
                Dim dtcoltype(23) As String
                Dim dtcolsize(23) As Integer

                dtcolnamewant(0) = StringTable.ReadString(787258)
                dtcolnamewant(1) = StringTable.ReadString(3579753)
                dtcolnamewant(2) = StringTable.ReadString(787241)
                dtcolnamewant(3) = StringTable.ReadString(3579770)
                dtcolnamewant(4) = StringTable.ReadString(3579787)
                dtcolnamewant(5) = StringTable.ReadString(3579804)
                dtcolnamewant(6) = StringTable.ReadString(1092912)
                dtcolnamewant(7) = StringTable.ReadString(3545512)
                dtcolnamewant(8) = StringTable.ReadString(3545546)
                dtcolnamewant(9) = StringTable.ReadString(3545563)
                dtcolnamewant(10) = StringTable.ReadString(3545631)
                dtcolnamewant(11) = StringTable.ReadString(3545597)
                dtcolnamewant(12) = StringTable.ReadString(3545529)
                dtcolnamewant(13) = StringTable.ReadString(3545580)
                dtcolnamewant(14) = StringTable.ReadString(3545614)
                dtcolnamewant(15) = StringTable.ReadString(3025204)
                dtcolnamewant(16) = StringTable.ReadString(3025221)
                dtcolnamewant(17) = StringTable.ReadString(2785631)
                dtcolnamewant(18) = StringTable.ReadString(2785614)
                dtcolnamewant(19) = StringTable.ReadString(888720)
                dtcolnamewant(20) = StringTable.ReadString(888739)
                dtcolnamewant(21) = StringTable.ReadString(888758)
                dtcolnamewant(22) = StringTable.ReadString(888777)
                dtcolnamewant(23) = StringTable.ReadString(888796)
                dtcoltype(0) = StringTable.ReadString(95057)
                dtcoltype(1) = StringTable.ReadString(95057)
                dtcoltype(2) = StringTable.ReadString(95057)
                dtcoltype(3) = StringTable.ReadString(95057)
                dtcoltype(4) = StringTable.ReadString(95057)
                dtcoltype(5) = StringTable.ReadString(95057)
                dtcoltype(6) = StringTable.ReadString(95057)
                dtcoltype(7) = StringTable.ReadString(107892)
                dtcoltype(8) = StringTable.ReadString(107892)
                dtcoltype(9) = StringTable.ReadString(107892)
                dtcoltype(10) = StringTable.ReadString(107892)
                dtcoltype(11) = StringTable.ReadString(107892)
                dtcoltype(12) = StringTable.ReadString(107892)
                dtcoltype(13) = StringTable.ReadString(107892)
                dtcoltype(14) = StringTable.ReadString(107892)
                dtcoltype(15) = StringTable.ReadString(107892)
                dtcoltype(16) = StringTable.ReadString(107892)
                dtcoltype(17) = StringTable.ReadString(107705)
                dtcoltype(18) = StringTable.ReadString(107705)
                dtcoltype(19) = StringTable.ReadString(95057)
                dtcoltype(20) = StringTable.ReadString(95057)
                dtcoltype(21) = StringTable.ReadString(95057)
                dtcoltype(22) = StringTable.ReadString(95057)
                dtcoltype(23) = StringTable.ReadString(95057)
                dtcolsize(0) = 15
                dtcolsize(1) = 30
                dtcolsize(2) = 15
                dtcolsize(3) = 15
                dtcolsize(4) = 15
                dtcolsize(5) = 20
                dtcolsize(6) = 20
                dtcolsize(7) = 21
                dtcolsize(8) = 21
                dtcolsize(9) = 21
                dtcolsize(10) = 21
                dtcolsize(11) = 21
                dtcolsize(12) = 21
                dtcolsize(13) = 21
                dtcolsize(14) = 21
                dtcolsize(15) = 1
                dtcolsize(16) = 1
                dtcolsize(17) = 8
                dtcolsize(18) = 8
                dtcolsize(19) = 50
                dtcolsize(20) = 50
                dtcolsize(21) = 50
                dtcolsize(22) = 8000
                dtcolsize(23) = 8000

                For colfound = 0 To dtclipboard.Columns.Count - 1
                    dtoldcolumn = LookupHandlers.ExtractAlphanumericToken(dtclipboard.Rows(0)(colfound).ToString)
                    If StringTable.ReadString(3579821).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(787258)
                    ElseIf StringTable.ReadString(3579866).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3579753)
                    ElseIf StringTable.ReadString(1984067).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(787241)
                    ElseIf StringTable.ReadString(3579929).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3579770)
                    ElseIf StringTable.ReadString(3580016).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3579787)
                    ElseIf StringTable.ReadString(3580105).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3579804)
                    ElseIf StringTable.ReadString(3149287).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(1092912)
                    ElseIf StringTable.ReadString(3580190).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545512)
                    ElseIf StringTable.ReadString(3580233).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545546)
                    ElseIf StringTable.ReadString(3580300).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545563)
                    ElseIf StringTable.ReadString(3580371).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545631)
                    ElseIf StringTable.ReadString(3580450).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545597)
                    ElseIf StringTable.ReadString(3580523).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545529)
                    ElseIf StringTable.ReadString(3580570).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545580)
                    ElseIf StringTable.ReadString(3580639).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3545614)
                    ElseIf StringTable.ReadString(3110056).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3025204)
                    ElseIf StringTable.ReadString(3109932).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(3025221)
                    ElseIf StringTable.ReadString(3427064).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(2785631)
                    ElseIf StringTable.ReadString(3427021).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(2785614)
                    ElseIf StringTable.ReadString(889603).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(889694).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(889785).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(889876).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(889967).Contains(dtoldcolumn) And
                                    dtoldcolumn.Length > 2 Then
                        dtclipboard.Columns(colfound).ColumnName = StringTable.ReadString(888796)
                    End If
                Next
                For colfound = 0 To dtcolnamewant.Length - 1
                    If dtclipboard.Columns.IndexOf(dtcolnamewant(colfound)) = -1 Then
                        dtclipboard.Columns.Add(dtcolnamewant(colfound))
                    End If
                Next
                If dtclipboard.Columns.IndexOf(StringTable.ReadString(787258)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3580714), StringTable.ReadString(3580886), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                'Building SQL Statement from the lines of data selected from Clipboard
                sqlstr = StringTable.ReadString(890561)
                sqlstr += StringTable.ReadString(3580935)
                sqlstr += StringTable.ReadString(3581131)
                sqlfields = StringTable.ReadString(3582587)
                For colfound = 0 To dtcolnamewant.Length - 1
                    sqlfields = sqlfields & dtcolnamewant(colfound).ToString.Trim & StringTable.ReadString(798982)
                Next
                sqlfields = Mid(sqlfields, 1, Len(sqlfields) - 2) & StringTable.ReadString(892211)
                For rowindex As Integer = 1 To dtclipboard.Rows.Count - 1
                    sqlstr += sqlfields
                    For colfound = 0 To dtcolnamewant.Length - 1
                        If dtcoltype(colfound) = StringTable.ReadString(107892) Then
                            sqlstr = sqlstr + LookupHandlers.FormatAmount2(dtclipboard.Rows(rowindex)(dtcolnamewant(colfound)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf dtcoltype(colfound) = StringTable.ReadString(107705) Then
                            sqlstr = sqlstr & If(dtclipboard.Rows(rowindex)(dtcolnamewant(colfound)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dtclipboard.Rows(rowindex)(dtcolnamewant(colfound)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf dtcoltype(colfound) = StringTable.ReadString(95057) Then
                            sqlstr = sqlstr & LookupHandlers.FormatQuotedSegment(dtclipboard.Rows(rowindex)(dtcolnamewant(colfound)).ToString.Trim, dtcolsize(colfound), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            sqlstr = sqlstr & If(dtclipboard.Rows(rowindex)(dtcolnamewant(colfound)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dtclipboard.Rows(rowindex)(dtcolnamewant(colfound)).ToString.Trim, dtcolsize(colfound), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If
                    Next
                    sqlstr = Mid(sqlstr, 1, Len(sqlstr) - 2) & StringTable.ReadString(794957)
                Next
                sqlstr = sqlstr & StringTable.ReadString(3582652).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                sqlstr += StringTable.ReadString(3597116)
                sqlstr += StringTable.ReadString(910160)
                sqlcmd.Connection = DictionaryAddIn.Connection
                sqlcmd.CommandText = StringTable.ReadString(910211)
                sqlcmd.ExecuteNonQuery()
                sqlcmd.CommandText = StringTable.ReadString(910425)
                Dim rowcount As Integer = sqlcmd.ExecuteNonQuery()
                sqlcmd.Connection = DictionaryAddIn.Connection
                sqlcmd.CommandType = CommandType.Text
                sqlcmd.CommandText = sqlstr
                Dim paramSQLmessage As SqlParameter = sqlcmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                sqlcmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                sqlcmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                sqlcmd.ExecuteNonQuery()
                Dim SQLmessage As String = sqlcmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                sqlcmd.CommandText = StringTable.ReadString(910211)
                DictionaryAddIn.BypassTriggers = True
                sqlcmd.ExecuteNonQuery()
                DictionaryAddIn.BypassTriggers = False
                DictionaryAddIn.ShowMessage(SQLmessage.Trim, StringTable.ReadString(3597290), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                Clipboard.Clear()
            Catch err As Exception
                DictionaryAddIn.BypassTriggers = False
                DictionaryAddIn.ShowMessage(err.Message, StringTable.ReadString(3580886), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            Finally
                If sqlcmd IsNot Nothing Then sqlcmd.Dispose()
            End Try

        End Sub

    End Class
End Namespace
