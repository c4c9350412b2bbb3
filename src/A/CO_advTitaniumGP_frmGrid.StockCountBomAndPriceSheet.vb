' Loads one of four item views into the shared grid CO_dGrid and styles its columns: a grouped
' stock-count summary, stock-count entry lines, a bill-of-materials union, and a price-sheet
' union. Each routine builds a SQL string from its trimmed or raw input with single quotes
' doubled, binds a fresh BindingSource to the grid, fills it from CO_GetData, then looks columns
' up by name and widens some by position. Every call replaces the grid's data source, so whichever
' routine ran last decides what the grid shows. Failures inside the inner Try are shown in a
' warning box titled for that view and not passed on; the outer Catch only rethrows what escapes
' it.
Namespace A
    Partial Public Class CO_advTitaniumGP_frmGrid
        Inherits Microsoft.Dexterity.Shell.DexUIForm

        ''' <summary>
        ''' Shows the summary row for one item: order headers are left-joined to their lines and
        ''' product data, grouped, and the line Quantity is summed and converted to int, while
        ''' Available is always the literal text '0'.
        ''' </summary>
        Private Sub CO_GetStockCountSch(ByVal itemNumber As String)
            Try
                Dim bsStockCountSch As New BindingSource()
                Try
                    ' The item filter sits outside the derived table, so grouping runs over every
                    ' item before one is picked; because StockOnHand is a grouping key, an item
                    ' whose headers differ in StockOnHand gives more than one row. Headers without
                    ' matching lines leave the summed Quantity NULL. Input " AB'1 " is trimmed and
                    ' becomes 'AB''1', and the CI_AS collation makes the match case-insensitive.
                    Dim sSql As String = "SELECT * FROM (SELECT GP_ProductCode.ItemDesc,GP_ORDR11000.ItemNmbr,GP_ORDR11000.StockOnHand,GP_ProductCode.UOMSCHDL,CONVERT(int,SUM(GP_ORDR11100.Quantity)) Quantity,'0' Available FROM GP_ORDR11000 LEFT JOIN GP_ORDR11100 ON GP_ORDR11100.SopNumber=GP_ORDR11000.Order_No AND GP_ORDR11000.Order_Status=GP_ORDR11100.SopType AND GP_ORDR11000.Customer=GP_ORDR11100.CustNmbr AND GP_ORDR11100.ItemNmbr=GP_ORDR11000.ItemNmbr LEFT JOIN GP_ProductCode ON GP_ProductCode.ItemNmbr=GP_ORDR11000.ItemNmbr GROUP BY GP_ProductCode.ItemDesc,GP_ORDR11000.ItemNmbr,GP_ORDR11000.StockOnHand,GP_ProductCode.UOMSCHDL) T WHERE T.ItemNmbr COLLATE SQL_Latin1_General_CP1_CI_AS='" & Replace(itemNumber.Trim, "'", "''") & "'"

                    ' Columns are generated only when data arrives on the next line, so every
                    ' lookup by name below assumes the query returned that column; a missing one
                    ' throws and lands in the warning box.
                    CO_dGrid.DataSource = bsStockCountSch
                    bsStockCountSch.DataSource = CO_GetData(sSql)
                    CO_dGrid.Columns("Quantity").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("StockOnHand").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("UOMSCHDL").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("Available").DefaultCellStyle.Format = "n0"
                    ' With zero rows the widths stay at their defaults, yet the fixed width and
                    ' the +25 widening below still apply.
                    If (CO_dGrid.RowCount > 0) Then
                        CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                    End If
                    ' Set after auto-sizing so this fixed width overrides the measured one.
                    CO_dGrid.Columns("ItemDesc").Width = 250
                    CO_dGrid.ColumnHeadersHeight = 50
                    ' Indexes follow the SELECT order, so 3 to 5 are UOMSCHDL, Quantity and
                    ' Available; a column sized to 60 ends at 85. Reordering the query changes
                    ' which columns grow.
                    For i As Integer = 3 To 5
                        CO_dGrid.Columns(i).Width = CO_dGrid.Columns(i).Width + 25
                    Next
                    CO_dGrid.Focus()
                Catch ex As Exception
                    ' After the message the method returns normally, leaving the grid bound to the
                    ' new, possibly empty, source.
                    Dim res As DialogResult = MessageBox.Show(ex.Message, "Stock Count (SH)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Lists every entry line of type 3 for the item straight from GP_ORDR11100, one grid row
        ''' per line, with no grouping.
        ''' </summary>
        Private Sub CO_GetStockCountEntry(ByVal itemNumber As String)
            Try
                Dim bsStockCountENT As New BindingSource()
                Try
                    Dim sSql As String = "SELECT SopNumber,ItemNmbr,DocDate,Customer_Name,Customer_Code,Quantity FROM GP_ORDR11100 WHERE SopType=3 AND ItemNmbr COLLATE SQL_Latin1_General_CP1_CI_AS='" & Replace(itemNumber.Trim, "'", "''") & "'"

                    CO_dGrid.DataSource = bsStockCountENT
                    bsStockCountENT.DataSource = CO_GetData(sSql)
                    CO_dGrid.Columns("SopNumber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ItemNmbr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("DocDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("Customer_Name").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("Customer_Code").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("SopNumber").DefaultCellStyle.Format = "n0"
                    CO_dGrid.Columns("ItemNmbr").DefaultCellStyle.Format = "n0"
                    ' Only DocDate gets a date-time pattern; it takes effect only if the column
                    ' holds date values.
                    CO_dGrid.Columns("DocDate").DefaultCellStyle.Format = "yyyy-MM-dd HH:mm:ss"
                    CO_dGrid.Columns("Customer_Name").DefaultCellStyle.Format = "n0"
                    If (CO_dGrid.RowCount > 0) Then
                        CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                    End If
                    ' Header alignment is set after auto-sizing, and only for three of the centred
                    ' columns.
                    CO_dGrid.Columns("SopNumber").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ItemNmbr").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("Customer_Name").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("Customer_Code").Width = 200
                    CO_dGrid.ColumnHeadersHeight = 50
                    ' Positions 3 to 5 here are Customer_Name, Customer_Code and Quantity, so
                    ' Customer_Code, fixed at 200 just above, ends at 225.
                    For i As Integer = 3 To 5
                        CO_dGrid.Columns(i).Width = CO_dGrid.Columns(i).Width + 25
                    Next
                    CO_dGrid.Focus()
                Catch ex As Exception
                    Dim res As DialogResult = MessageBox.Show(ex.Message, "Stock Count (ENT)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Combines bill-of-materials rows with receiving rows for one item and stock-count number.
        ''' </summary>
        Private Sub CO_GetBillOfMaterials(ByVal itemNumber As String, ByVal stockCountNumber As String)
            Try
                Dim bsBillOfMaterials As New BindingSource()
                Try
                    ' Neither join condition refers to the left table, so each GP_ICBM11100 and
                    ' GP_RCVR10100 row is paired with every GP_ORDR11000 row matching the item and
                    ' count number, or with a NULL ItemDesc when none match. The second branch
                    ' fills the other columns with empty strings and GETDATE() for DEX_ROW_TS, and
                    ' UNION drops rows that come out identical.
                    Dim sSql As String = "SELECT GP_ICBM11100.ItemNmbr,GP_ORDR11000.ItemDesc,ITEMTYPE,ITMTRKOP,STNDPICK,SCRPCMPT,ITMSHPWT,LSORDQTY,LABRPCNT,MRKDNDN,SERLNMBR,BOMCAT,REWRKPCT,CREATDDT,MODIFDT,NETCHNG,BOMPLANB,DECPLCES,DECPLCUR,PLANNINGLEADTIME,SCRAPPERCENTAGE,TAXOPTNS,PRCLEVEL,EXTDCOST,MARKDOWNPERCENTAGE,PCTLCHNG,STDCTTYP,STCTADDLSPRCNT,NEGSTD,USCATVLS_1,USCATVLS_2,USCATVLS_3,USCATVLS_4,USCATVLS_5,USCATVLS_6,USBINVFY,CMMTMTHD,LNITMSEQ,LastOriginNumber,CREATDDT AS DEX_ROW_TS,DEX_ROW_ID FROM GP_ICBM11100 LEFT JOIN GP_ORDR11000 ON GP_ORDR11000.ItemNmbr='" & Replace(itemNumber.Trim, "'", "''") & "' AND GP_ORDR11000.STCKCNTNUM='" & Replace(stockCountNumber.Trim, "'", "''") & "' UNION SELECT GP_RCVR10100.ItemNmbr,GP_ORDR11000.ItemDesc,'' ITEMTYPE,'' ITMTRKOP,'' STNDPICK,'' SCRPCMPT,'' ITMSHPWT,'' LSORDQTY,'' LABRPCNT,'' MRKDNDN,'' SERLNMBR,'' BOMCAT,'' REWRKPCT,'' CREATDDT,'' MODIFDT,'' NETCHNG,'' BOMPLANB,'' DECPLCES,'' DECPLCUR,'' PLANNINGLEADTIME,'' SCRAPPERCENTAGE,'' TAXOPTNS,'' PRCLEVEL,'' EXTDCOST,'' MARKDOWNPERCENTAGE,'' PCTLCHNG,'' STDCTTYP,'' STCTADDLSPRCNT,'' NEGSTD,'' USCATVLS_1,'' USCATVLS_2,'' USCATVLS_3,'' USCATVLS_4,'' USCATVLS_5,'' USCATVLS_6,'' USBINVFY,'' CMMTMTHD,'' LNITMSEQ,'' LastOriginNumber,GETDATE() DEX_ROW_TS,'' DEX_ROW_ID FROM GP_RCVR10100 LEFT JOIN GP_ORDR11000 ON GP_ORDR11000.ItemNmbr='" & Replace(itemNumber.Trim, "'", "''") & "' AND GP_ORDR11000.STCKCNTNUM='" & Replace(stockCountNumber.Trim, "'", "''") & "'"

                    CO_dGrid.DataSource = bsBillOfMaterials
                    bsBillOfMaterials.DataSource = CO_GetData(sSql)
                    CO_dGrid.Columns("ItemNmbr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ItemDesc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ITEMTYPE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ITMTRKOP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Characters that are not format specifiers, here the T and its spaces, are
                    ' printed verbatim between the date and the time.
                    CO_dGrid.Columns("CREATDDT").DefaultCellStyle.Format = "yyyy-MM-dd T HH:mm:ss"
                    CO_dGrid.Columns("MODIFDT").DefaultCellStyle.Format = "yyyy-MM-dd"
                    CO_dGrid.Columns("ItemNmbr").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ItemDesc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ITEMTYPE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ITMTRKOP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' This view skips auto-sizing and the positional widening, so only SERLNMBR
                    ' gets an explicit width.
                    CO_dGrid.Columns("SERLNMBR").Width = 200
                    CO_dGrid.ColumnHeadersHeight = 50
                    CO_dGrid.Focus()
                Catch ex As Exception
                    Dim res As DialogResult = MessageBox.Show(ex.Message, "Bill Of Materials", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Gathers price-level rows whose description equals the given text from two tables.
        ''' </summary>
        Private Sub CO_GetPriceSheet(ByVal description As String)
            Try
                Dim bsPriceSheet As New BindingSource()
                Try
                    ' Unlike the other routines the input is not trimmed, so leading spaces must
                    ' match. Int_Seq is selected three times under different aliases so the grid
                    ' gets the DEX_ROW_TS and DEX_ROW_ID columns; UNION removes rows duplicated
                    ' across both tables.
                    Dim sSql As String = "SELECT PRCLEVEL,ITEMNMBR,DSCRIPTN,GPADJUST,[PERCENT],ABSLT_DOL,Int_Seq,Int_Seq AS DEX_ROW_TS,Int_Seq AS DEX_ROW_ID FROM GP_IV00108 WHERE DSCRIPTN='" & Replace(description, "'", "''") & "' UNION SELECT PRCLEVEL,ITEMNMBR,DSCRIPTN,GPADJUST,[PERCENT],ABSLT_DOL,Int_Seq,Int_Seq AS DEX_ROW_TS,Int_Seq AS DEX_ROW_ID FROM GP_IV00106 WHERE DSCRIPTN='" & Replace(description, "'", "''") & "'"
                    CO_dGrid.DataSource = bsPriceSheet
                    bsPriceSheet.DataSource = CO_GetData(sSql)
                    CO_dGrid.Columns("PRCLEVEL").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ITEMNMBR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("DSCRIPTN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("GPADJUST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("PERCENT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("Int_Seq").DefaultCellStyle.Format = "n0"
                    CO_dGrid.Columns("DEX_ROW_TS").DefaultCellStyle.Format = "n0"
                    CO_dGrid.Columns("Int_Seq").DefaultCellStyle.Format = "n0"
                    CO_dGrid.Columns("ABSLT_DOL").DefaultCellStyle.Format = "n0"
                    If (CO_dGrid.RowCount > 0) Then
                        CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                    End If
                    CO_dGrid.Columns("PRCLEVEL").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("ITEMNMBR").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("DSCRIPTN").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("GPADJUST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    CO_dGrid.Columns("PERCENT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' These fixed widths are set before the loop, which then adds 25 to them too.
                    CO_dGrid.Columns("Int_Seq").Width = 50
                    CO_dGrid.Columns("DEX_ROW_TS").Width = 50
                    CO_dGrid.Columns("DEX_ROW_ID").Width = 50
                    CO_dGrid.ColumnHeadersHeight = 50
                    ' Positions 3 to 8 are GPADJUST, PERCENT, ABSLT_DOL, Int_Seq, DEX_ROW_TS and
                    ' DEX_ROW_ID, so the three 50-wide columns end at 75 each.
                    For i As Integer = 3 To 8
                        CO_dGrid.Columns(i).Width = CO_dGrid.Columns(i).Width + 25
                    Next
                    CO_dGrid.Focus()
                Catch ex As Exception
                    Dim res As DialogResult = MessageBox.Show(ex.Message, "Price Sheet", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            Catch ex As Exception
                Throw
            End Try
        End Sub

    End Class
End Namespace
