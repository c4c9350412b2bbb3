' Pastes a grid copied to the clipboard into the stock count entry window by building a macro and
' running it. Feature and licence flags are checked first. Clipboard headers are then mapped onto
' fixed column names and each cell is normalised by its column's type. The lines already stored
' for the window's stock count id are read through the shared connection `CO_sConn`, and the
' pasted quantities and dates are overlaid onto them by item number. Every stored line, changed or
' not, is then written into the macro text, which is either shown in debug mode or run.
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports Microsoft.Win32
Imports Microsoft.Office.Core
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Office.Interop
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary


Namespace VelveTia.TitaniumGP
    Partial Public Class CO_advTitaniumGP_tgpPaste

        #Region "Paste"

        ''' <summary>
        ''' Shaped as an event handler (sender, `EventArgs`), but neither argument is read. All
        ''' input comes from the clipboard, from `CO_tnStockCountEntryWindow` and from the SQL
        ''' query. Every failure path reports through `CO_advMessage` or the template prompt and
        ''' returns without running a macro.
        ''' </summary>
        Public Shared Sub CO_StockCountEntryPaste(ByVal e As Object, ByVal g As System.EventArgs)
            Dim asHead() As String
            Dim alHead() As Integer
            Dim ssParam As String
            Dim asLabels() As String
            Dim dtLast As Date
            Dim lcv As Integer
            Dim dtRng As New DataTable
            Dim dtWork As DataTable
            Dim ssCol As String
            Dim clsCommand As New SqlCommand
            Dim dsQuery As New DataSet
            Dim ssSql As String
            Dim ssUnmatchedColumns As String
            Dim drR As SqlDataReader
            Dim dtCon As New DataTable
            Dim ssSqlIC As String
            Dim dtSQL As New DataTable
            Dim iResult As Int16
            Dim ssValue, ssDataVal As String
            Dim lcvCon, lcvRng, lcvCol, lcvLbl As Integer
            Dim oRow, oCol, oLine As Object
            Dim asSegments() As String
            Dim lcvSeg, lcvSegOff As Integer

            ' The paste is blocked only when both flags are False. Either flag being True lets it
            ' continue.
            If (CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False) And (CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False) Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(advTitaniumGP_sEnabledCopyPaste, advTitaniumGP_sCopyPaste, advTitaniumGP_EnabledCopyPaste_Message, advTitaniumGP_EnabledCopyPaste_Caption, CStr(advTitaniumGP_sNull1), Drawing.Color.Red)
                Exit Sub
            End If

            ' A False result means no usable grid could be read into `dtRng`. The user is offered
            ' the template instead, and the paste ends whether or not they accept it.
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dtRng) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(advTitaniumGP_sTemplate, advTitaniumGP_sStockCountEntryWindow, advTitaniumGP_TemplateFeature_Message, advTitaniumGP_TemplateFeature_Caption, advTitaniumGP_sNull1) = advTitaniumGP_Yes Then
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetStockCountEntryTemplate()
                End If
                Exit Sub
            End If

            ' The disabled and free-version checks run only after the clipboard check. So the
            ' template offer above can still appear while either of these modes is on.
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(advTitaniumGP_sFeatureDisabled, advTitaniumGP_sTitaniumGP, advTitaniumGP_DisabledTitaniumGP_Message, advTitaniumGP_DisabledTitaniumGP_Caption, advTitaniumGP_sNull2)
                Exit Sub
            End If

            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(advTitaniumGP_FreeVersion, advTitaniumGP_sTitaniumGP, advTitaniumGP_FreeVersion_Message, advTitaniumGP_FreeVersion_Caption, advTitaniumGP_sNull2)
                Exit Sub
            End If

            ssParam = CO_advTitaniumGP_TitaniumGP.CO_tnStockCountEntryWindow.StockCountId.Value.ToString

            ' The stock count id is required because it is written into every row and used as the
            ' query parameter below. An id that trims to `advTitaniumGP_sNull2` stops the paste.
            If CO_advTitaniumGP_TitaniumGP.CO_tnStockCountEntryWindow.StockCountId.Value.ToString.Trim = advTitaniumGP_sNull2 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(advTitaniumGP_sNoStockCountEntryId, advTitaniumGP_sStockCountEntryWindow, advTitaniumGP_NoStockCountEntryId_Message, advTitaniumGP_NoStockCountEntryId_Caption, advTitaniumGP_sNull2)
                Exit Sub
            End If

            ' `asHead`, `asLabels` and `alHead` are parallel arrays with 22 entries, indexes 0 to
            ' 21. Entry i in each describes the same target column, so an added column needs an
            ' entry in all three at the same index.
            ReDim asHead(21)
            ReDim asLabels(21)
            ReDim alHead(21)

            asHead(0) = advTitaniumGP_sSTCKCND
            asHead(1) = advTitaniumGP_sITEMNMBR
            asHead(2) = advTitaniumGP_sDSCRPTN
            asHead(3) = advTitaniumGP_sSERLTNM
            asHead(4) = advTitaniumGP_sFromBin
            asHead(5) = advTitaniumGP_sQTYADJD
            asHead(6) = advTitaniumGP_sExpDate
            asHead(7) = advTitaniumGP_sCountDate
            asHead(8) = advTitaniumGP_sDecimals
            asHead(9) = advTitaniumGP_sToBin
            asHead(10) = advTitaniumGP_sInvAccount
            asHead(11) = advTitaniumGP_sTrackingnumber
            asHead(12) = advTitaniumGP_sCountLoopId
            asHead(13) = advTitaniumGP_sOffsetAccount
            asHead(14) = advTitaniumGP_sSerialnbr
            asHead(15) = advTitaniumGP_sClass
            asHead(16) = advTitaniumGP_sBinType
            asHead(17) = advTitaniumGP_sBinNumber
            asHead(18) = advTitaniumGP_sITEMDESC
            asHead(19) = advTitaniumGP_sBOX
            asHead(20) = advTitaniumGP_sLot
            asHead(21) = advTitaniumGP_sUofM

            ' Each label picks the conversion branch in the `Select Case` below.
            ' `advTitaniumGP_sTypeAmount` goes through `CO_PrepAmount`, `advTitaniumGP_sTypeDate`
            ' goes through `CO_PrepDate`, and anything else is only trimmed.
            asLabels(0) = advTitaniumGP_sTypeText
            asLabels(1) = advTitaniumGP_sTypeText
            asLabels(2) = advTitaniumGP_sTypeText
            asLabels(3) = advTitaniumGP_sTypeText
            asLabels(4) = advTitaniumGP_sTypeAmount
            asLabels(5) = advTitaniumGP_sTypeAmount
            asLabels(6) = advTitaniumGP_sTypeDate
            asLabels(7) = advTitaniumGP_sTypeDate
            asLabels(8) = advTitaniumGP_sTypeAmount
            asLabels(9) = advTitaniumGP_sTypeAmount
            asLabels(10) = advTitaniumGP_sTypeText
            asLabels(11) = advTitaniumGP_sTypeAmount
            asLabels(12) = advTitaniumGP_sTypeAmount
            asLabels(13) = advTitaniumGP_sTypeText
            asLabels(14) = advTitaniumGP_sTypeAmount
            asLabels(15) = advTitaniumGP_sTypeAmount
            asLabels(16) = advTitaniumGP_sTypeAmount
            asLabels(17) = advTitaniumGP_sTypeAmount
            asLabels(18) = advTitaniumGP_sTypeText
            asLabels(19) = advTitaniumGP_sTypeText
            asLabels(20) = advTitaniumGP_sTypeText
            asLabels(21) = advTitaniumGP_sTypeText

            ' In the conversion loop these values are read only for the inventory and offset
            ' account columns (indexes 10 and 13). There they are passed as the second argument of
            ' `CO_PrepSql`.
            alHead(0) = 7
            alHead(1) = 7
            alHead(2) = 8
            alHead(3) = 4
            alHead(4) = 0
            alHead(5) = 0
            alHead(6) = 9
            alHead(7) = 5
            alHead(8) = 2
            alHead(9) = 3
            alHead(10) = 1
            alHead(11) = 6
            alHead(12) = advTitaniumGP_iHead12
            alHead(13) = advTitaniumGP_iHead13
            alHead(14) = advTitaniumGP_iHead14
            alHead(15) = advTitaniumGP_iHead15
            alHead(16) = advTitaniumGP_iHead16
            alHead(17) = advTitaniumGP_iHead17
            alHead(18) = advTitaniumGP_iHead18
            alHead(19) = advTitaniumGP_iHead19
            alHead(20) = advTitaniumGP_iHead20
            alHead(21) = advTitaniumGP_iHead21

            ' Row 0 is read as the header row, and each header is renamed to the first list that
            ' contains it. An empty header never matches. An unrecognised header keeps its own
            ' name for CO_UnmatchedColumns. Two headers that map to the same name raise
            ' DuplicateNameException, which is reported and stops the paste.
            Try
            For lcvCon = 0 To dtRng.Columns.Count - 1
                ssCol = CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dtRng.Rows(0)(lcvCon).ToString))
                If advTitaniumGP_sItemNumberHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sITEMNMBR
                ElseIf advTitaniumGP_sDescriptionHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sDSCRPTN
                ElseIf advTitaniumGP_sSerialLotHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sSERLTNM
                ElseIf advTitaniumGP_sFromBinHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sFromBin
                ElseIf advTitaniumGP_sQuantityHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sQTYADJD
                ElseIf advTitaniumGP_sExpDateHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sExpDate
                ElseIf advTitaniumGP_sCountDateHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sCountDate
                ElseIf advTitaniumGP_sInvAccountHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sInvAccount
                ElseIf advTitaniumGP_sOffsetAccountHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sOffsetAccount
                ElseIf advTitaniumGP_sTrackingnumberHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sTrackingnumber
                ElseIf advTitaniumGP_sCountLoopIdHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sCountLoopId
                ElseIf advTitaniumGP_sLotHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sLot
                ElseIf advTitaniumGP_sSerialnbrHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sSerialnbr
                ElseIf advTitaniumGP_sClassHeaders.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sClass
                ElseIf advTitaniumGP_sItemDescription.Contains(ssCol) And ssCol.Length > 0 Then
                    dtRng.Columns(lcvCon).ColumnName = advTitaniumGP_sITEMDESC
                End If
            Next
            Catch ex As System.Data.DuplicateNameException
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(advTitaniumGP_sCopypasteError + ex.Message, advTitaniumGP_sSystemexception, advTitaniumGP_iStart, advTitaniumGP_iStart, CStr(advTitaniumGP_sNull2))
                Exit Sub
            End Try

            ' Both the quantity and the item number columns must have been mapped from a header.
            ' Item number is the match key against the stored lines, and quantity is the value
            ' copied onto them.
            If dtRng.Columns.IndexOf(advTitaniumGP_sQTYADJD) = -1 Or dtRng.Columns.IndexOf(advTitaniumGP_sITEMNMBR) = -1 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(advTitaniumGP_sTemplateColumnError, advTitaniumGP_sStockCountEntryWindow, advTitaniumGP_TemplateColumnError_Message, advTitaniumGP_TemplateColumnError_Caption, advTitaniumGP_sNull2)
                Exit Sub
            End If

            ssUnmatchedColumns = ""
            ' `CO_UnmatchedColumns` receives the renamed table and the target names. Any result
            ' other than `advTitaniumGP_sNull2` is shown to the user, and only an OK answer lets
            ' the paste go on.
            ssUnmatchedColumns = CO_UnmatchedColumns(dtRng, asHead)

            If ssUnmatchedColumns <> advTitaniumGP_sNull2 Then
                iResult = CShort(CO_advTitaniumGP_TitaniumGP.CO_advInput(ssUnmatchedColumns, advTitaniumGP_sUnmatchedColumns + advTitaniumGP_sStockCountEntryWindow, advTitaniumGP_sNull2, advTitaniumGP_sNull6, advTitaniumGP_sNull6, advTitaniumGP_sNull2, Drawing.Color.Gold))
                If iResult <> advTitaniumGP_OK Then
                    Exit Sub
                End If
            End If

            ' Adds every target column the clipboard lacked, so later code can index any row by
            ' any name in `asHead` without an `ArgumentException`. Columns added this way hold
            ' `DBNull` in every row.
            For lcvCol = 0 To asHead.Length - 1
                If dtRng.Columns.IndexOf(asHead(lcvCol)) = -1 Then
                    dtRng.Columns.Add(asHead(lcvCol))
                End If
            Next

            Try
                ssValue = advTitaniumGP_sNull2

                ' Every row of `dtRng` is normalised in place, column by column. Row 0 still holds
                ' the header texts at this point.
                For lcvRng = 0 To dtRng.Rows.Count - 1
                    For lcvLbl = 0 To asHead.Length - 1
                        If asHead(lcvLbl) = advTitaniumGP_sSTCKCND Then
                            ' The stock count column is filled from the window for every row. This
                            ' also applies when the column was just added above, which turns its
                            ' `DBNull` into a string before the write-back check below.
                            dtRng.Rows(lcvRng)(asHead(lcvLbl)) = CO_advTitaniumGP_TitaniumGP.CO_tnStockCountEntryWindow.StockCountId.Value.ToString.Trim
                        End If

                        If asHead(lcvLbl) = advTitaniumGP_sInvAccount Then
                            ' Account cells that are not blank are first rewritten by `CO_PrepSql`
                            ' using the matching `alHead` value. The `Case Else` branch then trims
                            ' that result again.
                            If dtRng.Rows(lcvRng)(advTitaniumGP_sInvAccount).ToString.Trim <> advTitaniumGP_sNull2 Then
                                dtRng.Rows(lcvRng)(asHead(lcvLbl)) = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dtRng.Rows(lcvRng)(asHead(lcvLbl)).ToString.Trim, alHead(lcvLbl), advTitaniumGP_sNull2)
                            End If
                        End If

                        If asHead(lcvLbl) = advTitaniumGP_sOffsetAccount Then
                            If dtRng.Rows(lcvRng)(advTitaniumGP_sOffsetAccount).ToString.Trim <> advTitaniumGP_sNull2 Then
                                dtRng.Rows(lcvRng)(asHead(lcvLbl)) = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dtRng.Rows(lcvRng)(asHead(lcvLbl)).ToString.Trim, alHead(lcvLbl), advTitaniumGP_sNull2)
                            End If
                        End If

                        Select Case asLabels(lcvLbl)
                            Case advTitaniumGP_sTypeAmount
                                ssValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtRng.Rows(lcvRng)(asHead(lcvLbl)).ToString.Trim, advTitaniumGP_n2d2, True)
                            Case advTitaniumGP_sTypeDate
                                ' A blank date cell becomes `advTitaniumGP_dNull`. `CO_PrepDate`
                                ' gets the same value as its fallback, and the macro builder later
                                ' compares against that value to decide whether to emit a date.
                                If dtRng.Rows(lcvRng)(asHead(lcvLbl)).ToString.Trim = advTitaniumGP_sNull2 Then
                                    ssValue = advTitaniumGP_dNull
                                Else
                                    ssValue = CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dtRng.Rows(lcvRng)(asHead(lcvLbl)).ToString.Trim, advTitaniumGP_dNull)
                                End If
                            Case Else
                                ssValue = dtRng.Rows(lcvRng)(asHead(lcvLbl)).ToString.Trim
                        End Select

                        ' The converted value is written back only if the cell is not `DBNull`.
                        ' Columns added earlier therefore keep `DBNull` in every row, except the
                        ' stock count column.
                        If IsDBNull(dtRng.Rows(lcvRng)(asHead(lcvLbl))) = False Then dtRng.Rows(lcvRng)(asHead(lcvLbl)) = ssValue

                    Next lcvLbl
                Next lcvRng

                ssSqlIC = advTitaniumGP_TitaniumGP_FillStockCountEntry

                ' Single quotes in the id are doubled, so an id such as O'Neil becomes O''Neil
                ' inside the quoted parameter of the query text.
                ssSqlIC += advTitaniumGP_TitaniumGP_ParamOpen + CO_advTitaniumGP_TitaniumGP.CO_tnStockCountEntryWindow.StockCountId.Value.ToString.Trim.Replace("'", "''") + advTitaniumGP_TitaniumGP_ParamComma

                ' `CO_sConn` is shared, so it must be opened by `CO_sConnOpen` before the reader
                ' is created from it.
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

                clsCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                clsCommand.CommandText = ssSqlIC
                drR = clsCommand.ExecuteReader

                dtWork = New DataTable

                ' The query result must contain the item number, quantity, decimals, description,
                ' both date and both account columns. Each of these is read by name below, and a
                ' missing one throws into the outer `Catch`.
                dtCon.Load(drR)

                ' Each stored line is compared against every pasted row. When several pasted rows
                ' share an item number, the last one wins. For example, pasted rows "a " with
                ' quantity 5 and "A" with quantity 7 both match stored item A, and A ends with 7.
                ' Stored lines with no pasted match keep the values they were loaded with.
                For Each oRow In dtCon.Rows
                    For Each oCol In dtRng.Rows
                        If oRow(advTitaniumGP_sITEMNMBR).ToString.ToUpper.Trim = oCol(advTitaniumGP_sITEMNMBR).ToString.ToUpper.Trim Then
                            oRow(advTitaniumGP_sQTYADJD) = oCol(advTitaniumGP_sQTYADJD)
                            ' A `DBNull` pasted date never overwrites the stored date. Because of
                            ' the write-back rule above, only columns that were present on the
                            ' clipboard can carry a pasted date.
                            If IsDBNull(oCol(advTitaniumGP_sExpDate)) = False Then oRow(advTitaniumGP_sExpDate) = oCol(advTitaniumGP_sExpDate)
                            If IsDBNull(oCol(advTitaniumGP_sCountDate)) = False Then oRow(advTitaniumGP_sCountDate) = oCol(advTitaniumGP_sCountDate)
                        End If
                    Next
                Next

                ssSql = advTitaniumGP_sNull2
                ssSql += advTitaniumGP_tgpPasteStockCountEntry
                ssSql += advTitaniumGP_tgpSavePoint
                ssSql += advTitaniumGP_CRLF2
                lcv = advTitaniumGP_iStart

                ' One block of macro commands is emitted per stored line, not per pasted row,
                ' using `lcv` as the line index. Each block sets the description, quantity, dates
                ' and accounts of that line.
                For Each oLine In dtCon.Rows
                    ssSql += advTitaniumGP_sC + lcv.ToString + advTitaniumGP_tgpEXECMID

                    ' The description command is emitted only when the line has a description.
                    ' Otherwise the field is left as the macro's preceding commands set it.
                    If oLine(advTitaniumGP_sITEMDESC).ToString.Trim <> advTitaniumGP_sNull2 Then
                        ssSql = ssSql & advTitaniumGP_tgpC & lcv.ToString & advTitaniumGP_tgpEXECEND & oLine(advTitaniumGP_sITEMDESC) & advTitaniumGP_tgpCONEND
                    End If

                    ssSql += advTitaniumGP_sC + lcv.ToString + advTitaniumGP_tgpEXECQty

                    ' A zero quantity emits no value command. Any other quantity is scaled to a
                    ' whole number by the line's decimals. For example, 2.5 with Decimals 2 gives
                    ' 250 and is written as "250", while 1.234 with Decimals 2 gives 123.4, which
                    ' is rounded to "123". Digit grouping is off, so large values carry no
                    ' separators.
                    If oLine(advTitaniumGP_sQTYADJD) <> 0 Then
                        ssDataVal = FormatNumber(oLine(advTitaniumGP_sQTYADJD) * 10 ^ oLine(advTitaniumGP_sDecimals), 0, TriState.True, TriState.False, TriState.False).ToString
                        ssSql += advTitaniumGP_tgpC + lcv.ToString + advTitaniumGP_tgpEXECENDNOSTRING + ssDataVal + advTitaniumGP_tgpCONEND
                    End If

                    ssSql += advTitaniumGP_sC + lcv.ToString + advTitaniumGP_tgpEXECMID2
                    ssSql += advTitaniumGP_sC + lcv.ToString + advTitaniumGP_tgpEXECMID3
                    ssSql += advTitaniumGP_sC + lcv.ToString + advTitaniumGP_tgpEXECDate

                    ' A date equal to `advTitaniumGP_dNull`, which is what blank pasted dates were
                    ' turned into, emits no value. The expiry date and the count date use separate
                    ' format strings.
                    If oLine(advTitaniumGP_sExpDate) <> CDate(advTitaniumGP_dNull) Then
                        dtLast = CDate(oLine(advTitaniumGP_sExpDate))
                        ssSql += advTitaniumGP_tgpC + lcv.ToString + advTitaniumGP_tgpEXECDateEnd + dtLast.ToString(advTitaniumGP_sDateFormat) + advTitaniumGP_tgpCONEND
                    End If

                    ssSql += advTitaniumGP_sC + lcv.ToString + advTitaniumGP_tgpEXECDate2

                    If oLine(advTitaniumGP_sCountDate) <> CDate(advTitaniumGP_dNull) Then
                        dtLast = CDate(oLine(advTitaniumGP_sCountDate))
                        ssSql += advTitaniumGP_tgpC + lcv.ToString + advTitaniumGP_tgpEXECDate2End + dtLast.ToString(advTitaniumGP_sDateFormat2) + advTitaniumGP_tgpCONEND
                    End If

                    ' The account open and close commands wrap both segment blocks. They are
                    ' emitted once when either account is present, and skipped when both are
                    ' blank.
                    If oLine(advTitaniumGP_sInvAccount).ToString.Trim <> advTitaniumGP_sNull2 Or _
                        oLine(advTitaniumGP_sOffsetAccount).ToString.Trim <> advTitaniumGP_sNull2 Then
                        ssSql += advTitaniumGP_tgpAcctOpen1
                        ssSql += advTitaniumGP_tgpAcctOpen2
                        ssSql += advTitaniumGP_tgpAcctOpen3
                    End If

                    If oLine(advTitaniumGP_sInvAccount).ToString.Trim <> advTitaniumGP_sNull2 Then
                        ' The account is split on `advTitaniumGP_chSegment`, and exactly
                        ' `CO_aNumSegments` segments are read from the parts. An account with
                        ' fewer parts throws `IndexOutOfRangeException`, which the outer `Catch`
                        ' reports. Extra parts beyond that count are not written.
                        asSegments = oLine(advTitaniumGP_sInvAccount).ToString.Trim.Split(advTitaniumGP_chSegment)
                        For lcvSeg = 1 To CO_advTitaniumGP_TitaniumGP.CO_aNumSegments
                            ssSql += advTitaniumGP_tgpSegInv + lcvSeg.ToString.Trim + advTitaniumGP_tgpSegEnd
                            ssSql += advTitaniumGP_tgpSegInvC + lcvSeg.ToString.Trim + advTitaniumGP_tgpSegMid + asSegments(lcvSeg - 1).Trim + advTitaniumGP_tgpCONEND
                        Next
                    End If

                    If oLine(advTitaniumGP_sOffsetAccount).ToString.Trim <> advTitaniumGP_sNull2 Then
                        asSegments = oLine(advTitaniumGP_sOffsetAccount).ToString.Trim.Split(advTitaniumGP_chSegment)
                        For lcvSegOff = 1 To CO_advTitaniumGP_TitaniumGP.CO_aNumSegments
                            ssSql += advTitaniumGP_tgpSegOff + lcvSegOff.ToString.Trim + advTitaniumGP_tgpSegEnd
                            ssSql += advTitaniumGP_tgpSegOffC + lcvSegOff.ToString.Trim + advTitaniumGP_tgpSegMid + asSegments(lcvSegOff - 1).Trim + advTitaniumGP_tgpCONEND
                        Next
                    End If

                    If oLine(advTitaniumGP_sInvAccount).ToString.Trim <> advTitaniumGP_sNull2 Or _
                        oLine(advTitaniumGP_sOffsetAccount).ToString.Trim <> advTitaniumGP_sNull2 Then
                        ssSql += advTitaniumGP_tgpAcctClose1
                        ssSql += advTitaniumGP_tgpAcctClose2
                        ssSql += advTitaniumGP_tgpCloseForm
                        ssSql += advTitaniumGP_tgpAcctClose3
                    End If

                    ssSql += advTitaniumGP_CRLF2

                    ' Line indexes advance by `advTitaniumGP_inc1` until `lcv` reaches
                    ' `advTitaniumGP_iScrollLines`. From then on, each further line emits
                    ' `advTitaniumGP_tgpInsertLine` and keeps writing to that same last index.
                    If lcv >= advTitaniumGP_iScrollLines Then
                        ssSql += advTitaniumGP_tgpInsertLine
                    Else
                        lcv = lcv + advTitaniumGP_inc1
                    End If

                    ssSql += advTitaniumGP_tgpLineEnd
                Next

                ' Closes the form after the last line block, so the macro ends in the same state
                ' for any number of lines.
                ssSql += advTitaniumGP_tgpCloseForm

                ' In debug mode the generated macro text is only displayed and nothing is run.
                If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ssSql, advTitaniumGP_sTitaniumGPQuery, advTitaniumGP_DebugEnabled_Message, advTitaniumGP_DebugEnabled_Caption, CStr(advTitaniumGP_sNull2))
                Else
                    CO_advTitaniumGP_tgpFunctions.CO_RunMacroFile(ssSql)
                    ' The clipboard is cleared only after the macro has been handed to
                    ' `CO_RunMacroFile`, so a debug run or a failure leaves the copied data in
                    ' place.
                    Clipboard.Clear()
                End If

            Catch ex As Exception
                ' Any failure from the conversion loop onward, including query errors, missing
                ' result columns and short account strings, ends here with a message. No macro is
                ' run in that case.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(advTitaniumGP_sCopypasteError + ex.Message, advTitaniumGP_sSystemexception, advTitaniumGP_iStart, advTitaniumGP_iStart, CStr(advTitaniumGP_sNull2))
                Exit Sub
            End Try
        End Sub

        #End Region

    End Class
End Namespace
