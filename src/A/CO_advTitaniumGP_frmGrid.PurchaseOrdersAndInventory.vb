' Loads purchase order and inventory transfer data into the form's grid, CO_dGrid, and lays the
' grid out for display. Each procedure takes a cursor ID, doubles its single quotes, and builds
' SQL text from it. A new BindingSource is bound to the grid, and CO_GetData's result for that SQL
' becomes its data source. The procedures then set alignment, format and width on columns looked
' up by index constants, so those constants must match the column order of the returned data. Any
' exception is shown in a message box and not rethrown.
Imports Dexterity.Utilities
Namespace A
Partial Public Class CO_advTitaniumGP_frmGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm


    ''' <summary>
    ''' Shows the purchase order rows for one cursor, with prices chosen by the shared
    ''' CO_CurrencyCode setting.
    ''' </summary>
    Private Sub CO_GetPO(ByVal strCursor As String)
        Dim bs As BindingSource
        Dim sqlcmdCursor As String
        Try
            'Return relevent data items to form XML
            bs = New BindingSource
            ' Doubling each quote keeps the value inside the SQL string literal. For example,
            ' O'Brien becomes O''Brien, which SQL reads back as O'Brien.
            strCursor = Replace(strCursor, "'", "''")
            ' CO_CurrencyCode picks the two column names passed to the procedure. With a cursor of
            ' ABC and a code of 1, the text is Exec CO_GetPOHeader 'ABC', 'ListPrice', 'ListExt'.
            ' Any other code sends 'CurrencyPrice', 'CurrencyExt' instead.
            sqlcmdCursor = "Exec CO_GetPOHeader " & "'" & strCursor & "', " & IIf(CO_CurrencyCode = 1, "'ListPrice'", "'CurrencyPrice'") & ", " & IIf(CO_CurrencyCode = 1, "'ListExt'", "'CurrencyExt'")
            ' The grid is bound before the BindingSource gets its data. Assigning bs.DataSource on
            ' the next line then gives the grid its columns, and every Columns(...) lookup below
            ' depends on them.
            CO_dGrid.DataSource = bs
            bs.DataSource = CO_GetData(sqlcmdCursor)
            ' If an index constant is past the last returned column, the lookup throws. The Catch
            ' then skips all remaining layout steps.
            CO_dGrid.Columns(COLUMN_POXML_POUnitPrice).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_POXML_POExtendedPrice).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_POXML_POTotalAmount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_POXML_POElectronicMsgID).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_POXML_POExpectedDate).DefaultCellStyle.Format = EDI_DateFormat
            CO_dGrid.Columns(COLUMN_POXML_POPromisedDate).DefaultCellStyle.Format = EDI_DateFormat
            CO_dGrid.Columns(COLUMN_POXML_PODocumentDate).DefaultCellStyle.Format = EDI_DateFormat
            CO_dGrid.Columns(COLUMN_POXML_POUpdateDate).DefaultCellStyle.Format = EDI_DateFormat
            ' Auto-sizing runs only when rows exist. Its widths are partly overwritten by the
            ' fixed widths set below, because those come after it.
            If CO_dGrid.RowCount > EMPTY Then CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            CO_dGrid.Columns(COLUMN_POXML_POQty).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_POXML_POUnitPrice).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_POXML_POExtendedPrice).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_POXML_POTotalAmount).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' These fixed pixel widths are set after the auto-size, so they win for these columns
            ' whatever their content length.
            CO_dGrid.Columns(COLUMN_POXML_POUnitofmeasure).Width = 60
            CO_dGrid.Columns(COLUMN_POXML_POItemNO).Width = 140
            CO_dGrid.Columns(COLUMN_POXML_POItemDescription).Width = 275
            CO_dGrid.Columns(COLUMN_POXML_VendorItemNO).Width = 120
            CO_dGrid.Columns(COLUMN_POXML_POLineNumber).Width = 50
            CO_dGrid.Columns(COLUMN_POXML_POExtendedPrice).Width = 110
            CO_dGrid.Columns(COLUMN_POXML_POExpectedDate).Width = 100
            CO_dGrid.Columns(COLUMN_POXML_POPromisedDate).Width = 100

            ' Gives the column headers a fixed height of 50 pixels.
            CO_dGrid.ColumnHeadersHeight = 50
            If CO_dGrid.Focus Then

            End If
        Catch ex As Exception
            ' After an error, the grid keeps whatever binding and formatting were applied before
            ' the failing step.
            Dim dlgRes As DialogResult = MessageBox.Show(ex.Message, "Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid with the result of a length query on InventoryTransferXML for one cursor. It
    ''' then applies the inventory transfer column layout.
    ''' </summary>
    Private Sub CO_GetInvTransfer(ByVal strCursor As String)
        Dim bs As BindingSource
        Dim sqlcmdCursor As String
        Dim Colindex As Integer
        Try
            'Return relevent data items to form XML
            bs = New BindingSource
            strCursor = Replace(strCursor, "'", "''")
            ' Five single-value SELECTs joined by UNION give one unnamed column. UNION drops
            ' duplicates, so equal lengths collapse: lengths of 10, 10, 30, 5 and 5 yield three
            ' rows.
            sqlcmdCursor = "SELECT MAX(LEN(DOCID)) " & _
                           "  FROM InventoryTransferXML WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           " SELECT MAX(LEN(ITEMNMBR)) " & _
                           "  FROM InventoryTransferXML WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           " SELECT MAX(LEN(ITEMDESC)) " & _
                           "  FROM InventoryTransferXML WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           " SELECT MAX(LEN(FROMSITE)) " & _
                           "  FROM InventoryTransferXML WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           " SELECT MAX(LEN(TOSITE)) " & _
                           "  FROM InventoryTransferXML WHERE CursorID = " & "'" & strCursor & "'"

            ' The same order as in CO_GetPO: bind the grid first, then set the data source so its
            ' columns exist for the lookups that follow.
            CO_dGrid.DataSource = bs
            bs.DataSource = CO_GetData(sqlcmdCursor)
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMQTY).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_FROMSITEQTY).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_TOSITEQTY).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMQTY).DefaultCellStyle.Format = EDI_DateFormat
            CO_dGrid.Columns(COLUMN_INVTRANSXML_FROMSITEQTY).DefaultCellStyle.Format = EDI_DateFormat
            CO_dGrid.Columns(COLUMN_INVTRANSXML_TOSITEQTY).DefaultCellStyle.Format = EDI_DateFormat


            ' Skipped on an empty result, so the layout below starts from the grid's current
            ' widths.
            If CO_dGrid.RowCount > EMPTY Then CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            CO_dGrid.Columns(COLUMN_INVTRANSXML_TRANSFERNO).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMNO).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMQTY).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The description column gets a fixed 275 pixels after the auto-size.
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMDESC).Width = 275

            CO_dGrid.ColumnHeadersHeight = 50
            ' Adds 10 pixels of padding to each column whose index lies between the two constants,
            ' inclusive. An auto-sized width of 80 becomes 90. This runs after the fixed 275, so a
            ' column in this range that was set to 275 ends at 285.
            For Colindex = COLUMN_INVTRANSXML_ITEMNO To COLUMN_INVTRANSXML_TOSITEQTY
                CO_dGrid.Columns(Colindex).Width = CO_dGrid.Columns(Colindex).Width + 10

            Next

            If CO_dGrid.Focus Then

            End If
        Catch ex As Exception
            ' The caption names the screen the error came from.
            MessageBox.Show(ex.Message, "Inventory Transfer", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the item lines of one transfer, identified by TransferNO, for one cursor.
    ''' </summary>
    Private Sub CO_GetInvTransaction(ByVal strCursor As String, ByVal TransferNO As String)
        Dim bs As BindingSource
        Dim sqlcmdCursor As String
        Dim Colindex As Integer
        Try
            bs = New BindingSource
            strCursor = Replace(strCursor, "'", "''")
            ' TransferNO is quoted too, because it goes into the SQL both as a selected literal
            ' and as a filter. The first statement joins rows from INVENTORYITEMSXML and
            ' INVENTORYITEMSOFFSETXML with UNION. Each row carries TransferNO as its first column,
            ' and a line identical in all six columns in both tables appears once.
            TransferNO = Replace(TransferNO, "'", "''")
            ' The maximum lengths after the rows are a statement of their own; the grid is given the
            ' first result, the rows.
            sqlcmdCursor = "SELECT  '" + TransferNO + "' as InventoryTransfereNo, " & _
                           "ITEMNMBR, " & _
                           "ITEMDESC, " & _
                           "TRXLOCTNCODE, " & _
                           "UOFM, " & _
                           "QTY " & _
                           "FROM  INVENTORYITEMSXML  " & _
                           "WHERE CursorID = " & "'" & strCursor & "'" & _
                           " AND TransferNo = " & "'" & TransferNO & "'" & _
                           " UNION SELECT  '" + TransferNO + "' as InventoryTransfereNo, " & _
                           "ITEMNMBR, " & _
                           "ITEMDESC, " & _
                           "TRXLOCTNCODE, " & _
                           "UOFM, " & _
                           "QTY " & _
                           "FROM  INVENTORYITEMSOFFSETXML  " & _
                           "WHERE CursorID = " & "'" & strCursor & "'" & _
                           " AND TransferNo = " & "'" & TransferNO & "'" & _
                           "; " & _
                           "SELECT MAX(LEN(TransferNO)) " & _
                           "  FROM InventoryTransferXML " & _
                           " WHERE CursorID = " & "'" & strCursor & "'" & _
                           "   AND TransferNo = " & "'" & TransferNO & "'" & _
                           " UNION " & _
                           "SELECT MAX(LEN(ITEMNMBR)) " & _
                           "  FROM InventoryTransferXML " & _
                           " WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           "SELECT MAX(LEN(ITEMDESC)) " & _
                           "  FROM InventoryTransferXML " & _
                           " WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           "SELECT MAX(LEN(FROMSITE)) " & _
                           "  FROM InventoryTransferXML " & _
                           " WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           "SELECT MAX(LEN(TOSITE)) " & _
                           "  FROM InventoryTransferXML " & _
                           " WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           "SELECT MAX(LEN(QTY)) " & _
                           "  FROM INVENTORYITEMSXML " & _
                           " WHERE CursorID = " & "'" & strCursor & "'" & _
                           " UNION " & _
                           "SELECT MAX(LEN(QTY)) " & _
                           "  FROM INVENTORYITEMSOFFSETXML " & _
                           " WHERE CursorID = " & "'" & strCursor & "'"


            ' Bind first, then set the data source, as in the other procedures, so the column
            ' lookups below find columns.
            CO_dGrid.DataSource = bs
            bs.DataSource = CO_GetData(sqlcmdCursor)
            CO_dGrid.Columns(COLUMN_INVTRANSXML_TRANSFERNO).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMNO).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMQTY).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_TRANSFERNO).DefaultCellStyle.Format = EDI_DateFormat
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMNO).DefaultCellStyle.Format = EDI_DateFormat
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMQTY).DefaultCellStyle.Format = EDI_DateFormat


            ' Auto-sizing works from cell contents, so it is skipped when the transfer has no
            ' rows.
            If CO_dGrid.RowCount > EMPTY Then CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            CO_dGrid.Columns(COLUMN_INVTRANSXML_TRANSFERNO).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMNO).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMQTY).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            ' A fixed width for the description column, applied before the padding loop.
            CO_dGrid.Columns(COLUMN_INVTRANSXML_ITEMDESC).Width = 275

            CO_dGrid.ColumnHeadersHeight = 50
            ' This range ends at ITEMQTY rather than TOSITEQTY, so only columns up to the quantity
            ' column get the extra 10 pixels.
            For Colindex = COLUMN_INVTRANSXML_ITEMNO To COLUMN_INVTRANSXML_ITEMQTY
                CO_dGrid.Columns(Colindex).Width = CO_dGrid.Columns(Colindex).Width + 10

            Next
            If CO_dGrid.Focus Then

            End If
        Catch ex As Exception
            ' Any failure from building, running or laying out the query ends the procedure here,
            ' with the message shown under this caption.
            Dim dlgRes As DialogResult = MessageBox.Show(ex.Message, "Inventory Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
