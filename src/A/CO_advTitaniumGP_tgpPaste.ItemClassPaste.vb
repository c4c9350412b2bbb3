' Imports clipboard rows into the tglItemClass table in one SQL batch. A guard chain checks the
' feature flag, the clipboard contents, product state, and unsaved changes in the item class
' window, stopping at the first failure. Row 0 of the pasted table holds headers, which are mapped
' onto a fixed list of 56 column names. Each later row becomes one INSERT in a transaction, and
' the count of new rows comes back through the @IX output parameter. The work uses the shared
' connection CO_sConn, which CO_sConnOpen must open before any command runs.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports A.CO_advTitaniumGP_tgpPasteTemplates
Namespace A
  Partial Public Class CO_advTitaniumGP_tgpPaste
    ''' <summary>
    ''' Runs each guard in turn and exits after showing its message, so nothing reaches the database
    ''' until every check passes. The clipboard is cleared only after the batch has run.
    ''' </summary>
    Shared Sub CO_ItemClassPaste(ByVal e As Object, ByVal g As EventArgs)
      Dim sResult, sColName As String
      Dim cmd As New SqlClient.SqlCommand
      Dim dtPaste As New DataTable
      Dim i, iRow As Integer
      Dim sSql, sInsert As String
      ' Reset before any check, so the shared flag is False on every exit path from this handler.
      CO_TemplateExtended = False
      If CO_rFeatureCopyPaste = 0 Then
        CO_advMessage("Copy / Paste", "Copy / Paste", 10, 6, 0, Color.Red, "")
      Else
        ' When the clipboard cannot be turned into dtPaste, the user is offered the template
        ' instead; only a return of 1 from CO_advTemplate builds it, and the handler exits either
        ' way.
        If Not CO_Clipboard2DataTable(dtPaste) Then
          If CO_advTemplate("advItemClass", "Import Through Excel Item Class", 1, 3, 135105) = 1 Then CO_GetItemClassTemplate()
          Exit Sub
        End If
        If CO_DisabledTitaniumGP Then
          CO_advMessage("Copy / Paste", "Copy / Paste", 10, 6, "", Nothing, "")
          Exit Sub
        End If
        If CO_FreeVersion Then
          CO_advMessage("Copy / Paste", "Copy / Paste", 10, 6, "", Nothing, "")
          Exit Sub
        End If
        ' The connection is opened before the unsaved-changes check, and the commands further down
        ' reuse it.
        CO_sConnOpen(0)
        ' A pending edit in the item class window blocks the paste, so the new rows cannot be
        ' mixed with an unsaved record.
        If CO_tnItemClassWindow.IsChanged Then
          CO_advMessage("Save / Discard", "Save / Discard", 10, 6, "", Nothing, "")
          Exit Sub
        End If

        Try
          ' Three parallel arrays share indexes 0 to 55. Items gives the target column names and
          ' their order in the INSERT. ColWid picks how each value is formatted, and TD is the
          ' second argument handed to CO_PrepString or CO_PrepSql for that column.
          Dim Items(55) As String
          Dim ColWid(55) As String
          Dim TD(55) As Integer
          Items(0) = "CLASSID"
          Items(1) = "DESCRIPTN"
          Items(2) = "SHRTDESC"
          Items(3) = "ITMTRKOP"
          Items(4) = "SERLTTOP"
          Items(5) = "INACTIVE"
          Items(6) = "LOTEXPWARN"
          Items(7) = "LOTNUMBERED"
          Items(8) = "LOTEXPNDATE"
          Items(9) = "LOTMXXDD"
          Items(10) = "LOTMNXDD"
          Items(11) = "LOTSLDAY"
          Items(12) = "LOTSLMO"
          Items(13) = "LOTSLYR"
          Items(14) = "LOTSLCD"
          Items(15) = "USCATVLS_1"
          Items(16) = "LOTORIGIN"
          Items(17) = "DFLTMINMGTTYPE"
          Items(18) = "LOTATRIBRULEID"
          Items(19) = "LOTATRIBTMPLID"
          Items(20) = "SERATRIBRULEID"
          Items(21) = "SERATRIBTMPLID"
          Items(22) = "SERATRIBMASKID"
          Items(23) = "LOTATRIBMASKID"
          Items(24) = "ADJCOGSACT"
          Items(25) = "ASSETACCT"
          Items(26) = "INVINDXACCT"
          Items(27) = "SLSINDXACCT"
          Items(28) = "ADJCOGSACTIDX"
          Items(29) = "ASSETIDX"
          Items(30) = "INVINDXIDX"
          Items(31) = "NEGINVACCT"
          Items(32) = "NEGINVIDX"
          Items(33) = "PURINDXACCT"
          Items(34) = "PURINDXIDX"
          Items(35) = "SLSINDXIDX"
          Items(36) = "VARPURACCT"
          Items(37) = "VARPURIDX"
          Items(38) = "WIPINDXACCT"
          Items(39) = "WIPINDXIDX"
          Items(40) = "INSRCOST"
          Items(41) = "PRCHSCLCT"
          Items(42) = "PRCNGMTH"
          Items(43) = "VARIANCEACCT"
          Items(44) = "VARIANCEIDX"
          Items(45) = "ACCRUACCT"
          Items(46) = "ACCRUIDX"
          Items(47) = "SVCCHARGE"
          Items(48) = "SERVICE"
          Items(49) = "SOPTYPE4RTN"
          Items(50) = "SOPTYPE4"
          Items(51) = "SOPTYPE3"
          Items(52) = "SOPTYPE26"
          Items(53) = "SOPTYPE2"
          Items(54) = "SOPTYPE1"
          Items(55) = "UOFM"
          ' Every entry here is "N" or "S", so each value goes either through CO_PrepAmount or
          ' through CO_PrepString in the value loop below.
          ColWid(0) = "S"
          ColWid(1) = "S"
          ColWid(2) = "N"
          ColWid(3) = "N"
          ColWid(4) = "N"
          ColWid(5) = "S"
          ColWid(6) = "N"
          ColWid(7) = "N"
          ColWid(8) = "N"
          ColWid(9) = "N"
          ColWid(10) = "N"
          ColWid(11) = "N"
          ColWid(12) = "N"
          ColWid(13) = "S"
          ColWid(14) = "N"
          ColWid(15) = "S"
          ColWid(16) = "N"
          ColWid(17) = "S"
          ColWid(18) = "S"
          ColWid(19) = "N"
          ColWid(20) = "S"
          ColWid(21) = "S"
          ColWid(22) = "S"
          ColWid(23) = "S"
          ColWid(24) = "S"
          ColWid(25) = "S"
          ColWid(26) = "N"
          ColWid(27) = "S"
          ColWid(28) = "S"
          ColWid(29) = "S"
          ColWid(30) = "S"
          ColWid(31) = "S"
          ColWid(32) = "S"
          ColWid(33) = "S"
          ColWid(34) = "S"
          ColWid(35) = "S"
          ColWid(36) = "S"
          ColWid(37) = "S"
          ColWid(38) = "S"
          ColWid(39) = "S"
          ColWid(40) = "S"
          ColWid(41) = "S"
          ColWid(42) = "S"
          ColWid(43) = "S"
          ColWid(44) = "N"
          ColWid(45) = "N"
          ColWid(46) = "N"
          ColWid(47) = "N"
          ColWid(48) = "N"
          ColWid(49) = "N"
          ColWid(50) = "N"
          ColWid(51) = "S"
          ColWid(52) = "S"
          ColWid(53) = "S"
          ColWid(54) = "S"
          ColWid(55) = "S"
          ' TD is only read by the "S", "D" and fallback branches; for "N" columns such as index 2
          ' the value 7 is not passed anywhere. CLASSID, at index 0, is an "S" column, so its 7
          ' goes to CO_PrepString.
          TD(0) = 7
          TD(1) = 7
          TD(2) = 7
          TD(3) = 1
          TD(4) = 1
          TD(5) = 1
          TD(6) = 1
          TD(7) = 1
          TD(8) = 1
          TD(9) = 1
          TD(10) = 1
          TD(11) = 1
          TD(12) = 1
          TD(13) = 1
          TD(14) = 1
          TD(15) = 1
          TD(16) = 1
          TD(17) = 1
          TD(18) = 6
          TD(19) = 6
          TD(20) = 6
          TD(21) = 6
          TD(22) = 6
          TD(23) = 6
          TD(24) = 6
          TD(25) = 6
          TD(26) = 6
          TD(27) = 6
          TD(28) = 6
          TD(29) = 6
          TD(30) = 6
          TD(31) = 6
          TD(32) = 6
          TD(33) = 6
          TD(34) = 6
          TD(35) = 6
          TD(36) = 6
          TD(37) = 6
          TD(38) = 6
          TD(39) = 6
          TD(40) = 6
          TD(41) = 1
          TD(42) = 1
          TD(43) = 6
          TD(44) = 6
          TD(45) = 6
          TD(46) = 6
          TD(47) = 6
          TD(48) = 6
          TD(49) = 6
          TD(50) = 6
          TD(51) = 6
          TD(52) = 6
          TD(53) = 6
          TD(54) = 6
          TD(55) = 7

          ' A header that is a known name itself, such as "SOPTYPE2", takes that name. For any
          ' other header branch order decides ties: CO_FixColumnName drops digits, so a header
          ' contained in several names takes the first one listed. If two pasted headers map to
          ' the same name, the second rename raises DuplicateNameException, and the Catch below
          ' reports it.
          For i = 0 To dtPaste.Columns.Count - 1
            ' Headers are read from row 0 of dtPaste. That row stays in the table, which is why
            ' the insert loop starts at row 1. A header that matches nothing keeps its original
            ' column name and is never read, because values are looked up only by names in Items.
            sColName = CO_FixColumnName(dtPaste.Rows(0)(i).ToString)
            ' An exact match is tried first on the trimmed, upper-cased raw header, before any
            ' digit-stripped partial match.
            If Array.IndexOf(Items, dtPaste.Rows(0)(i).ToString.Trim.ToUpper) >= 0 Then
              dtPaste.Columns(i).ColumnName = dtPaste.Rows(0)(i).ToString.Trim.ToUpper
            ElseIf "CLASSID".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "CLASSID"
            ElseIf "DESCRIPTN".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "DESCRIPTN"
            ElseIf "SHRTDESC".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SHRTDESC"
            ElseIf "ITMTRKOP".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "ITMTRKOP"
            ElseIf "SERLTTOP".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SERLTTOP"
            ElseIf "INACTIVE".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "INACTIVE"
            ElseIf "LOTEXPWARN".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTEXPWARN"
            ElseIf "LOTNUMBERED".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTNUMBERED"
            ElseIf "LOTEXPNDATE".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTEXPNDATE"
            ElseIf "LOTMXXDD".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTMXXDD"
            ElseIf "LOTMNXDD".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTMNXDD"
            ElseIf "LOTSLDAY".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTSLDAY"
            ElseIf "LOTSLMO".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTSLMO"
            ElseIf "LOTSLYR".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTSLYR"
            ElseIf "LOTSLCD".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTSLCD"
            ElseIf "USCATVLS_1".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "USCATVLS_1"
            ElseIf "LOTORIGIN".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTORIGIN"
            ElseIf "DFLTMINMGTTYPE".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "DFLTMINMGTTYPE"
            ElseIf "LOTATRIBRULEID".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTATRIBRULEID"
            ElseIf "LOTATRIBTMPLID".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTATRIBTMPLID"
            ElseIf "SERATRIBRULEID".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SERATRIBRULEID"
            ElseIf "SERATRIBTMPLID".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SERATRIBTMPLID"
            ElseIf "SERATRIBMASKID".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SERATRIBMASKID"
            ElseIf "LOTATRIBMASKID".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "LOTATRIBMASKID"
            ElseIf "ADJCOGSACT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "ADJCOGSACT"
            ElseIf "ASSETACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "ASSETACCT"
            ElseIf "INVINDXACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "INVINDXACCT"
            ElseIf "SLSINDXACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SLSINDXACCT"
            ElseIf "ADJCOGSACTIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "ADJCOGSACTIDX"
            ElseIf "ASSETIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "ASSETIDX"
            ElseIf "INVINDXIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "INVINDXIDX"
            ElseIf "NEGINVACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "NEGINVACCT"
            ElseIf "NEGINVIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "NEGINVIDX"
            ElseIf "PURINDXACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "PURINDXACCT"
            ElseIf "PURINDXIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "PURINDXIDX"
            ElseIf "SLSINDXIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SLSINDXIDX"
            ElseIf "VARPURACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "VARPURACCT"
            ElseIf "VARPURIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "VARPURIDX"
            ElseIf "WIPINDXACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "WIPINDXACCT"
            ElseIf "WIPINDXIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "WIPINDXIDX"
            ElseIf "INSRCOST".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "INSRCOST"
            ElseIf "PRCHSCLCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "PRCHSCLCT"
            ElseIf "PRCNGMTH".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "PRCNGMTH"
            ElseIf "VARIANCEACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "VARIANCEACCT"
            ElseIf "VARIANCEIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "VARIANCEIDX"
            ElseIf "ACCRUACCT".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "ACCRUACCT"
            ElseIf "ACCRUIDX".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "ACCRUIDX"
            ElseIf "SVCCHARGE".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SVCCHARGE"
            ElseIf "SERVICE".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SERVICE"
            ElseIf "SOPTYPE4RTN".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SOPTYPE4RTN"
            ElseIf "SOPTYPE4".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SOPTYPE4"
            ElseIf "SOPTYPE3".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SOPTYPE3"
            ElseIf "SOPTYPE26".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SOPTYPE26"
            ElseIf "SOPTYPE2".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SOPTYPE2"
            ElseIf "SOPTYPE1".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "SOPTYPE1"
            ElseIf "UOFM".Contains(sColName) And sColName.Length > 0 Then
              dtPaste.Columns(i).ColumnName = "UOFM"
            End If
          Next i
          ' Both CLASSID and DESCRIPTN must be present after renaming; either one missing stops
          ' the paste before any SQL is built.
          If dtPaste.Columns.IndexOf("CLASSID") = -1 Or dtPaste.Columns.IndexOf("DESCRIPTN") = -1 Then
            CO_advMessage("Required Columns", "Required Columns", 10, 6, "", Nothing, "")
            Exit Sub
          End If
          ' Columns the user did not paste are added empty. Reading them gives DBNull, whose
          ' ToString is "", so every Items name can be indexed safely and falls to each
          ' formatter's empty-input handling.
          For i = 0 To Items.Length - 1
            If dtPaste.Columns.IndexOf(Items(i)) = -1 Then dtPaste.Columns.Add(Items(i))
          Next i
          ' With XACT_ABORT ON, a runtime error in any INSERT rolls back the whole transaction, so
          ' the rows go in all together or not at all. @Start records the row count before the
          ' inserts, so the new total can be compared with it.
          sSql = "SET XACT_ABORT ON "
          sSql += "BEGIN TRANSACTION "
          sSql += "DECLARE @Start int SELECT @Start = COUNT(*) FROM tglItemClass "
          ' The column list is built once from Items, in the same order the value loop appends
          ' values, so names and values line up by index.
          sInsert = "Insert into tglItemClass ("
          For i = 0 To Items.Length - 1
            sInsert = sInsert & Items(i).ToString.Trim & ","
          Next i
          ' Mid drops the trailing comma, turning "...,SOPTYPE1,UOFM," into "...,SOPTYPE1,UOFM)
          ' values (".
          sInsert = Mid(sInsert, 1, Len(sInsert) - 1) & ") values ("
          ' Data rows start at index 1, skipping the header row. If only the header was pasted, no
          ' INSERT is added, and the batch still commits and reports "0 Item Class(es)".
          For iRow = 1 To dtPaste.Rows.Count - 1
            sSql += sInsert
            For i = 0 To Items.Length - 1
              If ColWid(i) = "N" Then
                ' CO_PrepAmount receives "NULL" and 2 along with the text, and its result is
                ' spliced into the SQL without added quotes.
                sSql = sSql + CO_PrepAmount(dtPaste.Rows(iRow)(Items(i)).ToString.Trim, "NULL", 2) + ","
              ElseIf ColWid(i) = "D" Then
                ' For a date column, empty text becomes NULL. Other text is formatted as
                ' yyyy-MM-dd and converted with style 120.
                sSql = sSql & If(dtPaste.Rows(iRow)(Items(i)).ToString.Trim = "", "NULL", "CONVERT(datetime, '" & CO_PrepDate(dtPaste.Rows(iRow)(Items(i)).ToString.Trim, "yyyy-MM-dd") & "', 120)") & ","
              ElseIf ColWid(i) = "S" Then
                sSql = sSql & CO_PrepString(dtPaste.Rows(iRow)(Items(i)).ToString.Trim, TD(i), "NULL") & ","
              Else
                ' The fallback branch adds quotes itself around the CO_PrepSql result and turns
                ' empty text into NULL.
                sSql = sSql & If(dtPaste.Rows(iRow)(Items(i)).ToString.Trim = "", "NULL", "'" & CO_PrepSql(dtPaste.Rows(iRow)(Items(i)).ToString.Trim, TD(i), "") & "'") & ","
              End If
            Next i
            ' Removes the last value's comma and closes the parenthesis. The INSERT statements are
            ' joined only by spaces, which T-SQL accepts as separate statements.
            sSql = Mid(sSql, 1, Len(sSql) - 1) & " ) "
          Next iRow
          sSql += "COMMIT TRANSACTION "
          ' The row count is read again after the commit, and the difference goes into @IX as
          ' text. For example, @Start = 10 and 13 rows afterwards gives "3", then "3 Item
          ' Class(es)".
          sSql += "SELECT @IX = CONVERT(varchar(20), COUNT(*) - @Start) FROM tglItemClass "
          sSql += "SELECT @IX = @IX + ' Item Class(es)' "

          cmd.Connection = CO_sConn
          ' Session options are set on the shared connection by separate commands before the batch
          ' runs, so they stay in effect while it executes.
          cmd.CommandText = "SET NOCOUNT ON"
          cmd.ExecuteNonQuery()

          ' DATEFORMAT ymd makes SQL Server read ambiguous date strings as year, month, day for
          ' this session.
          cmd.CommandText = "SET DATEFORMAT ymd"
          cmd.ExecuteNonQuery()

          cmd.Connection = CO_sConn
          cmd.CommandType = CommandType.Text
          cmd.CommandText = sSql
          ' The 50-character output parameter carries the count text back. Its value can be read
          ' only after the command has run.
          cmd.Parameters.Add("@IX", SqlDbType.VarChar, 50)
          cmd.Parameters("@IX").Direction = ParameterDirection.Output
          ' The whole paste is one command, so its run time grows with the row count and is
          ' bounded by the shared timeout setting.
          cmd.CommandTimeout = CO_TGPSQLTimeout
          cmd.ExecuteNonQuery()
          sResult = cmd.Parameters("@IX").Value.ToString

          cmd.CommandText = "SET NOCOUNT ON"
          cmd.ExecuteNonQuery()

          ' The clipboard is cleared only after a successful batch, so a failed paste leaves the
          ' data in place for another try.
          CO_advMessage(sResult.Trim, "Successfully Created ", 10, 6, "", Color.LimeGreen, "")
          Clipboard.Clear()
        Catch ex As Exception
          ' Every failure ends here, whether a SQL error or DuplicateNameException from a clashing
          ' rename. The exception message is shown, and with XACT_ABORT any partly run transaction
          ' has already been rolled back.
          CO_advMessage(ex.Message, "Required Columns", 10, 6, "", Color.Red, "")
        End Try

      End If
    End Sub
  End Class
End Namespace
