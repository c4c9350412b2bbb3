' Searches the RM_ReleasePrices table, in the database named by CO_cDB, for rows whose customer or
' item number contains the entered text. It binds the rows to CO_dGrid through a BindingSource and
' then sets each column's alignment, format and width. CO_GetData runs the query on the shared
' CO_sConn and reports errors itself. Escape, a late double-click and the close button each clear
' CO_TGPCanRepositionWindow before closing. Two click handlers copy the grid's position to and
' from text boxes.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports System.Data.SqlClient
Namespace A
Partial Public Class CO_advTitaniumGP_frmGrid
  Inherits Microsoft.Dexterity.Shell.DexUIForm


  Private Sub CO_GetPriceList(ByVal ent As String)
    Dim CO_strSql As String
    Dim CO_iCol As Integer
    Dim bsPriceList As New BindingSource
    Try
      ' Single quotes in ent are doubled, so "O'Neil" becomes 'O''Neil' inside the LIKE literal. %
      ' and _ still act as wildcards. An empty ent gives '%%', which matches every row with a
      ' non-null number.
      CO_strSql = "SELECT CUSTNMBR, ITEMNMBR, LISTNMBR, PLUSDATE, REMVDATE, TRDDISCP, QTY_SLS_UNIT, SELTEDFR, SELTETO, ADDRESS1 " & _
                  "FROM " & _
                  CO_advTitaniumGP_TitaniumGP.CO_cDB & ".dbo.RM_ReleasePrices  WITH (nolock) " & _
                  "WHERE CUSTNMBR like '%" & Replace(ent, "'", "''") & "%' OR ITEMNMBR like '%" & Replace(ent, "'", "''") & "%' " & _
                  "ORDER BY CUSTNMBR, ITEMNMBR, PLUSDATE"
      ' Setting the binding source's DataSource generates the grid's columns from the query's
      ' field names. The lookups by name below depend on that.
      CO_dGrid.DataSource = bsPriceList
      ' If the query fails, CO_GetData returns a table without these columns. The first column
      ' lookup then fails, and the Catch below reports that too.
      bsPriceList.DataSource = CO_GetData(CO_strSql)

      CO_dGrid.Columns.Item("CUSTNMBR").DefaultCellStyle.Alignment = _
                       DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("ITEMNMBR").DefaultCellStyle.Alignment = _
                       DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("LISTNMBR").DefaultCellStyle.Alignment = _
                      DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("SELTEDFR").DefaultCellStyle.Alignment = _
                      DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("SELTETO").DefaultCellStyle.Alignment = _
                      DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("TRDDISCP").DefaultCellStyle.Alignment = _
                      DataGridViewContentAlignment.MiddleRight
      CO_dGrid.Columns.Item("QTY_SLS_UNIT").DefaultCellStyle.Alignment = _
                      DataGridViewContentAlignment.MiddleRight
      ' With "P0", a discount value of 0.15 shows as 15%. The date formats apply only when the
      ' columns hold date values.
      CO_dGrid.Columns.Item("PLUSDATE").DefaultCellStyle.Format = "MM/dd/yyyy"
      CO_dGrid.Columns.Item("REMVDATE").DefaultCellStyle.Format = "MM/dd/yyyy"
      CO_dGrid.Columns.Item("SELTEDFR").DefaultCellStyle.Format = "MM/dd/yyyy"
      CO_dGrid.Columns.Item("SELTETO").DefaultCellStyle.Format = "MM/dd/yyyy"
      CO_dGrid.Columns.Item("TRDDISCP").DefaultCellStyle.Format = "P0"
      ' Sizing is measured from the rows on screen. An empty result skips it and keeps the default
      ' widths.
      If CO_dGrid.RowCount > 0 Then
        CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
      End If

      CO_dGrid.Columns.Item("CUSTNMBR").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("ITEMNMBR").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("LISTNMBR").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("SELTEDFR").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("SELTETO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
      CO_dGrid.Columns.Item("TRDDISCP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
      CO_dGrid.Columns.Item("QTY_SLS_UNIT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
      ' The indices follow the SELECT order: 0 is CUSTNMBR, 1 is ITEMNMBR and 9 is ADDRESS1. These
      ' fixed widths replace the auto-sized ones.
      CO_dGrid.Columns.Item(0).Width = 150
      CO_dGrid.Columns.Item(1).Width = 170
      CO_dGrid.Columns.Item(9).Width = 200

      CO_dGrid.ColumnHeadersHeight = 40

      ' Adds 15 pixels to each of the ten columns, 0 to 9. For example, CUSTNMBR ends at 165. The
      ' grid must have at least ten columns.
      CO_iCol = 0
      Do Until CO_iCol > 9
        CO_dGrid.Columns.Item(CO_iCol).Width = CO_dGrid.Columns.Item(CO_iCol).Width + 15
        CO_iCol = CO_iCol + 1
      Loop

      CO_dGrid.Focus()

    Catch ex As Exception
      MessageBox.Show(ex.Message, "Precios de Productos", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#Region "Subs"
#Region "Grid"
  Private Function CO_GetData(ByVal sql As String, Optional ByVal key As String = Nothing) As DataTable
    Dim CO_Command As New SqlCommand()
    Dim CO_dataAdapter As New SqlDataAdapter()
    Dim CO_table As New DataTable()

    Try
      CO_sConnOpen()
      CO_Command.CommandType = CommandType.Text
      CO_Command.CommandText = sql
      CO_Command.Connection = CO_sConn
      If key IsNot Nothing Then CO_Command.Parameters.AddWithValue("@Key", key)
      CO_dataAdapter.SelectCommand = CO_Command
      ' An invariant locale keeps string comparison and sorting in the table independent of the
      ' user's culture.
      CO_table.Locale = System.Globalization.CultureInfo.InvariantCulture
      CO_dataAdapter.Fill(CO_table)
    Catch ex As Exception
      Dim Result As DialogResult
      Result = MessageBox.Show(ex.Message, "Lista de Precios", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return CO_table
  End Function

  Private Sub CO_frmGrid_KeyPress(ByVal sender As Object, _
         ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    CO_ExitForm(e)
  End Sub

  Private Sub CO_dSalesDoc_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CO_dGrid.KeyPress
    CO_ExitForm(e)
  End Sub

  ''' <summary>
  ''' Only the Escape character closes the form; other keys pass through unchanged.
  ''' </summary>
  Private Sub CO_ExitForm(ByVal e As System.Windows.Forms.KeyPressEventArgs)
    If e.KeyChar = Chr(Keys.Escape) Then
      CO_TGPCanRepositionWindow = False
      Me.Close()
    End If
  End Sub

  Private Sub CO_frmGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
    Dim CO_tElapsedTime As TimeSpan
    ' A double-click within 30 ms of CO_tStartTime is ignored. For example, one at 10 ms leaves
    ' the form open.
    CO_tElapsedTime = Now() - CO_tStartTime
    If CO_tElapsedTime.TotalMilliseconds > 30 Then
      CO_TGPCanRepositionWindow = False
      Me.Close()
    End If
  End Sub

  Private Sub CO_tGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tGrid.Click
    ' Text is converted to Integer implicitly, so non-numeric text throws here. Height is
    ' CO_GridHeight minus the bottom margin, for example 500 - 40 = 460.
    Me.CO_dGrid.Left = Me.CO_tLeft.Text
    Me.CO_dGrid.Top = Me.CO_tTop.Text
    Me.CO_dGrid.Height = Me.CO_GridHeight - Me.CO_tBottom.Text
    Me.CO_dGrid.Width = Me.CO_GridWidth - Me.CO_tRight.Text
  End Sub

  Private Sub CO_Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_Button1.Click
    ' Stores the bottom and right edges as margins from CO_GridHeight and CO_GridWidth. This lets
    ' CO_tGrid_Click rebuild the same layout. It also shows the OS major version and the result of
    ' CO_GlassIsEnabled.
    Me.CO_tLeft.Text = Me.CO_dGrid.Left.ToString()
    Me.CO_tTop.Text = Me.CO_dGrid.Top.ToString()
    Me.CO_tBottom.Text = (Me.CO_GridHeight - Me.CO_dGrid.Height).ToString()
    Me.CO_tRight.Text = (Me.CO_GridWidth - Me.CO_dGrid.Width).ToString()
    Me.CO_tWLeft.Text = Me.Left.ToString
    Me.CO_twTop.Text = Me.Top.ToString
    Me.CO_tgWidth.Text = Me.CO_GridWidth.ToString
    Me.CO_tghight.Text = Me.CO_GridHeight.ToString()
    Me.CO_twWidth.Text = Me.CO_dGrid.Width.ToString()
    Me.CO_tWHeight.Text = Me.CO_dGrid.Height.ToString()
    Me.CO_tOSVersion.Text = Environment.OSVersion.Version.Major.ToString()
    Me.CO_tAero.Text = CO_GlassIsEnabled.ToString()
  End Sub

  Private Sub CO_frmGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    ' Every maximize or minimize is turned back into the normal state.
    If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Minimized Then
      Me.WindowState = FormWindowState.Normal
    End If
  End Sub

  Private Sub CO_btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnClose.Click
    CO_TGPCanRepositionWindow = False
    Me.Close()
  End Sub

#End Region
#End Region

End Class
End Namespace
