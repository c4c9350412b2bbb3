' Copies the whole grid to the clipboard and loads purchase order lines for one vendor and
' contract into that same grid, then styles the columns by position. The load runs one SQL query
' over PODETAIL and POP10300, filtered by the form's CO_CurrencyCode, and hands it to CO_GetData;
' the result goes through a BindingSource into CO_dGrid. Both methods pass their locals to
' ExceptionHandling.HandleException and rethrow any failure that reaches their outer Catch.
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_frmGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "Constructors & Handlers"


    Private Sub CO_CopyAllRowsToClipboard()

        Dim dgr As DataGridViewRow
        Dim lRowNumber As Integer
        Dim s As String
        Dim ex As System.Runtime.InteropServices.ExternalException

        Try
            lRowNumber = 1
            dgr = Nothing
            s = String.Empty

            ' Selecting every cell first makes GetClipboardContent cover the whole grid rather
            ' than only the user's current selection.
            CO_dGrid.SelectAll()

            CO_dGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText

            ' An empty grid has no selected cells, so the clipboard is left untouched instead of
            ' being given no content.
            If CO_dGrid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                Try
                    Clipboard.SetDataObject(CO_dGrid.GetClipboardContent())
                Catch ex
                    ' Clipboard failures are rewrapped as a plain Exception keeping the message
                    ' and inner exception; the outer Catch then reports and rethrows it, and ex is
                    ' still set for the handler.
                    Throw New System.Exception(ex.Message, ex.InnerException)
                End Try
            End If

            lRowNumber = lRowNumber + 1
        Catch exc As Exception
            ' The locals are passed for diagnostics; lRowNumber is still 1 for a failure on any
            ' earlier step.
            ExceptionHandling.HandleException(exc, Me, dgr, lRowNumber, s, ex)
            Throw

        End Try

    End Sub
    Private Sub CO_GetOrder(ByVal CO_Vendor As String, ByVal CO_Contract As String)
        Dim CO_oBindingSource As BindingSource
        Dim CO_ColumnIndex As Integer
        Dim CO_sql As String
        Dim CO_er As Exception

        Try
            CO_oBindingSource = New BindingSource
            Try
                ' Vendor and contract are quoted with single quotes doubled, so O'Brien becomes
                ' 'O''Brien'. Only a CO_CurrencyCode of 1, 2 or 3 adds a filter, for that index or
                ' index 0; with 2 both halves get " and (CURRNIDX = 2 or CURRNIDX = 0) ". UNION
                ' drops duplicate rows across the two tables, and the final ORDER BY sorts the
                ' combined result by PO.
                CO_sql = "Select distinct PODETAIL.PONUMBER PO, " & _
                    "UOM, " & _
                    "VENDORID Vendor, " & _
                    "CONTRACTID Contract, " & _
                    "VENDITMN ItemNo, " & _
                    "UNITCOST cUnitCost, " & _
                    "DOCVALUE nUnitCost, " & _
                    "MERCHANDI cTotalCost, " & _
                    "null nTotalCost, " & _
                    "CO_advTitaniumGP_tblPOC.CHK " & _
                    "from PODETAIL " & _
                    "left outer join CO_advTitaniumGP_tblPOC on PODETAIL.PONUMBER = CO_advTitaniumGP_tblPOC.PONUMBER and PODETAIL.ITEMNMBR = CO_advTitaniumGP_tblPOC.itemnmbr " & _
                    "where VENDORID = '" & Replace(CO_Vendor, "'", "''") & "' and CONTRACTID = '" & Replace(CO_Contract, "'", "''") & "' " & _
                    IIf(CO_CurrencyCode = 3, " and (CURRNIDX = 3 or CURRNIDX = 0) ", "") & _
                    IIf(CO_CurrencyCode = 2, " and (CURRNIDX = 2 or CURRNIDX = 0) ", "") & _
                    IIf(CO_CurrencyCode = 1, " and (CURRNIDX = 1 or CURRNIDX = 0) ", "") & _
                    "union " & _
                    "Select distinct POP10300.PONUMBER PO, " & _
                    "UOM, " & _
                    "VENDORID Vendor, " & _
                    "CONTRACTID Contract, " & _
                    "VENDITMN ItemNo, " & _
                    "UNITCOST cUnitCost, " & _
                    "DOCVALUE nUnitCost, " & _
                    "MERCHANDI cTotalCost, " & _
                    "null nTotalCost, " & _
                    "CO_advTitaniumGP_tblPOC.CHK " & _
                    "from POP10300 " & _
                    "left outer join CO_advTitaniumGP_tblPOC on POP10300.PONUMBER = CO_advTitaniumGP_tblPOC.PONUMBER and POP10300.ITEMNMBR = CO_advTitaniumGP_tblPOC.itemnmbr " & _
                    "where VENDORID = '" & Replace(CO_Vendor, "'", "''") & "' and CONTRACTID = '" & Replace(CO_Contract, "'", "''") & "' " & _
                    IIf(CO_CurrencyCode = 3, " and (CURRNIDX = 3 or CURRNIDX = 0) ", "") & _
                    IIf(CO_CurrencyCode = 2, " and (CURRNIDX = 2 or CURRNIDX = 0) ", "") & _
                    IIf(CO_CurrencyCode = 1, " and (CURRNIDX = 1 or CURRNIDX = 0) ", "") & _
                    "order by po asc"


                CO_ColumnIndex = 0

                ' The grid is bound to the empty BindingSource before data arrives, so its columns
                ' come from the table CO_GetData returns.
                CO_dGrid.DataSource = CO_oBindingSource

                CO_oBindingSource.DataSource = CO_GetData(CO_sql)

                ' Indexes follow the query's column order: 0 PO through 9 CHK. Column 10 exists
                ' only when the grid holds more than those ten columns, hence the Count checks.
                CO_dGrid.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                CO_dGrid.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                CO_dGrid.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                CO_dGrid.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                If CO_dGrid.Columns.Count > 10 Then CO_dGrid.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                CO_dGrid.Columns(6).DefaultCellStyle.Format = "#,00.00##"
                CO_dGrid.Columns(7).DefaultCellStyle.Format = "c"
                CO_dGrid.Columns(8).DefaultCellStyle.Format = "c"

                CO_dGrid.Columns(9).DefaultCellStyle.Format = "d"

                If CO_dGrid.Columns.Count > 10 Then CO_dGrid.Columns(10).DefaultCellStyle.Format = "c"

                '2015-01-13 prevent error on autoresize in dgrid
                If CO_dGrid.RowCount > 0 Then
                    CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                End If

                ' Column 3 is fixed at 150 after the autoresize, so the loop below ends it at 210.
                CO_dGrid.Columns(3).Width = 150

                CO_dGrid.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                CO_dGrid.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                CO_dGrid.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                CO_dGrid.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                If CO_dGrid.Columns.Count > 10 Then CO_dGrid.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                CO_dGrid.ColumnHeadersHeight = 25

                ' Columns 2, 3 and 4 each gain 60 pixels on top of their current width.
                CO_ColumnIndex = 2
                Do While CO_ColumnIndex <= 4
                    CO_dGrid.Columns(CO_ColumnIndex).Width = CO_dGrid.Columns(CO_ColumnIndex).Width + 60

                    CO_ColumnIndex = CO_ColumnIndex + 1

                Loop
                ' After loading, keyboard focus moves to the grid.
                Dim CO_b As Boolean = CO_dGrid.Focus()

            Catch CO_er
                ' Errors from the query or the formatting are shown to the user and not rethrown,
                ' so the outer handler sees only failures outside this block.
                Dim CO_msgBox As DialogResult = MessageBox.Show(CO_er.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        Catch exc As Exception
            ExceptionHandling.HandleException(exc, Me, CO_Vendor, CO_Contract, CO_oBindingSource, CO_ColumnIndex, CO_sql, CO_er)
            Throw

        End Try

    End Sub


#End Region

End Class
End Namespace
