Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Namespace App
Partial Class ClickHandlers

    Private Shared _receiptSource As DictionaryAddIn.WindowBounds

#Region "CARGADO DE DOCS------------------------------------------------------------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Opens a non-modal KeyEntryForm for the receipt currently shown in the receivings entry
    ''' window. The key is the trimmed PopType value and the pending text is the trimmed
    ''' PopReceiptNumber value. It differs from ShowReceiptHeader only in the Action string it sets.
    ''' </summary>
    Public Shared Sub ShowReceiptDetails(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New KeyEntryForm
        f.Action = StringTable.ReadString(887855)
        f.KeyValue = DictionaryAddIn.ReceivingsEntryWindow.PopType.Value.ToString.Trim
        f.PendingText = DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.Value.Trim
        f.Show()

    End Sub
#End Region

    ''' <summary>
    ''' Turns pasted clipboard rows into one SQL batch and runs it. Row 0 of the pasted table is
    ''' read as a header and mapped to fixed column names. Each later row becomes one block of
    ''' generated command text, and the text returned through an output parameter is shown to the
    ''' user.
    ''' </summary>
    Public Shared Sub PasteReceivings(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Cmd As New System.Data.SqlClient.SqlCommand
        Dim prelimxml As String
        Dim cadxml As String
        Dim Datos As DataTable = New DataTable()

        ' Importing is reset at entry, before any guard can exit, so it ends up False whatever
        ' path the handler takes.
        DictionaryAddIn.Importing = False
        ' Both flags are always evaluated because And does not short-circuit. The handler
        ' continues when either flag is True and stops with a red message only when both are
        ' False.
        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(887872), StringTable.ReadString(782930), 0, 0, CStr(0), Drawing.Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        ' When the clipboard cannot be loaded into Datos, a dialog is shown and a report is copied
        ' only if it returns 6. Either way nothing more runs, since the import lives in the Else
        ' branch.
        If Not LookupHandlers.PasteClipboardIntoTable(Datos) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(888050), StringTable.ReadString(888304), 0, 4, 16) = 6 Then
                ClipboardReporter.CopyReport()
                Exit Sub
            End If
        Else
            ' The guards run in a fixed order: error state, busy state, connection, then unsaved
            ' changes in the receivings entry proxy. Each one shows its own message and exits
            ' before any SQL is sent.
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If DictionaryAddIn.IsProcessing Then
                Dim busyShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            ' The connection is checked before IsChanged is read and before
            ' DictionaryAddIn.Connection is used by the commands further down.
            DictionaryAddIn.EnsureConnected(False)
            If DictionaryAddIn.ReceivingsEntryProxy.IsChanged Then
                Dim changedShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(888369), StringTable.ReadString(888446), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            Try
                Dim Palabra_busq As String
                Dim Insm As Integer
                ' The target column names, in the order they appear in the generated text.
                ' tablaxfacttip and longcad are read by the same index, so all three arrays must
                ' keep the same length (21) and order.
                Dim tablaxfactENC As String() = {StringTable.ReadString(786916), StringTable.ReadString(786939), StringTable.ReadString(786958),
                                                 StringTable.ReadString(888491), StringTable.ReadString(888502), StringTable.ReadString(888513),
                                                 StringTable.ReadString(888524), StringTable.ReadString(888535), StringTable.ReadString(888546),
                                                 StringTable.ReadString(888557), StringTable.ReadString(888568), StringTable.ReadString(888579),
                                                 StringTable.ReadString(888596), StringTable.ReadString(888631), StringTable.ReadString(888662),
                                                 StringTable.ReadString(888691), StringTable.ReadString(888720), StringTable.ReadString(888739),
                                                 StringTable.ReadString(888758), StringTable.ReadString(888777), StringTable.ReadString(888796)}
                Dim tablaxfacttip As String() = {StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057)}
                ' Per-column length limits, passed as the length argument to FormatQuotedSegment
                ' or ExtractLeadingSegment. For example, column 0 gets 3, column 1 gets 30 and the
                ' last two get 8000.
                Dim longcad As Integer() = {3, 30, 15, 200, 200, 200, 200, 200, 200, 200, 200, 1000, 200, 1000, 1000, 1000, 50, 50, 50, 8000, 8000}

                ' Each pasted column is renamed by matching its header cell. The alphanumeric
                ' token from row 0 must be longer than 2 characters and must occur as a substring
                ' in one of the candidate strings. The first matching branch wins, so branch order
                ' matters, and columns that match nothing keep their pasted names. If two columns
                ' map to the same name, the DataTable raises an exception and the outer Catch
                ' shows it. A table without row 0 also throws here.
                For Insm = 0 To Datos.Columns.Count - 1
                    Palabra_busq = CStr(LookupHandlers.ExtractAlphanumericToken(Datos.Rows(0).Item(Insm).ToString))
                    If StringTable.ReadString(888815).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(786916)
                    ElseIf StringTable.ReadString(888864).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(786939)
                    ElseIf StringTable.ReadString(888917).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(786958)
                    ElseIf StringTable.ReadString(888964).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888491)
                    ElseIf StringTable.ReadString(889005).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888502)
                    ElseIf StringTable.ReadString(889050).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888513)
                    ElseIf StringTable.ReadString(889087).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888524)
                    ElseIf StringTable.ReadString(889114).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888535)
                    ElseIf StringTable.ReadString(889141).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888546)
                    ElseIf StringTable.ReadString(889174).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888557)
                    ElseIf StringTable.ReadString(889225).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888568)
                    ElseIf StringTable.ReadString(889276).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888579)
                    ElseIf StringTable.ReadString(889337).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888596)
                    ElseIf StringTable.ReadString(889410).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888631)
                    ElseIf StringTable.ReadString(889477).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888662)
                    ElseIf StringTable.ReadString(889540).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888691)
                    ElseIf StringTable.ReadString(889603).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(889694).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(889785).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(889876).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(889967).Contains(Palabra_busq) And Palabra_busq.Length > 2 Then
                        Datos.Columns(Insm).ColumnName = StringTable.ReadString(888796)
                    End If
                Next

                ' Only the first two target columns are required. Or evaluates both lookups, and a
                ' missing one stops the import with an error message.
                If Datos.Columns.IndexOf(StringTable.ReadString(786916)) = -1 Or Datos.Columns.IndexOf(StringTable.ReadString(786939)) = -1 Then
                    Dim resul As Boolean
                    resul = DictionaryAddIn.ShowMessage(StringTable.ReadString(890058), StringTable.ReadString(890510), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' Every missing target column is added so the by-name lookups below never fail.
                ' Added cells are DBNull, whose ToString is empty, so they take the empty-value
                ' paths of the formatters.
                For Insm = 0 To tablaxfactENC.Length - 1
                    If Datos.Columns.IndexOf(tablaxfactENC(Insm)) = -1 Then
                        Datos.Columns.Add(tablaxfactENC(Insm))
                    End If
                Next

                ' Fixed opening fragments of the batch text; the per-row blocks and the trailer
                ' are appended to this.
                prelimxml = StringTable.ReadString(890561)
                prelimxml += StringTable.ReadString(890594)
                prelimxml += StringTable.ReadString(890794)

                ' cadxml is the prefix repeated for every data row. Each column name is followed
                ' by the 798982 separator, and Mid then drops the last two characters, meaning the
                ' separator after the final name, before the closing fragment is added.
                cadxml = StringTable.ReadString(892144)
                For Insm = 0 To tablaxfactENC.Length - 1
                    cadxml = cadxml & tablaxfactENC(Insm).ToString.Trim & StringTable.ReadString(798982)
                Next
                cadxml = Mid(cadxml, 1, Len(cadxml) - 2) & StringTable.ReadString(892211)

                ' Starts at 1 so the header row is not emitted. Pasting 5 rows yields 4 row
                ' blocks, and a header-only paste yields none.
                For Renglon As Integer = 1 To Datos.Rows.Count - 1
                    prelimxml += cadxml
                    For Insm = 0 To tablaxfactENC.Length - 1
                        ' The type tag picks the formatter. It can be an amount with 2 decimals,
                        ' or a date wrapped in the 892234/892273 fragments. It can also be a
                        ' quoted segment limited by longcad, or a leading segment wrapped in 18808
                        ' delimiters. In the date and default branches, an empty cell emits the
                        ' 841564 fragment instead.
                        If tablaxfacttip(Insm) = StringTable.ReadString(107892) Then
                            prelimxml = prelimxml + LookupHandlers.FormatAmount2(Datos.Rows(Renglon).Item(tablaxfactENC(Insm)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf tablaxfacttip(Insm) = StringTable.ReadString(107705) Then
                            prelimxml = prelimxml & If(Datos.Rows(Renglon).Item(tablaxfactENC(Insm)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(Datos.Rows(Renglon).Item(tablaxfactENC(Insm)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf tablaxfacttip(Insm) = StringTable.ReadString(95057) Then
                            prelimxml = prelimxml & LookupHandlers.FormatQuotedSegment(Datos.Rows(Renglon).Item(tablaxfactENC(Insm)).ToString.Trim, longcad(Insm), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            prelimxml = prelimxml & If(Datos.Rows(Renglon).Item(tablaxfactENC(Insm)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(Datos.Rows(Renglon).Item(tablaxfactENC(Insm)).ToString.Trim, longcad(Insm), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If
                    Next
                    ' As with cadxml, the final two characters (the separator after the last
                    ' value) are removed before the row terminator is appended.
                    prelimxml = Mid(prelimxml, 1, Len(prelimxml) - 2) & StringTable.ReadString(794957)
                Next

                ' The trailer contains a placeholder that is replaced with ServerName2 before the
                ' closing fragments are added.
                prelimxml = prelimxml & StringTable.ReadString(892278).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                prelimxml += StringTable.ReadString(909982)
                prelimxml += StringTable.ReadString(910160)

                ' The 910211 statement runs before the batch and again in the Finally below,
                ' followed here by the 910425 setup statement. The batch therefore always starts
                ' from the same state and is cleaned up after.
                Cmd.Connection = DictionaryAddIn.Connection
                Cmd.CommandText = StringTable.ReadString(910211)
                Dim siEliminó As Integer = Cmd.ExecuteNonQuery

                Cmd.CommandText = StringTable.ReadString(910425)
                Dim setupRows As Integer = Cmd.ExecuteNonQuery

                Cmd.Connection = DictionaryAddIn.Connection
                Cmd.CommandType = Data.CommandType.Text
                Cmd.CommandText = prelimxml
                ' The batch result comes back through this VarChar output parameter. Its declared
                ' size of 4000 caps the text read into respuestaxml.
                Dim resulxml As SqlParameter = Cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                Cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                Cmd.CommandTimeout = DictionaryAddIn.CommandTimeout
                ' BypassTriggers is True only while the batch runs. It is reset in the Finally and
                ' again in the outer Catch.
                DictionaryAddIn.BypassTriggers = True
                Dim respuestaxml As String
                ' If the batch throws, the Finally still resets the flag and reruns the cleanup
                ' statement before the exception reaches the outer Catch. If that cleanup throws
                ' as well, its exception replaces the original one.
                Try
                    Dim loadedRows As Integer = Cmd.ExecuteNonQuery
                    respuestaxml = Cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    Cmd.CommandText = StringTable.ReadString(910211)
                    Dim clearedRows As Integer = Cmd.ExecuteNonQuery
                End Try

                ' The clipboard is cleared only after a successful run. On any failure it keeps
                ' the pasted data, so the paste can be retried.
                Dim resultShown As Boolean = DictionaryAddIn.ShowMessage(respuestaxml.Trim, StringTable.ReadString(912704), 0, 0, "", Drawing.Color.LimeGreen, StringTable.ReadString(12546))
                System.Windows.Forms.Clipboard.Clear()

            Catch ex As Exception
                ' This also covers exceptions raised before the inner Try, such as header mapping
                ' or the setup statements, and the message shows the exception text in red.
                DictionaryAddIn.BypassTriggers = False
                Dim msgbox As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(890510), 0, 16, "", Drawing.Color.Red, StringTable.ReadString(12546))
            End Try
        End If

    End Sub 'FIN del copy paste----------------------------------------------

    ''' <summary>
    ''' Same as ShowReceiptDetails, but sets a different Action on the KeyEntryForm. Key and pending
    ''' text come from the same PopType and PopReceiptNumber values.
    ''' </summary>
    Public Shared Sub ShowReceiptHeader(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New KeyEntryForm
        f.Action = StringTable.ReadString(912771)
        f.KeyValue = DictionaryAddIn.ReceivingsEntryWindow.PopType.Value.ToString.Trim
        f.PendingText = DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.Value.Trim
        f.Show()
    End Sub
End Class
End Namespace
