' Pastes a clipboard grid into an in-transit transfer: the grid's first row names the columns and
' every later row becomes one line. The handler first checks feature flags and the entry window,
' then checks the window's document number against the database. It maps headers onto a fixed set
' of sixteen column names and fills or normalizes cells from the window's location fields. All
' rows are sent in one SQL batch whose output parameter carries error text. Only when that text is
' empty does it build macro text with one numbered block per row, plus bin steps per item when
' multi-bin is on, and either runs it or shows it in debug mode. Every query, fragment and column
' name comes from CO_MessagesEng by index, so that table and this code must change together.
Imports System.Net.Sockets
Imports System.Text

Imports Microsoft.VisualBasic

Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Drawing

Imports vb = Microsoft.VisualBasic
Imports cnt = System.Convert
Imports System.Math

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    ''' <summary>
    ''' Does all work synchronously and returns nothing. Callers see the outcome only through
    ''' CO_advMessage dialogs, the macro run and the cleared clipboard.
    ''' </summary>
    Public Shared Sub CO_InTransitTransferStagedPaste(ByVal e As Object, ByVal g As EventArgs)


        ' One SqlCommand serves the document lookup, the batch and the per-row bin lookups, so its
        ' Connection, CommandType and CommandText are set again before each use.
        Dim CO_Sql As SqlCommand
        Dim CO_Count As Integer
        ' Holds the pasted grid. Row 0 is the header row until it is deleted; after that, each row
        ' is one transfer line.
        Dim CO_CliboardDataTable As DataTable
        ' Line number written into the macro. It starts at 1 and stops rising at 999.
        Dim CO_TotalLines As Integer

        Dim TransferFromLoc As String
        Dim LocationCode As String
        Dim IntransitLoc As String

        Dim CO_Insert As Integer
        Dim CO_tUnion As Integer
        Dim CO_CellValue As String
        Dim CO_ColumnName As String
        ' Scratch buffer. In the first pass it holds each cell's trimmed text, and in the batch
        ' loop it holds that cell's SQL-ready form.
        Dim CO_tDocDateStr As String

        Dim CO_PanamaTime As Boolean
        Dim CO_GBTime As Boolean
        Dim CO_DocDateDefaulted As Boolean
        Dim CO_AuditTrail As Boolean
        Dim CO_UseLog As Boolean
        Dim CO_oConnOpenedLocal As Boolean
        Dim CO_CashSourceDefault As Boolean
        Dim CO_UserDefaultCM As Boolean

        Dim CO_DocID As Integer
        Dim CO_DocType As Integer

        ' Holds SQL text in turn: the document lookup, then the whole batch, then each row's bin
        ' lookup.
        Dim CO_oSql As String
        ' Accumulates the macro text. It is only run or shown after the batch has returned an
        ' empty error message.
        Dim CO_MacroSql As String
        Dim CO_oDataReader As SqlDataReader
        ' Error text read back from @error_msg after the batch runs.
        Dim o_Err As String
        ' Result of the per-row bin lookup; it selects which bin block, if any, is added to the
        ' macro.
        Dim CO_RslFound As Integer
        ' Three parallel arrays indexed 0 to 15. CO_DataTypeCol gives each target column's name,
        ' CO_DataTypeColAllow its length limit for CO_PrepString or CO_PrepSql, and
        ' CO_DataTypeColDefault the kind string that picks how its value is prepared. Index i in
        ' each array always describes the same column.
        Dim CO_DataTypeCol() As String
        Dim CO_DataTypeColAllow() As Integer
        Dim CO_DataTypeColDefault() As String
        ' Late-bound row, so fields can be read by column name without a cast.
        Dim CO_oRow As Object

        CO_Sql = New SqlCommand
        CO_CliboardDataTable = New DataTable
        CO_CellValue = ""

        CO_PanamaTime = False
        CO_GBTime = False
        CO_DocDateDefaulted = False
        CO_CashSourceDefault = False
        CO_AuditTrail = False
        CO_UseLog = False
        CO_oConnOpenedLocal = False
        CO_UserDefaultCM = False
        CO_DocID = 0
        CO_DocType = 0

        ' The checks run in this order, and the first one that applies ends the handler with a
        ' message. Copy-paste counts as off only when both flags are False. The clipboard is
        ' converted before the license and window checks, so an unreadable grid triggers the
        ' template prompt even when a later check would also fail.
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3321), CO_MessagesEng(3322) & vbCrLf & _
                                                      CO_MessagesEng(3323), _
                                                      0, _
                                                      0, _
                                                      0, _
                                                      System.Drawing.Color.Red, _
                                                      CO_MessagesEng(0004))
        ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(CO_CliboardDataTable) Then
            ' When the template prompt returns 0, CO_GetInTransitTransferTemplate is called; any
            ' other return simply ends the handler.
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_MessagesEng(75005), CO_MessagesEng(75006) & vbCrLf & _
                                                            "" & vbCrLf & _
                                                            "" _
                                                            , 0, 0, 0) = 0 Then CO_advTitaniumGP_tgpPasteTemplates.CO_GetInTransitTransferTemplate()
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3001), _
                                                      CO_MessagesEng(3087), _
                                                      0, 0, "", _
                                                      Nothing, _
                                                      CO_MessagesEng(0004))
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3004), _
                                                      CO_MessagesEng(3087), _
                                                      0, 0, "", _
                                                      Nothing, _
                                                      CO_MessagesEng(0004))
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString.Trim = "" Then
            ' The from-location and the location code must both be non-blank. The intransit
            ' location has no such check, so an empty value can flow into the rows below.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3033), _
                                                      CO_MessagesEng(9001), _
                                                      0, 0, "", _
                                                      Nothing, _
                                                      CO_MessagesEng(0004))
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString.Trim = "" Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3034), _
                                                      CO_MessagesEng(9001), _
                                                      0, 0, "", _
                                                      Nothing, _
                                                      CO_MessagesEng(0004))
        Else

            Try

                ' The window's document number is trimmed, has its single quotes doubled for
                ' embedding in the query text, and is placed between fragments 3035 and 3036.
                CO_oSql = CO_MessagesEng(3035) & CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString.Trim().Replace("'", "''") & CO_MessagesEng(3036)
                ' CO_sConn is used as given; this handler never opens or closes it.
                CO_Sql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_Sql.CommandType = CommandType.Text
                CO_Sql.CommandText = CO_oSql
                ' A CommandTimeout of 0 lets this lookup run with no time limit. The batch later
                ' uses CO_TGPSQLTimeout instead.
                CO_Sql.CommandTimeout = 0
                CO_oDataReader = CO_Sql.ExecuteReader

                ' Any returned row stops the paste with message 3037; only an empty result lets it
                ' continue. The reader is closed on both paths before the command is reused,
                ' because ADO.NET rejects a new command on a connection with an open reader unless
                ' MARS is enabled.
                CO_oDataReader.Read()
                If CO_oDataReader.HasRows Then
                    CO_oDataReader.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3037), _
                                                              CO_MessagesEng(9001), _
                                                              10, 0, "", _
                                                              Nothing, _
                                                              CO_MessagesEng(0004))
                    ' Exit Try leaves the Try block. Since nothing follows End Try and End If, the
                    ' handler returns.
                    Exit Try
                End If

                CO_oDataReader.Close()

                ' Sixteen target columns, indices 0 to 15. Kind 3055 is set for indices 3, 4, 5
                ' and 13, and every other index uses kind 3054. Every column has a length limit of
                ' 20.
                ReDim CO_DataTypeCol(15)
                ReDim CO_DataTypeColAllow(15)
                ReDim CO_DataTypeColDefault(15)

                CO_DataTypeCol(0) = CO_MessagesEng(3039)
                CO_DataTypeCol(1) = CO_MessagesEng(3007)
                CO_DataTypeCol(2) = CO_MessagesEng(3040)
                CO_DataTypeCol(3) = CO_MessagesEng(3041)
                CO_DataTypeCol(4) = CO_MessagesEng(3042)
                CO_DataTypeCol(5) = CO_MessagesEng(3043)
                CO_DataTypeCol(6) = CO_MessagesEng(3044)
                CO_DataTypeCol(7) = CO_MessagesEng(3045)
                CO_DataTypeCol(8) = CO_MessagesEng(3046)
                CO_DataTypeCol(9) = CO_MessagesEng(3047)
                CO_DataTypeCol(10) = CO_MessagesEng(3048)
                CO_DataTypeCol(11) = CO_MessagesEng(3049)
                CO_DataTypeCol(12) = CO_MessagesEng(3050)
                CO_DataTypeCol(13) = CO_MessagesEng(3051)
                CO_DataTypeCol(14) = CO_MessagesEng(3052)
                CO_DataTypeCol(15) = CO_MessagesEng(3053)

                CO_DataTypeColDefault(0) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(1) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(2) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(3) = CO_MessagesEng(3055)
                CO_DataTypeColDefault(4) = CO_MessagesEng(3055)
                CO_DataTypeColDefault(5) = CO_MessagesEng(3055)
                CO_DataTypeColDefault(6) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(7) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(8) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(9) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(10) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(11) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(12) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(13) = CO_MessagesEng(3055)
                CO_DataTypeColDefault(14) = CO_MessagesEng(3054)
                CO_DataTypeColDefault(15) = CO_MessagesEng(3054)

                CO_DataTypeColAllow(0) = 20
                CO_DataTypeColAllow(1) = 20
                CO_DataTypeColAllow(2) = 20
                CO_DataTypeColAllow(3) = 20
                CO_DataTypeColAllow(4) = 20
                CO_DataTypeColAllow(5) = 20
                CO_DataTypeColAllow(6) = 20
                CO_DataTypeColAllow(7) = 20
                CO_DataTypeColAllow(8) = 20
                CO_DataTypeColAllow(9) = 20
                CO_DataTypeColAllow(10) = 20
                CO_DataTypeColAllow(11) = 20
                CO_DataTypeColAllow(12) = 20
                CO_DataTypeColAllow(13) = 20
                CO_DataTypeColAllow(14) = 20
                CO_DataTypeColAllow(15) = 20

                ' Each header cell in row 0 is normalized by CO_FixColumnName and tested against
                ' match strings 3057 to 3072 in order; the first string that contains it renames
                ' the column. The Length check matters because an empty string is contained in
                ' every string, so a blank header would otherwise take the first target name.
                ' Unmatched headers keep their names and are ignored later. An empty grid makes
                ' Rows(0) throw, and two headers mapping to the same target make the second rename
                ' throw DuplicateNameException; both end in the Catch message.
                For CO_Count = 0 To CO_CliboardDataTable.Columns.Count - 1

                    CO_ColumnName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_CliboardDataTable.Rows(0)(CO_Count).ToString())

                    If CO_MessagesEng(3057).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3039)
                    ElseIf CO_MessagesEng(3058).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3007)
                    ElseIf CO_MessagesEng(3059).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3040)
                    ElseIf CO_MessagesEng(3060).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3041)
                    ElseIf CO_MessagesEng(3061).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        ' The pairing is not index-aligned. 3061 maps to 3043 and 3062 to 3042,
                        ' while 3069, 3070 and 3071 map to 3051, 3052 and 3053, and 3072 maps to
                        ' 3050.
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3043)
                    ElseIf CO_MessagesEng(3062).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3042)
                    ElseIf CO_MessagesEng(3063).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3044)
                    ElseIf CO_MessagesEng(3064).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3045)
                    ElseIf CO_MessagesEng(3065).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3046)
                    ElseIf CO_MessagesEng(3066).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3047)
                    ElseIf CO_MessagesEng(3067).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3048)
                    ElseIf CO_MessagesEng(3068).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3049)
                    ElseIf CO_MessagesEng(3069).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3051)
                    ElseIf CO_MessagesEng(3070).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3052)
                    ElseIf CO_MessagesEng(3071).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3053)
                    ElseIf CO_MessagesEng(3072).Contains(CO_ColumnName) And CO_ColumnName.Length > 0 Then
                        CO_CliboardDataTable.Columns(CO_Count).ColumnName = CO_MessagesEng(3050)
                    End If

                Next

                ' The window values are read once here and reused for every row.
                TransferFromLoc = CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString.Trim
                IntransitLoc = CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.IntransitLocation.Value.ToString.Trim
                LocationCode = CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString.Trim

                ' VB gives And higher precedence than Or, so this tests five separate conditions.
                ' Column 3039 or 3041 is missing, or column 3045, 3047 or 3041 is missing while
                ' the from-location or location code is non-blank. The earlier guards already
                ' rejected blank values for those two fields, so each paired condition holds
                ' whenever its column is missing.
                If CO_CliboardDataTable.Columns.IndexOf(CO_MessagesEng(3039)) = -1 Or _
                   CO_CliboardDataTable.Columns.IndexOf(CO_MessagesEng(3041)) = -1 Or _
                   CO_CliboardDataTable.Columns.IndexOf(CO_MessagesEng(3045)) = -1 And TransferFromLoc.ToString.Trim <> "" Or _
                   CO_CliboardDataTable.Columns.IndexOf(CO_MessagesEng(3047)) = -1 And LocationCode.ToString.Trim <> "" Or _
                   CO_CliboardDataTable.Columns.IndexOf(CO_MessagesEng(3041)) = -1 And LocationCode.ToString.Trim <> "" Then

                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3096), _
                                                              CO_MessagesEng(3097), _
                                                              0, 0, "", _
                                                              Nothing, _
                                                              CO_MessagesEng(0004))
                    Exit Try

                ElseIf CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() = True And _
                       (CO_CliboardDataTable.Columns.IndexOf(CO_MessagesEng(3048)) = -1 Or _
                       CO_CliboardDataTable.Columns.IndexOf(CO_MessagesEng(3049)) = -1) Then

                    ' With multi-bin on, headers must also have produced columns 3048 and 3049.
                    ' Column 3050 is not required here and may later be an added empty column.
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3098), _
                                                              CO_MessagesEng(3097), _
                                                              0, 0, "", _
                                                              Nothing, _
                                                              CO_MessagesEng(0004))
                    Exit Try

                End If

                ' Any target name still absent is added as an empty column, so later reads by name
                ' never fail. Cells in added columns are DBNull and read back as empty strings
                ' through ToString.
                For CO_Count = 0 To CO_DataTypeCol.Length - 1

                    If CO_CliboardDataTable.Columns.IndexOf(CO_DataTypeCol(CO_Count)) = -1 Then
                        Dim CO_oColumn6 As DataColumn = CO_CliboardDataTable.Columns.Add(CO_DataTypeCol(CO_Count))
                    End If

                Next

                CO_Sql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_Sql.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                CO_Sql.CommandType = CommandType.StoredProcedure
                CO_CellValue = ""

                ' The header row, now needed only for its names, is deleted before the data rows
                ' are processed.
                CO_CliboardDataTable.Rows(0).Delete()

                ' First pass over the data rows. Non-blank cells in columns 3045, 3046 and 3047
                ' are overwritten with the window's from-location, intransit location and location
                ' code, and non-blank cells in column 3040 are cleared. Blank cells in those
                ' columns stay blank here and are handled in the batch loop.
                For CO_Insert = 0 To CO_CliboardDataTable.Rows.Count - 1

                    For CO_Count = 0 To CO_DataTypeCol.Length - 1

                        ' Cells are trimmed before testing, so a cell holding only spaces counts
                        ' as blank.
                        CO_tDocDateStr = CO_CliboardDataTable.Rows(CO_Insert)(CO_DataTypeCol(CO_Count)).ToString.Trim

                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3045) And CO_tDocDateStr.Trim <> "" Then
                            CO_CliboardDataTable.Rows(CO_Insert)(CO_DataTypeCol(CO_Count)) = TransferFromLoc.Trim
                        End If

                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3046) And CO_tDocDateStr.Trim <> "" Then
                            CO_CliboardDataTable.Rows(CO_Insert)(CO_DataTypeCol(CO_Count)) = IntransitLoc.Trim
                        End If

                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3047) And CO_tDocDateStr.Trim <> "" Then
                            CO_CliboardDataTable.Rows(CO_Insert)(CO_DataTypeCol(CO_Count)) = LocationCode.Trim
                        End If

                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3040) And CO_tDocDateStr.Trim <> "" Then
                            CO_CliboardDataTable.Rows(CO_Insert)(CO_DataTypeCol(CO_Count)) = ""
                        End If

                        ' IsNumeric is False for empty text as well. So a cell in column 3041
                        ' holding "" or "abc" becomes "1", while "2.5" stays as it is.
                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3041) And IsNumeric(CO_tDocDateStr) = False Then
                            CO_CliboardDataTable.Rows(CO_Insert)(CO_DataTypeCol(CO_Count)) = "1"
                        End If
                    Next

                Next

                ' The batch starts with fragments 3099 to 3102. Each row then adds 3103, the
                ' sixteen column names each followed by 3104, fragment 3105, the sixteen values,
                ' and 3112. Fragments 3113 to 3120 close it, and everything runs as one command.
                CO_oSql = CO_MessagesEng(3099)
                CO_oSql = CO_oSql & CO_MessagesEng(3100)
                CO_oSql = CO_oSql & CO_MessagesEng(3101)
                CO_oSql = CO_oSql & CO_MessagesEng(3102)

                ' If no data rows remain after the header, this loop adds nothing and the batch
                ' holds only its opening and closing fragments.
                For CO_tUnion = 0 To CO_CliboardDataTable.Rows.Count - 1

                    CO_oSql = CO_oSql & CO_MessagesEng(3103)

                    For CO_Count = 0 To CO_DataTypeCol.Length - 1
                        CO_oSql = CO_oSql & CO_DataTypeCol(CO_Count).ToString.Trim & CO_MessagesEng(3104)
                    Next

                    ' Mid keeps every character except the last, so the separator after the final
                    ' column name is removed only when 3104 is a single character.
                    CO_oSql = Mid(CO_oSql, 1, Len(CO_oSql) - 1) & CO_MessagesEng(3105)

                    For CO_Count = 0 To CO_DataTypeCol.Length - 1

                        ' Kind 3055 values go through CO_PrepAmount with 3106 and 5. Kind 3056
                        ' values are prepared by CO_PrepDate and wrapped in 3107 and 3109, kind
                        ' 3054 values go through CO_PrepString with the column's limit of 20, and
                        ' any other kind uses CO_PrepSql. For every kind except 3055, a blank cell
                        ' becomes the marker 3106 instead of being prepared.
                        If CO_DataTypeColDefault(CO_Count) = CO_MessagesEng(3055) Then
                            CO_tDocDateStr = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)).ToString.Trim, CO_MessagesEng(3106), 5)
                        ElseIf CO_DataTypeColDefault(CO_Count) = CO_MessagesEng(3056) Then
                            CO_tDocDateStr = If(CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)).ToString.Trim = "", _
                                                CO_MessagesEng(3106), _
                                                CO_MessagesEng(3107) & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)).ToString.Trim, CO_MessagesEng(3108)) & CO_MessagesEng(3109))
                        ElseIf CO_DataTypeColDefault(CO_Count) = CO_MessagesEng(3054) Then
                            CO_tDocDateStr = If(CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)).ToString.Trim = "", _
                                                CO_MessagesEng(3106), _
                                                CO_advTitaniumGP_tgpFunctions.CO_PrepString(CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)).ToString.Trim, CO_DataTypeColAllow(CO_Count), ""))
                        Else
                            CO_tDocDateStr = If(CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)).ToString.Trim = "", _
                                                CO_MessagesEng(3106), _
                                                CO_advTitaniumGP_tgpFunctions.CO_PrepSql(CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)).ToString.Trim, CO_DataTypeColAllow(CO_Count), ""))
                        End If

                        ' These writes change only the table, which feeds the macro; the SQL value
                        ' for this cell is already computed. A blank pasted from-location is sent
                        ' to the batch as 3106 but reaches the macro as the window's
                        ' from-location. After both passes, every row's 3045, 3046 and 3047 cells
                        ' hold the window's values, whatever was pasted.
                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3045) And (CO_tDocDateStr.ToString.Trim = "" Or CO_tDocDateStr.ToString.Trim = CO_MessagesEng(3106)) Then
                            CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)) = TransferFromLoc.Trim
                        End If

                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3046) And (CO_tDocDateStr.ToString.Trim = "" Or CO_tDocDateStr.ToString.Trim = CO_MessagesEng(3106)) Then
                            CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)) = IntransitLoc.Trim
                        End If

                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3047) And (CO_tDocDateStr.ToString.Trim = "" Or CO_tDocDateStr.ToString.Trim = CO_MessagesEng(3106)) Then
                            CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)) = LocationCode.Trim
                        End If

                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3040) And (CO_tDocDateStr.ToString.Trim = "" Or CO_tDocDateStr.ToString.Trim = CO_MessagesEng(3106)) Then
                            CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)) = ""
                        End If

                        ' Here IsNumeric tests the prepared text rather than the raw cell. Only
                        ' the table cell is reset to "1"; the SQL value appended below keeps the
                        ' prepared text.
                        If CO_DataTypeCol(CO_Count) = CO_MessagesEng(3041) And IsNumeric(CO_tDocDateStr) = False Then
                            CO_CliboardDataTable.Rows(CO_tUnion)(CO_DataTypeCol(CO_Count)) = "1"
                        End If

                        ' The marker 3106 and values of kinds 3055, 3056 and 3054 are appended as
                        ' prepared, followed by 3104. Any other kind is wrapped in 3110 and 3111,
                        ' with no separator after it.
                        If CO_tDocDateStr = CO_MessagesEng(3106) Then
                            CO_oSql = CO_oSql & CO_tDocDateStr & CO_MessagesEng(3104)
                        ElseIf CO_DataTypeColDefault(CO_Count) = CO_MessagesEng(3055) Then
                            CO_oSql = CO_oSql & CO_tDocDateStr & CO_MessagesEng(3104)
                        ElseIf CO_DataTypeColDefault(CO_Count) = CO_MessagesEng(3056) Then
                            CO_oSql = CO_oSql & CO_tDocDateStr & CO_MessagesEng(3104)
                        ElseIf CO_DataTypeColDefault(CO_Count) = CO_MessagesEng(3054) Then
                            CO_oSql = CO_oSql & CO_tDocDateStr & CO_MessagesEng(3104)
                        Else
                            CO_oSql = CO_oSql & CO_MessagesEng(3110) & CO_tDocDateStr & CO_MessagesEng(3111)
                        End If

                    Next

                    ' The last character is dropped after the final value, then the row is closed
                    ' with 3112.
                    CO_oSql = Mid(CO_oSql, 1, Len(CO_oSql) - 1) & CO_MessagesEng(3112)

                Next

                CO_oSql = CO_oSql & CO_MessagesEng(3113)
                CO_oSql = CO_oSql & CO_MessagesEng(3114)
                CO_oSql = CO_oSql & CO_MessagesEng(3115)
                CO_oSql = CO_oSql & CO_MessagesEng(3116)
                CO_oSql = CO_oSql & CO_MessagesEng(3117)
                CO_oSql = CO_oSql & CO_MessagesEng(3118)
                CO_oSql = CO_oSql & CO_MessagesEng(3119)
                CO_oSql = CO_oSql & CO_MessagesEng(3120)

                CO_Sql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_Sql.CommandType = CommandType.Text
                CO_Sql.CommandText = CO_oSql
                ' Three parameters are declared on the batch. @Error_Cod and @LOCNCODE are set to
                ' output direction with the from-location and location code as values, and
                ' @error_msg, up to 200 characters, is read after execution.
                Dim prm As SqlParameter = CO_Sql.Parameters.Add("@Error_Cod", SqlDbType.VarChar, 50)
                CO_Sql.Parameters("@Error_Cod").Direction = ParameterDirection.Output
                CO_Sql.Parameters("@Error_Cod").Value = TransferFromLoc
                Dim prm2 As SqlParameter = CO_Sql.Parameters.Add("@LOCNCODE", SqlDbType.VarChar, 50)
                CO_Sql.Parameters("@LOCNCODE").Direction = ParameterDirection.Output
                CO_Sql.Parameters("@LOCNCODE").Value = LocationCode
                CO_Sql.Parameters.Add("@error_msg", SqlDbType.VarChar, 200)
                CO_Sql.Parameters("@error_msg").Direction = ParameterDirection.Output

                ' The log entry is written before the batch runs, so it exists even if execution
                ' throws.
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_MessagesEng(3131), CO_MessagesEng(3132), "", "")
                CO_Sql.ExecuteNonQuery()
                ' A DBNull output reads as an empty string and counts as no error. Any non-blank
                ' text is shown and ends the handler, so the macro is built only after a batch
                ' with no error text.
                o_Err = CO_Sql.Parameters("@error_msg").Value.ToString.Trim

                If (o_Err <> "") = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(o_Err, _
                                                              CO_MessagesEng(3133), _
                                                              10, 0, "", _
                                                              Color.Red, _
                                                              CO_MessagesEng(0004))
                    Exit Try
                End If

                CO_MacroSql = ""

                ' The macro opens with fragments 3134, 3135, 3136, 3137 and 3135 again. The rows
                ' follow as numbered blocks, and a final 3134 closes it; with zero rows only the
                ' opening and closing remain.
                CO_MacroSql = CO_MacroSql & CO_MessagesEng(3134)
                CO_MacroSql = CO_MacroSql & CO_MessagesEng(3135)
                CO_MacroSql = CO_MacroSql & CO_MessagesEng(3136)
                CO_MacroSql = CO_MacroSql & CO_MessagesEng(3137)
                CO_MacroSql = CO_MacroSql & CO_MessagesEng(3135)

                CO_TotalLines = 1

                For Each CO_oRow In CO_CliboardDataTable.Rows

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3140)
                    If (CO_oRow(CO_MessagesEng(3039)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3142) & CO_oRow(CO_MessagesEng(3039)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3144)
                    If (CO_oRow(CO_MessagesEng(3007)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3145) & CO_oRow(CO_MessagesEng(3007)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3146)
                    If (CO_oRow(CO_MessagesEng(3040)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3147) & CO_oRow(CO_MessagesEng(3040)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3148)
                    If (CO_oRow(CO_MessagesEng(3041)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3149) & CO_oRow(CO_MessagesEng(3041)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3150)
                    If (CO_oRow(CO_MessagesEng(3042)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3151) & CO_oRow(CO_MessagesEng(3042)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3152)
                    If (CO_oRow(CO_MessagesEng(3044)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3153) & CO_oRow(CO_MessagesEng(3044)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3154)
                    If (CO_oRow(CO_MessagesEng(3045)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3155) & CO_oRow(CO_MessagesEng(3045)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3156)
                    If (CO_oRow(CO_MessagesEng(3046)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3157) & CO_oRow(CO_MessagesEng(3046)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3139) & CO_TotalLines.ToString & CO_MessagesEng(3158)
                    If (CO_oRow(CO_MessagesEng(3047)).ToString.Trim <> "") = True Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3141) & CO_TotalLines.ToString & CO_MessagesEng(3159) & CO_oRow(CO_MessagesEng(3047)).ToString.Trim & CO_MessagesEng(3143)
                    End If

                    If CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() = True Then

                        ' With multi-bin on, each row runs a lookup keyed by its 3039 value, with
                        ' quotes doubled. The integer result picks one of the three bin blocks
                        ' below.
                        CO_oSql = CO_MessagesEng(3160) & RTrim(CO_oRow(CO_MessagesEng(3039))).Replace("'", "''") & CO_MessagesEng(3036)
                        CO_Sql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        CO_Sql.CommandType = CommandType.Text
                        CO_Sql.CommandText = CO_oSql
                        CO_oDataReader = CO_Sql.ExecuteReader

                        ' CO_RslFound is reset to 0 for each row, so if the query returns no row,
                        ' 0 applies. The first column must convert to Integer. Only 0, 1
                        ' and 2 add a bin block; any other value adds none.
                        CO_RslFound = 0
                        If CO_oDataReader.Read = True Then CO_RslFound = CO_oDataReader(0)
                        CO_oDataReader.Close()

                        ' Block 0 writes the 3048, 3049 and 3041 cells into its value steps.
                        If CO_RslFound = 0 Then

                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3161)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3162)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3163)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3164)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3165)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3166)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3167)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3168) & CO_oRow(CO_MessagesEng(3048)).ToString.Trim & CO_MessagesEng(3143)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3169)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3170) & CO_oRow(CO_MessagesEng(3049)).ToString.Trim & CO_MessagesEng(3143)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3171)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3172) & CO_oRow(CO_MessagesEng(3041)).ToString.Trim & CO_MessagesEng(3143)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3173)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3174)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3175)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3176)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3177)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3177)

                        End If

                        ' Block 1 writes the 3050 and 3049 cells. If column 3050 was added empty,
                        ' its value here is an empty string.
                        If CO_RslFound = 1 Then

                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3161)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3178)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3179)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3180)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3181)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3166)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3167)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3182)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3183) & CO_oRow(CO_MessagesEng(3050)).ToString.Trim & CO_MessagesEng(3143)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3184)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3185) & CO_oRow(CO_MessagesEng(3049)).ToString.Trim & CO_MessagesEng(3143)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3186)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3187)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3188)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3189)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3190)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3134)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3177)

                        End If

                        ' Block 2 also writes the 3050 and 3049 cells, between its own fixed
                        ' fragments.
                        If CO_RslFound = 2 Then

                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3161)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3179)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3180)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3191)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3192)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3193)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3194)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3195)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3191)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3196)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3197) & CO_oRow(CO_MessagesEng(3050)).ToString.Trim & CO_MessagesEng(3143)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3198)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3171)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3198)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3171)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3184)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3185) & CO_oRow(CO_MessagesEng(3049)).ToString.Trim & CO_MessagesEng(3143)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3199)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3173)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3174)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3175)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3176)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3134)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3177)
                            CO_MacroSql = CO_MacroSql & CO_MessagesEng(3177)

                        End If

                    End If

                    ' Fragment 3200 ends each row's block.
                    CO_MacroSql = CO_MacroSql & CO_MessagesEng(3200)

                    ' The counter caps at 999: row 999 and every later row reuse number 999, and
                    ' each of them is followed by 3201. With 1001 rows, the lines are numbered 1
                    ' to 998, then three blocks are all numbered 999, each followed by 3201.
                    If CO_TotalLines = 999 Then
                        CO_MacroSql = CO_MacroSql & CO_MessagesEng(3201)
                    Else
                        CO_TotalLines += 1
                    End If

                Next

                CO_MacroSql = CO_MacroSql & CO_MessagesEng(3134)

                ' The SQL batch has already run at this point, even in debug mode. In debug mode
                ' the macro text is only displayed and the clipboard keeps its contents. Otherwise
                ' the clipboard is cleared only after CO_RunMacroFile returns without throwing.
                If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MacroSql, _
                                                              CO_MessagesEng(3272), _
                                                              10, 0, "", _
                                                              Nothing, _
                                                              CO_MessagesEng(0004))
                Else
                    CO_advTitaniumGP_tgpFunctions.CO_RunMacroFile(CO_MacroSql)
                    System.Windows.Forms.Clipboard.Clear()
                End If

            Catch ex As Exception

                ' Any exception in the Try is shown here with its text after fragment 3273,
                ' whether it comes from SQL, conversions, DataTable operations or the macro run.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_MessagesEng(3273) & ex.Message, _
                                                          CO_MessagesEng(3274), _
                                                          10, 0, "", _
                                                          Color.Red, _
                                                          CO_MessagesEng(0004))

            End Try

        End If

    End Sub

End Class
End Namespace
