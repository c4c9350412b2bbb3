' Drives a window that picks a table, collects field values for it and lists the logged changes
' for that table from TGP_Update. Load fills the table combo and the tableList backing list.
' Choosing a table runs Cargar_Datos, which stores selectedTableCode and rebuilds the field grid;
' this happens on drop-down close, selection change, the Enter key or a field-mode radio button.
' LoadRememberGrid and btnExecute_Click then read that code, the typed Value cells and the date
' pickers, query the database and fill the result grids. Clicking a long cell in the results opens
' a detail grid for the same TGP_Header, and a set of shared methods open lookup windows after
' raising a pending flag and a target on DictionaryAddIn.
Imports GPTableFields = Microsoft.Dexterity.Applications.GPTableFields
Imports System.Data.SqlClient
Imports TenTec.Windows.iGridLib
Namespace App
Partial Friend Class RememberResultsForm
    ''' <summary>
    ''' Working state of the window. savedTableText keeps the combo text across list rebuilds,
    ''' tableList the full table list, selectedTableCode the table code used by the queries, ds the
    ''' last result set and Imgli the row icons.
    ''' </summary>
    Dim savedTableText As String
    Dim tableList As DataTable
    ''' <summary>
    ''' Bound to the result grid through SetTargetGrid at the end of every LoadRememberGrid, so it
    ''' follows the newest columns.
    ''' </summary>
    Private WithEvents fColumnChooser As New ColumnChooser()
    ''' <summary>
    ''' Nothing while no auto filter is active; btnFilter_Click switches between creating a filter
    ''' manager on the result grid and disposing it.
    ''' </summary>
    Dim oFilter As TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
    Dim ds As New DataSet
    ''' <summary>
    ''' Rebuilt around the command of each LoadRememberGrid call; the detail query in the cell click
    ''' uses its own local adapter instead.
    ''' </summary>
    Dim objDA As SqlDataAdapter
    ''' <summary>
    ''' Start of the range LoadRememberGrid uses; it falls back to a fixed lower bound when the
    ''' start picker is unchecked.
    ''' </summary>
    Dim dtLocalStartDate As Date
    ''' <summary>
    ''' End of the range LoadRememberGrid uses; it falls back to a fixed upper bound when the end
    ''' picker is unchecked.
    ''' </summary>
    Dim dtLocalEndDate As Date
    Dim selectedTableCode As String = ""
    Dim Imgli As New ImageList
    ''' <summary>
    ''' Field-list SQL that Cargar_Datos picks from the state of the two radio buttons.
    ''' </summary>
    Dim cCommand As String
    ''' <summary>
    ''' One style object is shared as the default cell style of every result-grid column, giving
    ''' middle-left text alignment.
    ''' </summary>
    Private WithEvents IGCellStyleDesign2 As New TenTec.Windows.iGridLib.iGCellStyleDesign()

    ''' <summary>
    ''' Connects, moves the start date back one year, fills the product list and then the table
    ''' combo and icon list. Any exception shows one message box, so the steps after the failing one
    ''' do not run.
    ''' </summary>
    Private Sub cTGPRemember_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New SqlClient.SqlCommand()
        Try

            DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.Connection

            ' Keeps the search debounce timer from running PintarGrilla before the user has typed
            ' in txtSearchGrid.
            Timer1.Stop()
            ' The default range covers the year before the picker's value: a picker on the 15th of
            ' a month moves to the 15th of the same month one year earlier.
            dtStartDate.Value = dtStartDate.Value.AddYears(-1)
            CaricaProdotti()
            cmd.CommandType = CommandType.Text
            ' Lists each code from GP_Tablas with its description from GP_TablasEspañol. The joins
            ' compare under MODERN_SPANISH_CI_AS so the tables' text columns match
            ' case-insensitively. Rows are kept when Ten_Tec is above zero and SerieDD sorts at or
            ' after DictionaryAddIn.ServerName2. GROUP BY on both columns returns each code and
            ' description pair once, even when several DD rows join to it.
            cmd.CommandText = "SELECT RTRIM(GP_Tablas.TGP_Tabla) AS TGP_Tabla, GP_TablasEspañol.TGP_Tabla AS TgpTablaDescripcion " & _
                                "FROM GP_Tablas LEFT OUTER JOIN GP_TablasEspañol ON " & _
                                "GP_Tablas.TGP_Tabla COLLATE MODERN_SPANISH_CI_AS = GP_TablasEspañol.TGP_Tabla " & _
                                "LEFT OUTER JOIN DYNAMICS.dbo.DD ON " & _
                                "GP_Tablas.TGP_Tabla COLLATE MODERN_SPANISH_CI_AS = DYNAMICS.dbo.DD.TableCodeDD " & _
                                "WHERE (Ten_Tec > 0) and SerieDD >= '" & DictionaryAddIn.ServerName2 & "' " & _
                                "GROUP BY GP_Tablas.TGP_Tabla, GP_TablasEspañol.TGP_Tabla ORDER BY GP_Tablas.TGP_Tabla"
            ' Uses the shared timeout from DictionaryAddIn so long dictionary queries behave like
            ' the add-in's other queries.
            cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
            Dim myReaderTgpTables As SqlDataReader = cmd.ExecuteReader()
            tableList = New DataTable()
            ' tableList keeps the full "CODE-Description" list. CargarListaTableCode and
            ' cmbTables_DropDownClosed rebuild the combo items from it, so its text has to match
            ' the combo items exactly.
            Dim TableCode As DataColumn = tableList.Columns.Add("TABLE CODE")
            ' Each entry is the trimmed code, a "-" and the trimmed description. For example, code
            ' "RM00101 " with description "Clientes" gives "RM00101-Clientes". The same text goes
            ' to the combo and to tableList, so the later rebuilds can reselect it by exact match.
            While myReaderTgpTables.Read()
                cmbTables.Items.Add(RTrim(myReaderTgpTables.Item(0).ToString.Trim) + "-" + myReaderTgpTables.Item(1).ToString.Trim)
                tableList.Rows.Add(New Object() {RTrim(myReaderTgpTables.Item(0).ToString.Trim) + "-" + myReaderTgpTables.Item(1).ToString.Trim})
            End While
            ' The reader is closed before any other command runs on DictionaryAddIn.Connection.
            myReaderTgpTables.Close()
            cmd = Nothing

            ' Typing is narrowed by CargarListaTableCode on KeyUp, which rebuilds the items from
            ' tableList.
            cmbTables.AutoCompleteSource = AutoCompleteSource.CustomSource

            ' The icons get keys so result rows can find them with IndexOfKey: "attachments" at 0,
            ' "notes" at 1 and "update" at 2.
            Imgli.TransparentColor = Color.Transparent
            Imgli.Images.Add(ImageResources.TGPR_attachments)
            Imgli.Images.SetKeyName(0, "attachments")
            Imgli.Images.Add(ImageResources.TGPR_notes)
            Imgli.Images.SetKeyName(1, "notes")
            Imgli.Images.Add(ImageResources.TGPR_update)
            Imgli.Images.SetKeyName(2, "update")

            Imgli.ImageSize = New Size(42, 42)
            ' Puts the table combo first in tab order, so keyboard entry starts there.
            cmbTables.TabIndex = 0
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show(ex.Message, "Tablas Cargadas Error")
        End Try
    End Sub

    ''' <summary>
    ''' After the drop-down closes, the full list is restored from tableList and the chosen entry is
    ''' selected again. Selecting index 0 leaves the list as it is.
    ''' </summary>
    Private Sub cmbTables_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTables.DropDownClosed
        Try
            If Me.cmbTables.SelectedIndex = 0 Then
                Exit Sub
            End If
            Me.SuspendLayout()
            ' Reset first so a missing selection does not leave the text of an earlier choice
            ' behind.
            savedTableText = ""
            If cmbTables.SelectedItem IsNot Nothing Then
                Me.savedTableText = cmbTables.SelectedItem
            End If
            ' Clearing the items drops the selection, which is why the chosen text is saved in
            ' savedTableText first.
            cmbTables.Items.Clear()
            ' Items are added back in tableList order, so after closing the list holds every table
            ' again, not only the ones the last filter matched.
            For Each drLocal As DataRow In tableList.Rows
                Dim indexLocal As Integer = cmbTables.Items.Add(drLocal.Item(0).ToString)
            Next
            ' When savedTableText matches an item, this changes the selected index and raises
            ' SelectedIndexChanged, which reloads the key fields.
            cmbTables.SelectedItem = savedTableText
            Me.ResumeLayout()
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show(ex.Message, "Selected Table")
        End Try
    End Sub

    ''' <summary>
    ''' Left without a body; table changes are handled in SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbTables_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTables.SelectedValueChanged
    End Sub

    ''' <summary>
    ''' Clears every grid on the form and rebuilds dgvPrimaryKeyFields with Field, Description,
    ''' Value and Lookup columns for the table named at the start of the combo text. It then puts
    ''' the current cell on the first Value. Any values typed in the Value column are lost each time
    ''' this runs, which includes every table change and every radio-button switch.
    ''' </summary>
    Private Sub Cargar_Datos()
        Dim newCol As DataGridViewButtonCell
        Dim cmd As New SqlClient.SqlCommand()
        Try

            ' Layout is suspended while four grids are emptied and columns are added, so the form
            ' repaints once at the end.
            Me.SuspendLayout()
            Me.IGridTGPRemember.Rows.Clear()
            Me.IGridTGPRemember.Cols.Clear()
            IGridDet.Rows.Clear()
            IGridDet.Cols.Clear()
            Me.dgvRemember.Rows.Clear()
            Me.dgvRemember.Columns.Clear()
            ' Unbinding dgvRemember drops the results of btnExecute_Click together with its
            ' columns.
            Me.dgvRemember.DataSource = Nothing
            Me.dgvPrimaryKeyFields.Rows.Clear()
            Me.dgvPrimaryKeyFields.Columns.Clear()
            ' Column order matters: CellPainting and CellClick look for the Lookup button at index
            ' 3, and the query methods read Value from index 2 and Description from index 1.
            Dim NewColKeyIndex As Integer = Me.dgvPrimaryKeyFields.Columns.Add("Field", "Field")
            Dim NewColValueIndex As Integer = Me.dgvPrimaryKeyFields.Columns.Add("Description", "Description")
            Me.dgvPrimaryKeyFields.Columns.Add("Value", "Value")
            Dim NewColIndex As Integer = Me.dgvPrimaryKeyFields.Columns.Add("Lookup", "Lookup")

            Dim dr As SqlDataReader
            Dim cellStyle As New DataGridViewCellStyle()
            ' Field names are shown in blue fixed-width text so codes line up.
            cellStyle.Font = New Font("Courier New", 8)
            cellStyle.ForeColor = Color.Blue
            Me.dgvPrimaryKeyFields.Columns(0).DefaultCellStyle = cellStyle

            ' The code is the text before the first "-": "RM00101-Clientes" gives "RM00101". Text
            ' without a "-" is used whole after trimming.
            selectedTableCode = cmbTables.Text.Trim.Split("-"c)(0)
            cmd.CommandType = CommandType.Text
            cmd.Connection = DictionaryAddIn.Connection

            ' All-fields mode lists every field of the table by name.
            If rbAllFields.Checked Then
                cCommand = "SELECT TGP_Campo, TGP_Descripcion,TGP_Fields.TGP_Tipos AS TGP_CampoTipo " & _
                               "FROM dbo.TGP_Fields " & _
                               "WHERE TGP_Tabla = @TableCode " & _
                               "ORDER BY TGP_Campo"
            Else
                ' Key mode lists the fields of the table's indexes numbered up to 4, ordered by
                ' index and then by position. A field that belongs to two of those indexes gets
                ' one row per index.
                cCommand = "SELECT TGP_CampoPK AS TGP_Campo, TGP_Descripcion,TGP_Fields.TGP_Tipos AS TGP_CampoTipo " & _
                               "FROM dbo.TGP_Fields " & _
                               "INNER JOIN " & _
                               "dbo.GP_TablasIndices ON dbo.TGP_Fields.TGP_Campo = dbo.GP_TablasIndices.TGP_CampoPK AND  " & _
                               "dbo.TGP_Fields.TGP_Tabla = dbo.GP_TablasIndices.TGP_Tabla " & _
                               "WHERE dbo.GP_TablasIndices.TGP_Tabla = @TableCode AND  " & _
                               "dbo.GP_TablasIndices.TGP_IndiceN <= 4 " & _
                               "ORDER BY TGP_IndiceN, dbo.GP_TablasIndices.TGP_Orden"
            End If
            ' The cCarEsp placeholder is swapped for DictionaryAddIn.ServerName2 before running,
            ' while the table code travels as the @TableCode parameter.
            cmd.CommandText = cCommand.Replace(cCarEsp, DictionaryAddIn.ServerName2)
            cmd.Parameters.AddWithValue("@TableCode", selectedTableCode)
            dr = cmd.ExecuteReader()

            While dr.Read
                ' The field name is matched upper-case and trimmed against _lookupKeyFields. A
                ' match gets a button cell in the Lookup column, and only that cell type is
                ' painted and handled by the CellPainting and CellClick handlers.
                If _lookupKeyFields.Contains(dr(0).ToString.ToUpper.Trim) Then
                    newCol = New DataGridViewButtonCell
                    newCol.Value = ""
                    ' Only three values are given, so the Lookup cell keeps its default until it
                    ' is replaced on the next line.
                    Dim rowId As Integer = dgvPrimaryKeyFields.Rows.Add(New Object() {dr(0), dr(1), ""})
                    Me.dgvPrimaryKeyFields.Rows(rowId).Cells.Item(3) = newCol
                Else
                    ' Fields without a lookup keep the plain Lookup cell, which draws nothing and
                    ' ignores clicks.
                    Dim rowId As Integer = dgvPrimaryKeyFields.Rows.Add(New Object() {dr(0), dr(1), ""})

                End If
            End While

            dr.Close()
            cmd = Nothing

            ' Field and Description are read-only so only Value can be edited. Value takes the
            ' form width minus the fixed 115 + 165 + 50 px and about 45 px of margin: a 900 px
            ' form gives a 525 px Value column.
            If dgvPrimaryKeyFields.ColumnCount > 0 Then
                dgvPrimaryKeyFields.Columns(0).ReadOnly = True
                dgvPrimaryKeyFields.Columns(0).Width = 115
                dgvPrimaryKeyFields.Columns(1).ReadOnly = True
                dgvPrimaryKeyFields.Columns(1).Width = 165
                dgvPrimaryKeyFields.Columns(2).Width = Me.Width - 375
                dgvPrimaryKeyFields.Columns(3).Width = 50
                If dgvPrimaryKeyFields.Rows.Count > 0 Then
                    If dgvPrimaryKeyFields.Rows(0).Cells.Count > 1 Then
                        ' The caret starts on the first Value cell, so typing goes straight into a
                        ' key value.
                        dgvPrimaryKeyFields.CurrentCell = dgvPrimaryKeyFields.Rows(0).Cells(2)
                        dgvPrimaryKeyFields.Select()
                    End If
                End If

            End If
            Me.ResumeLayout()

        Catch ex As Exception
            ' Errors are shown in a message box, and the grids stay as far as they were built.
            MessageBox.Show(ex.Message, "Error al cargar datos final")
        End Try


    End Sub

    ''' <summary>
    ''' Draws the lookup icon centred over the painted button for button cells in the Lookup column.
    ''' Setting e.Handled stops the grid from painting over it. For a 50x22 cell and a 16x16 icon,
    ''' the image starts 17 px right of the cell's left edge and 3 px below its top.
    ''' </summary>
    Private Sub dgvPrimaryKeyFields_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvPrimaryKeyFields.CellPainting

        ' PONER IMAGENES EN CELDAS BOTON DE UNA DGV

        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 3 And sender.Rows(e.RowIndex).Cells(e.ColumnIndex).GetType() Is GetType(DataGridViewButtonCell) Then
                ' The whole default cell, button included, is painted first, and the icon goes on
                ' top of it.
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                Dim w As Integer = ImageResources.Field_Lookup.Width
                Dim h As Integer = ImageResources.Field_Lookup.Height
                Dim x As Double = e.CellBounds.Left + (e.CellBounds.Width - w) / 2
                Dim y As Double = e.CellBounds.Top + (e.CellBounds.Height - h) / 2
                e.Graphics.DrawImage(ImageResources.Field_Lookup, New Rectangle(x, y, w, h))
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills lstProducts from the product list, value PRODNMBR and display ITEMDESC, after dropping
    ''' a first row whose first column reads "&lt;NA&gt;". An exception, such as an empty product
    ''' table failing on Rows(0), is swallowed and leaves the list empty.
    ''' </summary>
    Private Sub CaricaProdotti()
        lstProducts.Items.Clear()
        Try
            GPTableFields.Products.productsParamHandler.Products.Clear()
            Dim products As GPViews.Datasets.ProductDataset = GPTableFields.Products.GetProducts()
            If products.Tables(0).Rows(0).Item(0).ToString = "<NA>" Then
                products.Tables(0).Rows.RemoveAt(0)
            End If
            lstProducts.DataSource = products.Tables(0)
            lstProducts.ValueMember = "PRODNMBR"
            lstProducts.DisplayMember = "ITEMDESC"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every selection change reloads the field grid, including the one DropDownClosed causes when
    ''' it reselects the saved entry.
    ''' </summary>
    Private Sub cmbTables_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTables.SelectedIndexChanged
        Try
            Cargar_Datos()
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show(ex.Message, "Execution Error")
        End Try

    End Sub

    ''' <summary>
    ''' Delete, Backspace, arrow keys and Tab return at once, so Tab never reaches the branch below
    ''' and only Enter loads the fields. Any other key re-filters the combo through
    ''' CargarListaTableCode.
    ''' </summary>
    Private Sub cmbTables_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTables.KeyUp
        Try
            If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Delete Then
                Exit Sub
            End If

            If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Tab) Then
                If cmbTables.Items.Count > 0 Then
                    ' With items present, the caret moves to the end of the text so more typing is
                    ' added after it.
                    Me.cmbTables.SelectionStart = cmbTables.Text.Length
                Else
                    Me.cmbTables.SelectionStart = 0
                End If
                ' Uses the typed text even if it matches no item; the code is taken from it in the
                ' same way as for a selected entry.
                Cargar_Datos()
                dgvPrimaryKeyFields.Focus()


                If Me.dgvPrimaryKeyFields.Rows.Count > 0 And Me.dgvPrimaryKeyFields.Columns.Count > 1 Then
                    ' CancelEdit and then BeginEdit(True) put the first Value cell into edit mode
                    ' with its content selected, ready to be overwritten.
                    Me.dgvPrimaryKeyFields.CurrentCell = dgvPrimaryKeyFields.Rows(0).Cells(2)
                    Dim d As Boolean = dgvPrimaryKeyFields.CancelEdit()
                    dgvPrimaryKeyFields.BeginEdit(True)
                End If

            Else
                CargarListaTableCode()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error en KeyUp")
        End Try
    End Sub

    ''' <summary>
    ''' Once three or more characters are typed, keeps only the tableList entries that contain the
    ''' text, case-insensitive. For example, "cli" keeps "RM00101-Clientes". Clearing the items also
    ''' clears the combo text, so the typed text is saved first, then written back with the caret at
    ''' the end so typing can go on. With fewer than three characters the list is left unchanged.
    ''' </summary>
    Private Sub CargarListaTableCode()
        Dim tableRow As DataRow
        Try
            savedTableText = Me.cmbTables.Text
            Me.SuspendLayout()
            If Me.cmbTables.Text.Length >= 3 Then
                cmbTables.Items.Clear()
                For Each tableRow In tableList.Rows
                    If tableRow(0).ToString.ToUpper.Contains(savedTableText.ToUpper) Then
                        cmbTables.Items.Add(tableRow.Item(0).ToString)
                    End If
                Next tableRow
                If cmbTables.Items.Count > 0 Then
                    ' The list opens only when something matched, so a dead search does not show
                    ' an empty drop-down.
                    Me.cmbTables.DroppedDown = True
                End If
                cmbTables.Text = savedTableText
                cmbTables.SelectionStart = cmbTables.Text.Length

            End If
            Me.ResumeLayout()
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show(ex.Message, "Load TableCode List")
        End Try
    End Sub

    Private Sub cmbTables_GotFocus(sender As Object, e As EventArgs) Handles cmbTables.GotFocus
        Try
            cmbTables.SelectionStart = 0
            If cmbTables.Items.Count > 0 Then
                cmbTables.SelectedText = cmbTables.Text
            End If
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show(ex.Message, "Bad Focus Table")
        End Try
    End Sub

    ''' <summary>
    ''' A click anywhere on the combo opens its list when it has entries; errors are ignored.
    ''' </summary>
    Private Sub cmbTables_MouseClick(sender As Object, e As MouseEventArgs) Handles cmbTables.MouseClick
        Try
            If cmbTables.Items.Count = 0 Then
                Exit Sub
            End If
            cmbTables.DroppedDown = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the TGP_Update rows of the selected table, with TGP_NR of at least 1 and within the
    ''' date range, into dgvRemember. It then sets fixed widths and headers on its first columns.
    ''' </summary>
    Private Sub btnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlDataReader
        Dim dtFromLocal As Date
        Dim dtToLocal As Date
        Dim strFields As String
        Dim lCommand As String

        Dim dt As New DataTable

        Try
            strFields = ""
            ' An unchecked picker widens the range to a fixed lower bound, and the end check below
            ' does the same with a fixed upper bound.
            If dtStartDate.Checked Then
                dtFromLocal = dtStartDate.Value
            Else
                dtFromLocal = "01/01/1990"
            End If
            If dtEndDate.Checked Then
                dtToLocal = dtEndDate.Value
            Else
                dtToLocal = #12/31/2099#
            End If

            ' Reconnects if needed before the connection is read, because the command below takes
            ' DictionaryAddIn.Connection as it is at that moment.
            DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

            cmd.CommandType = CommandType.Text
            ' SET DATEFORMAT MDY fixes how date literals are read in the batch. The dates
            ' themselves are passed as DateTime parameters.
            lCommand = "SET DATEFORMAT MDY " & _
                        "SELECT * " & _
                        "FROM dbo.TGP_Update " & _
                        "WHERE TGP_Tabla = @TableCode AND TGP_NR >= @lowTNR AND TGP_EjectionDate >= @StartDate AND TGP_EjectionDate <= @EndDate" & _
                        " ORDER BY TGP_EjectionDate"
            ' Each placeholder constant is replaced by its DictionaryAddIn value, in the order
            ' shown, before the text is sent.
            cmd.CommandText = lCommand.Replace(caracterPesos, DictionaryAddIn.ServerName2).Replace(cCarEsp, DictionaryAddIn.ServerName2).Replace(cSerieStd, DictionaryAddIn.Tab2).Replace(cCarApos, DictionaryAddIn.Space2).Replace(cCaracterPesosScript, DictionaryAddIn.Space2)

            Dim TGP_NRparam As SqlParameter = cmd.Parameters.Add("@TableCode", SqlDbType.VarChar)
            cmd.Parameters("@TableCode").Direction = ParameterDirection.Input
            cmd.Parameters("@TableCode").Value = selectedTableCode

            ' In key mode the Value cells are joined with " AND ": values A and B give "A AND B".
            If rbKeyFields.Checked Then
                For Each drv As DataGridViewRow In dgvPrimaryKeyFields.Rows
                    If strFields = "" Then
                        strFields = drv.Cells(2).Value.ToString
                    Else
                        strFields = strFields & " AND " & drv.Cells(2).Value.ToString
                    End If
                Next
                Dim paramTGP_Tabla2 As SqlParameter = cmd.Parameters.Add("@StrItems", SqlDbType.VarChar)
                cmd.Parameters("@StrItems").Direction = ParameterDirection.Input
                cmd.Parameters("@StrItems").Value = strFields
            End If

            Dim paramTGP_Tabla3 As SqlParameter = cmd.Parameters.Add("@StartDate", SqlDbType.DateTime)
            cmd.Parameters("@StartDate").Direction = ParameterDirection.Input
            cmd.Parameters("@StartDate").Value = dtFromLocal

            Dim paramTGP_Tabla4 As SqlParameter = cmd.Parameters.Add("@EndDate", SqlDbType.DateTime)
            cmd.Parameters("@EndDate").Direction = ParameterDirection.Input
            cmd.Parameters("@EndDate").Value = dtToLocal

            Dim paramTGP_Tabla5 As SqlParameter = cmd.Parameters.Add("@lowTNR", SqlDbType.Int)
            cmd.Parameters("@lowTNR").Direction = ParameterDirection.Input
            ' With @lowTNR at 1, rows with a TGP_NR of 0 or below are left out.
            cmd.Parameters("@lowTNR").Value = 1

            dr = cmd.ExecuteReader()
            ' Binding the empty table and then Nothing makes the grid drop the columns of the
            ' previous result, so the new table gets freshly generated columns.
            dt.Clear()
            dgvRemember.DataSource = dt
            dgvRemember.DataSource = Nothing
            dt.Load(dr)
            dgvRemember.AutoGenerateColumns = True

            dgvRemember.DataSource = dt
            dgvRemember.Refresh()

            dr.Close()
            cmd = Nothing

            ' With two or more columns, the second and third get fixed widths and the headers
            ' Description and Attachments. With one column it is shown as Attachments.
            If dgvRemember.Columns.Count > 1 Then
                dgvRemember.Columns(1).Width = 200
                dgvRemember.Columns(2).Width = 250
                dgvRemember.Columns(1).HeaderCell.Value = "Description"
                dgvRemember.Columns(2).HeaderCell.Value = "Attachments"
                dgvRemember.Columns(2).DefaultCellStyle.BackColor = Color.LightSeaGreen
            Else
                dgvRemember.Columns(0).Width = 250
                dgvRemember.Columns(0).HeaderCell.Value = "Attachments"
            End If
            ' Headers are centred and cells wrap, so the long text in the attachments column shows
            ' on several lines.
            dgvRemember.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvRemember.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgvRemember.Rows(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgvRemember.Rows(0).Height = 50

        Catch ex As Exception
            ' Errors go through DictionaryAddIn.ShowMessage with this method's name as the
            ' caption.
            Dim response As Boolean = DictionaryAddIn.ShowMessage("Cargar_Datos() Details : " & ex.Message, "btnExecute_Click", 0, 0)
        End Try

    End Sub

    Private Sub btnTGPRemember_Click(sender As Object, e As EventArgs) Handles btnTGPRemember.Click
        ' The same load also runs from PictureBox2 and from Enter on the last field row.
        LoadRememberGrid()
    End Sub

    ''' <summary>
    ''' Queries TGP_Update on the report connection for the selected table, a key-text lower bound
    ''' built from the Value cells and the date range. The result goes into IGridTGPRemember, with
    ''' bookkeeping columns hidden, icons chosen by TABLERELATIONINDEX and grey rows where
    ''' DEX_ROW_TS is not 1. Three nested handlers report where a failure happened: the query and
    ''' formatting, the parameter setup, or the grid preparation. The outer one also shows the
    ''' DictionaryAddIn replacement values.
    ''' </summary>
    Friend Sub LoadRememberGrid()
        Dim cmd As New SqlClient.SqlCommand
        Dim fila As iGRow
        Dim itemParamNumber As Integer = 0
        Dim langCellStyle As New DataGridViewCellStyle()
        Dim tableCode As String

        Try

            ' The results tab is shown before the query runs.
            tabTGPRememberResults.Visible = True
            IGridTGPRemember.SuspendLayout()
            IGridTGPRemember.Rows.Clear()
            IGridTGPRemember.Cols.Clear()
            ' A placeholder column and row are added, then removed again once the dates are read.
            Dim lrowIndex As iGCol = Me.IGridTGPRemember.Cols.Add("", "")
            Dim lr As iGRow = Me.IGridTGPRemember.Rows.Add()
            langCellStyle.BackColor = Color.FromArgb(235, 248, 252)

            Me.IGridTGPRemember.Font = New Font("Verdana", 9, FontStyle.Regular)
            DictionaryAddIn.EnsureConnected(False)

            If dtStartDate.Checked Then
                dtLocalStartDate = dtStartDate.Value
            Else
                dtLocalStartDate = "01/01/1990"
            End If
            If dtEndDate.Checked Then
                dtLocalEndDate = dtEndDate.Value
            Else
                dtLocalEndDate = #12/31/2099#
            End If
            Me.IGridTGPRemember.Cols.Clear()
            Me.IGridTGPRemember.Rows.Clear()

            Try
                tableCode = selectedTableCode
                Dim tnrNumVarGP As Integer = 1
                Dim keyText As String = ""

                ' Each filled Value cell adds its trimmed text and " AND ", and each empty or
                ' missing one adds "'' ". A trailing " AND " is then cut off. For example, values
                ' A, empty, B give "A AND '' B".
                For Each drv As DataGridViewRow In dgvPrimaryKeyFields.Rows
                    If Not drv.Cells(2).Value Is Nothing Then
                        If drv.Cells(2).Value.ToString.Trim = "" Then
                            keyText = keyText & "'' "
                        Else
                            keyText = keyText & drv.Cells(2).Value.ToString.Trim & " AND "
                        End If
                    Else
                        keyText = keyText & "'' "
                    End If
                Next drv
                If keyText.EndsWith(" AND ") Then
                    keyText = keyText.Substring(0, keyText.Length - 5)
                End If

                ' Non-numeric text in txtRows is replaced with 5000.
                If Not IsNumeric(Me.txtRows.Text) Then
                    Me.txtRows.Text = "5000"
                End If

                cmd.CommandType = CommandType.Text
                ' TGP_KeyDescription >= @StrItems compares text, so the built key text works as a
                ' lower bound: "C100" also matches rows keyed "C200" or "D". @lowTNR is 0 here, so
                ' TGP_NR may be 0, unlike in btnExecute_Click.
                cmd.CommandText = ("SET DATEFORMAT MDY SELECT * FROM TGP_Update " & _
                    "WHERE TGP_Tabla = @TableCode AND TGP_KeyDescription >= @StrItems AND TGP_NR >= @lowTNR AND TGP_EjectionDate >= @StartDate AND TGP_EjectionDate <= @EndDate ORDER BY TGP_EjectionDate").Replace(cCarEsp, DictionaryAddIn.ServerName2).Replace(cCarApos, DictionaryAddIn.Space2).Replace(cSerieStd, DictionaryAddIn.Tab2).Replace(cLetraNI, DictionaryAddIn.Tab2).Replace(cCaracterPesosScript, DictionaryAddIn.Space2)

                Dim paramTGP_Tabla As SqlParameter = cmd.Parameters.AddWithValue("@TableCode", tableCode)

                cmd.Parameters.AddWithValue("@TGP_NR", "")

                Dim paramTGP_Tabla2 As SqlParameter = cmd.Parameters.AddWithValue("@StrItems", keyText)

                Dim paramTGP_Tabla3 As SqlParameter = cmd.Parameters.AddWithValue("@lowTNR", 0)

                cmd.Parameters.AddWithValue("@StartDate", dtLocalStartDate)

                Dim paramTGP_Tabla5 As SqlParameter = cmd.Parameters.AddWithValue("@EndDate", dtLocalEndDate)

                ' Declares @StrItem1 to @StrItem5 and @StrItemVal1 to @StrItemVal5, all set to
                ' empty strings, so the assignments by name below find every one of them.
                itemParamNumber = 0
                itemParamNumber = 1
                Do
                    Dim pVar As SqlParameter = cmd.Parameters.Add("@StrItem" & itemParamNumber.ToString.Trim, SqlDbType.VarChar)
                    cmd.Parameters("@StrItem" & itemParamNumber.ToString.Trim).Direction = ParameterDirection.Input
                    cmd.Parameters("@StrItem" & itemParamNumber.ToString.Trim).Value = ""
                    Dim pVar2 As SqlParameter = cmd.Parameters.Add("@StrItemVal" & itemParamNumber.ToString.Trim, SqlDbType.VarChar)
                    cmd.Parameters("@StrItemVal" & itemParamNumber.ToString.Trim).Direction = ParameterDirection.Input
                    cmd.Parameters("@StrItemVal" & itemParamNumber.ToString.Trim).Value = ""
                    itemParamNumber = itemParamNumber + 1
                Loop Until itemParamNumber > 5

                ' In all-fields mode, the first five filled Value cells fill the pairs in order:
                ' the field description goes to @StrItemN and the value to @StrItemValN. Filling
                ' stops after the fifth, and unused pairs stay empty.
                If rbAllFields.Checked Then
                    itemParamNumber = 0
                    For Each drv As Object In dgvPrimaryKeyFields.Rows
                        If Not drv.Cells(2).Value Is Nothing Then

                            If drv.Cells(2).Value.ToString.Trim <> "" Then
                                itemParamNumber = itemParamNumber + 1
                                cmd.Parameters("@StrItem" & itemParamNumber.ToString.Trim).Value = drv.Cells(1).Value.ToString.Trim
                                cmd.Parameters("@StrItemVal" & itemParamNumber.ToString.Trim).Value = drv.Cells(2).Value.ToString.Trim
                            End If
                            If itemParamNumber = 5 Then
                                Exit For
                            End If
                        End If
                    Next drv
                End If

                ' This query runs on ReportConnection, while the field list was read on the main
                ' connection.
                cmd.Connection = DictionaryAddIn.ReportConnection
                objDA = New SqlDataAdapter(cmd)
                Try
                    ' The previous rows are cleared before Fill so they do not mix with the new
                    ' result.
                    ds.Clear()
                    Dim rowsFilled As Integer = objDA.Fill(ds)

                    IGridTGPRemember.CreateRowCellStyleDynamically = True
                    IGCellStyleDesign2.TextAlign = iGContentAlignment.MiddleLeft
                    IGridTGPRemember.DefaultCol.CellStyle = IGCellStyleDesign2
                    ' FillWithData creates one column per result column. The hide-by-name lines
                    ' below depend on those names, and a missing one throws into the inner
                    ' handler.
                    Me.IGridTGPRemember.FillWithData(ds.Tables(0))

                    IGridTGPRemember.GridLines.Mode = iGGridLinesMode.Both

                    Me.IGridTGPRemember.ReadOnly = True
                    Me.IGridTGPRemember.ImageList = Imgli
                    Me.IGridTGPRemember.Header.ImageList = Imgli
                    IGridTGPRemember.SearchAsType.Mode = CType(2, iGSearchAsTypeMode)

                    ' Key, batch, timestamp, user and relation columns are hidden.
                    ' TABLERELATIONINDEX, DEX_ROW_TS and TGP_Header stay readable for the loop
                    ' below and for the cell click.
                    Me.IGridTGPRemember.Cols("TABLERELATIONINDEX").Visible = False
                    Me.IGridTGPRemember.Cols("BATCHNMBR").Visible = False
                    Me.IGridTGPRemember.Cols("TGP_KeyDescription").Visible = False
                    IGridTGPRemember.Cols("TGP_TDIM").Visible = False
                    Me.IGridTGPRemember.Cols("TGP_TypeRecord").Visible = False
                    Me.IGridTGPRemember.Cols("TGP_IDModUser").Visible = False
                    Me.IGridTGPRemember.Cols("DEX_ROW_TS").Visible = False
                    Me.IGridTGPRemember.Cols(cLetraNI).Visible = False
                    Me.IGridTGPRemember.Cols("CHANGEDBY").Visible = False
                    Me.IGridTGPRemember.Cols("TGP_Campo").Visible = False
                    Me.IGridTGPRemember.Cols(cCarApos).Visible = False
                    Me.IGridTGPRemember.Cols("TGP_Header").Visible = False
                    Me.IGridTGPRemember.Cols("TGP_Tabla").Visible = False
                    Me.IGridTGPRemember.Cols("TGP_NR").Visible = False

                    For Each fila In IGridTGPRemember.Rows
                        ' Column 2 holds the row icon and is centred, while the first two columns
                        ' are aligned left.
                        fila.Cells(2).ImageAlign = iGContentAlignment.MiddleCenter
                        fila.Cells(0).TextAlign = iGContentAlignment.MiddleLeft
                        fila.Cells(1).TextAlign = iGContentAlignment.MiddleLeft
                        fila.Cells("TGP_Header").TextAlign = iGContentAlignment.MiddleLeft

                        Imgli.Images.Add(ImageResources.TGPR_attachments)
                        Imgli.Images.SetKeyName(0, "attachments")
                        Imgli.Images.Add(ImageResources.TGPR_notes)
                        Imgli.Images.SetKeyName(0, "notes")
                        Imgli.Images.Add(ImageResources.TGPR_update)
                        Imgli.Images.SetKeyName(0, "update")

                        Dim relationIndex As Object = fila.Cells("TABLERELATIONINDEX").Value

                        ' Relation "50" shows the attachments icon, "44" and "22" show notes, and
                        ' "66" gets no icon.
                        If relationIndex = "50" Then
                            fila.Cells("IMAGEN").ImageIndex = Imgli.Images.IndexOfKey("attachments")
                        Else
                            If relationIndex = "44" Then
                                fila.Cells("IMAGEN").ImageIndex = Imgli.Images.IndexOfKey("notes")
                            Else
                                If relationIndex = "66" Then
                                Else
                                    If relationIndex = "53" Then
                                        fila.Cells("IMAGEN").ImageIndex = Imgli.Images.IndexOfKey("documents")
                                    Else
                                        If relationIndex = "22" Then
                                            fila.Cells("IMAGEN").ImageIndex = Imgli.Images.IndexOfKey("notes")
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Rows whose DEX_ROW_TS text is not "1" get a light grey background, so
                        ' rows with the value 1 stand out in the default colour.
                        If Not ((fila.Cells("DEX_ROW_TS").Value).ToString.Trim = tnrNumVarGP.ToString.Trim) Then
                            fila.CellStyle.BackColor = SystemColors.ControlLight
                        End If

                    Next

                    ' Merging and row heights are applied after the per-row styling.
                    Formato_Grilla(IGridTGPRemember)

                    fColumnChooser.SetTargetGrid(IGridTGPRemember)

                    IGridTGPRemember.Cols("TGP_Header").AutoWidth()

                    IGridTGPRemember.Cols("IMAGEN").AutoWidth()

                    ' After the named columns are fitted, every column is auto-sized and capped at
                    ' 450 px: 600 becomes 450, while 300 stays 300.
                    For Each colitem As iGCol In IGridTGPRemember.Cols
                        colitem.AutoWidth()
                        If colitem.Width > 450 Then
                            colitem.Width = 450
                        End If
                    Next
                Catch ex As Exception
                    Dim response As Boolean = DictionaryAddIn.ShowMessage(ex.Message & vbNewLine & " Data: ", "LoadRememberGrid", 0, 0)
                End Try
            Catch ex As Exception
                Dim response As Boolean = DictionaryAddIn.ShowMessage(ex.Message, "LoadRememberGrid", 0, 0)
            End Try
            IGridTGPRemember.ResumeLayout()
        Catch ex As Exception
            Dim response As Boolean = DictionaryAddIn.ShowMessage("Details (CONDITIONS : " & DictionaryAddIn.ServerName2 & " " & DictionaryAddIn.Space2 & " " & DictionaryAddIn.Tab2 & " )  : " & ex.Message, "LoadRememberGrid", 0, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Switches between two layouts on each call. With no merged cells, it hides the group box,
    ''' shows IMAGEN and merges TGP_Header, TABLERELATIONINDEX and IMAGEN. With merges already
    ''' present, it shows the group box, hides IMAGEN, unmerges everything and auto-sizes the rows.
    ''' Both paths end by auto-sizing the columns.
    ''' </summary>
    Private Shared Sub Formato_Grilla(grid As iGrid)
        Dim IGCellStyleDesign1 As New iGCellStyle()
        Try
            If grid.MergedCells.Count = 0 Then
                grid.GroupBox.Visible = False
                grid.BackColorEvenRows = New Color()
                grid.Cols("IMAGEN").Visible = True
                Dim MergeColList As String() = {"TGP_Header", "TABLERELATIONINDEX", "IMAGEN"}
                ' Cells are merged across neighbouring rows with equal values in these three
                ' columns, so the rows of one header share a single header and icon cell.
                grid.MergeCellsInCols(MergeColList, IGCellStyleDesign1)
                grid.Cols(0).CellStyle.FitContentsInViewport = CType(2, iGCellFitContentsInViewport)
                Dim lastMergedValue As String = ""
                For Each filaPintar As Object In grid.Rows
                    ' lastMergedValue holds the column-1 value of the last row whose cell 1
                    ' belongs to a merge. Rows sharing that value get height 22 and all others 44.
                    ' For example, with values X, X, Y where only the X cells are merged, both X
                    ' rows become 22 px high and the Y row 44 px.
                    If grid.MergedCells.Contains(filaPintar.Cells(1)) Then
                        lastMergedValue = filaPintar.Cells(1).Value
                    End If
                    If (filaPintar.Cells(1).Value = lastMergedValue) Then
                        filaPintar.Height = 22
                    Else
                        filaPintar.Height = 44
                    End If
                Next filaPintar
            Else
                grid.GroupBox.Visible = True
                grid.Cols("IMAGEN").Visible = False
                grid.UnmergeAllCells()
                For Each unfila As iGRow In grid.Rows
                    ' Without merges each row gets the height its own content needs.
                    unfila.AutoHeight()
                Next
            End If
            ColumnasAutomatic(grid)
        Catch ex As Exception
            Dim response As Boolean = DictionaryAddIn.ShowMessage("Cargar Formatos a la Grilla Remember()  " & ex.Message, "Formato_Grilla", 0, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Auto-sizes every column, then widens column 2 by 65 px to leave room around the icon; 120 px
    ''' becomes 185 px.
    ''' </summary>
    Private Shared Sub ColumnasAutomatic(grid As iGrid)
        Try

            grid.SuspendLayout()

            For Each col As iGCol In grid.Cols
                col.AutoWidth()
            Next
            ' coloca el ancho de column 2
            With grid.Cols(2)
                .Width = .Width + 65
            End With
            grid.ResumeLayout()
        Catch ex As Exception
            Dim response As Boolean = DictionaryAddIn.ShowMessage("Details ColumnasAutomatic() : " & ex.Message, "ColumnasAutomatic", 0, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke restarts Timer1, so PintarGrilla runs only once typing pauses for the timer's
    ''' interval.
    ''' </summary>
    Private Sub txtSearchGrid_TextChanged(sender As Object, e As EventArgs) Handles txtSearchGrid.TextChanged
        Timer1.Stop()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopped first so the highlight runs once per pause, not on every later tick.
        Timer1.Stop()
        PintarGrilla()
    End Sub

    ''' <summary>
    ''' Colours every cell: yellow when its trimmed text contains the search text, ignoring case,
    ''' and light grey when it does not. All cells turn white when the search box is empty.
    ''' Searching "ab" makes "CAB" yellow and "XYZ" grey.
    ''' </summary>
    Private Sub PintarGrilla()
        Try
            Me.IGridTGPRemember.SuspendLayout()
            For Each filaPintar As iGRow In Me.IGridTGPRemember.Rows
                For Each celdaPintar As iGCell In filaPintar.Cells
                    If celdaPintar.Value.ToString.Trim.ToUpper.Contains(Me.txtSearchGrid.Text.ToUpper.Trim) And Me.txtSearchGrid.Text.ToUpper.Trim <> "" Then
                        celdaPintar.BackColor = Color.Yellow
                    Else
                        If (Me.txtSearchGrid.Text.ToUpper.Trim <> "") Then
                            celdaPintar.BackColor = Color.LightGray
                        Else
                            celdaPintar.BackColor = Color.White
                        End If
                    End If
                Next
            Next
            Me.IGridTGPRemember.ResumeLayout()
        Catch ex As Exception
            ' A cell without a value throws on ToString, which lands here with a "*" prefix on the
            ' message.
            Dim response As DialogResult = MessageBox.Show("*" & ex.Message, "Cargar_Datos")
        End Try
    End Sub

    Private Sub dgvPrimaryKeyFields_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPrimaryKeyFields.CellContentClick
    End Sub

    Private Sub dgvPrimaryKeyFields_GotFocus(sender As Object, e As EventArgs) Handles dgvPrimaryKeyFields.GotFocus
    End Sub

    Private Sub dgvPrimaryKeyFields_KeyUp(sender As Object, e As KeyEventArgs) Handles dgvPrimaryKeyFields.KeyUp
        ' Enter on the last field row runs the result query, so the user can type every key value
        ' and confirm from the last one.
        If e.KeyCode = Keys.Enter Then
            If Not dgvPrimaryKeyFields.CurrentRow Is Nothing Then
                If dgvPrimaryKeyFields.CurrentRow.Index + 1 = dgvPrimaryKeyFields.Rows.Count Then
                    LoadRememberGrid()
                End If
            End If
        End If
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' Exports the result grid as it is currently shown, with its hidden columns and filters.
        ExcelGridExporter.ExportGrid(IGridTGPRemember)
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        Try
            ' The first click attaches a new auto-filter manager to the result grid, and the next
            ' click disposes it and clears the reference. Errors are ignored.
            If oFilter Is Nothing Then
                oFilter = Nothing
                oFilter = New TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager()
                oFilter.Grid = IGridTGPRemember
            Else
                oFilter.Dispose()
                oFilter.Grid = Nothing
                oFilter = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Call LoadRememberGrid()
    End Sub

    ''' <summary>
    ''' Cells with more than nine characters that start with cLetraATR or cLetraNO open IGridDet. It
    ''' shows every TGP_Update row that has this row's TGP_Header, ordered by line number. The
    ''' detail grid is hidden again when it loses focus.
    ''' </summary>
    Private Sub IGridTGPRemember_CellClick(sender As Object, e As TenTec.Windows.iGridLib.iGCellClickEventArgs) Handles IGridTGPRemember.CellClick
        Dim grid As iGrid = CType(sender, iGrid)
        Dim grillaCell As iGCell = grid.Rows(e.RowIndex).Cells(e.ColIndex)
        Dim grillaRow As iGRow = grid.Rows(e.RowIndex)

        If grillaCell.Value.ToString.Trim.Length > 9 Then
            If (grillaCell.Value.ToString.StartsWith(cLetraATR) Or grillaCell.Value.ToString.StartsWith(cLetraNO)) Then
                DictionaryAddIn.EnsureConnected(False)
                Dim FrtKey As Object = LookupHandlers.LoadSecondaryStatus()
                ' The caracterPesos prefix before LINENMBR is replaced along with the other
                ' placeholders on the next line.
                Dim QueryCmd As String = "SET DATEFORMAT MDY SELECT * FROM TGP_Update WHERE TGP_Update.TGP_Header = @TGP_Header ORDER BY " & caracterPesos & "LINENMBR ASC "
                QueryCmd = QueryCmd.Replace(caracterPesos, DictionaryAddIn.ServerName2).Replace(cCarEsp, DictionaryAddIn.ServerName2).Replace(cCarApos, DictionaryAddIn.Space2).Replace(cSerieStd, DictionaryAddIn.Tab2).Replace(cCaracterPesosScript, DictionaryAddIn.Space2)
                Dim cmd As New SqlClient.SqlCommand(QueryCmd, DictionaryAddIn.Connection)
                ' The header value is bound only when the placeholder is still in the text after
                ' the replacements.
                If (QueryCmd.Contains("@TGP_Header")) Then
                    Dim headerParam As SqlParameter = cmd.Parameters.AddWithValue("@TGP_Header", grillaRow.Cells("TGP_Header").Value)
                End If

                Dim detailData As New DataSet()
                Dim objDA As New SqlClient.SqlDataAdapter(cmd)
                ' The detail grid is emptied before Fill, so a failed query leaves it blank rather
                ' than showing the previous header.
                Me.IGridDet.Cols.Clear()
                Me.IGridDet.Rows.Clear()

                Try
                    objDA.Fill(detailData)
                    IGridDet.BeginUpdate()

                    Me.IGridDet.Header.Appearance = CType(0, TenTec.Windows.iGridLib.iGControlPaintAppearance)
                    Me.IGridDet.BackgroundImage = Nothing

                    IGridDet.FillWithData(detailData.Tables(0))

                    ' Detail columns get a slate header and are auto-sized with 10 px padding,
                    ' capped at 250 px: 180 becomes 190 and 245 becomes 250.
                    For Each colitem As TenTec.Windows.iGridLib.iGCol In IGridDet.Cols

                        colitem.ColHdrStyle.BackColor = Color.LightSlateGray
                        colitem.AutoWidth()
                        colitem.Width = colitem.Width + 10
                        If colitem.Width > 250 Then
                            colitem.Width = 250
                        End If

                    Next
                    IGridDet.EndUpdate()
                    ' The grid is shown and given focus, so leaving it triggers the hide handler
                    ' below.
                    Me.IGridDet.Visible = True
                    Me.IGridDet.Select()

                Catch ex As Exception
                    DictionaryAddIn.ShowMessage(ex.Message & vbNewLine & " Data: ", "IGridTGPRemember_CellClick", 0, 0)
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Leave and LostFocus both hide the detail grid and re-enable the results grid.
    ''' </summary>
    Private Sub IGridDet_LostFocus(sender As Object, e As EventArgs) Handles IGridDet.LostFocus, IGridDet.Leave
        Me.IGridDet.Visible = False
        Me.IGridTGPRemember.Enabled = True
    End Sub

    Private Sub cTGPRemember_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Places the detail grid 550 px left of the form's right edge: a 1200 px form puts it at x
        ' = 650.
        IGridDet.Left = Me.Width - 550
    End Sub

    ''' <summary>
    ''' Header clicks, with row index -1, return at once. Only button cells in the Lookup column
    ''' dispatch, by the CellType of the row's Field cell, to the item or customer lookup. Errors
    ''' are ignored.
    ''' </summary>
    Private Sub dgvPrimaryKeyFields_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPrimaryKeyFields.CellClick
        Try
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            If e.ColumnIndex = 3 And sender.Rows(e.RowIndex).Cells(e.ColumnIndex).GetType() Is GetType(DataGridViewButtonCell) Then

                Dim localMethod As Object = sender.Rows(e.RowIndex).Cells(0).CellType

                Select Case localMethod
                    Case "Items"
                        Call OpenItemLookup(sender, e)
                    Case "Customers"
                        Call OpenCustomerLookup(sender, e)
                End Select

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles both radio buttons, and both raise CheckedChanged on a switch, so Cargar_Datos runs
    ''' twice per switch.
    ''' </summary>
    Private Sub rbKeyFields_CheckedChanged(sender As Object, e As EventArgs) Handles rbKeyFields.CheckedChanged, rbAllFields.CheckedChanged
        Call Cargar_Datos()
    End Sub

    ''' <summary>
    ''' Reads the Value cell of the row holding the first selected cell. It sets PrimaryKeyPending
    ''' and the target "TGP REMEMBER", then opens the item lookup and seeds it with that value.
    ''' </summary>
    Friend Shared Sub OpenItemLookup(sender As Object, e As EventArgs)
        Try
            Dim KeyValor As String
            Dim dgv As DataGridView = CType(sender, DataGridView)

            KeyValor = dgv.Rows(dgv.SelectedCells(0).RowIndex).Cells(2).Value

            DictionaryAddIn.PrimaryKeyPending = True
            DictionaryAddIn.frmLookupItem.Open()
            DictionaryAddIn.ItemTarget = "TGP REMEMBER"
            ' Sort is set to 1 just before the Select, so the item-number branch is the one taken.
            DictionaryAddIn.frmLookupItem.IvItemNumberLookup.SortByIvItems.Value = 1
            Select Case DictionaryAddIn.frmLookupItem.IvItemNumberLookup.SortByIvItems.Value
                Case 1
                    DictionaryAddIn.frmLookupItem.IvItemNumberLookup.ItemNumber.Value = KeyValor
                Case 2
                    DictionaryAddIn.frmLookupItem.IvItemNumberLookup.ItemDescription.Value = KeyValor
                Case 3
                    DictionaryAddIn.frmLookupItem.IvItemNumberLookup.ItemClassCode.Value = KeyValor
                Case 4
                    DictionaryAddIn.frmLookupItem.IvItemNumberLookup.ItemShortName.Value = KeyValor
            End Select
            ' Running the redisplay button's validate script refreshes the lookup list for the
            ' seeded value.
            DictionaryAddIn.frmLookupItem.IvItemNumberLookup.RedisplayButton.RunValidate()

        Catch ex As Exception
            MessageBox.Show("Error al Buscar " + ex.Message, "Item", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same Value cell as OpenItemLookup. It sets PrimaryKeyPending and the customer
    ''' target "TGP REMEMBER" before opening, then passes the value to the lookup's Initialize
    ''' procedure.
    ''' </summary>
    Friend Shared Sub OpenCustomerLookup(sender As Object, e As EventArgs)
        Try
            Dim KeyValor As String
            Dim dgv As DataGridView = CType(sender, DataGridView)

            KeyValor = dgv.Rows(dgv.SelectedCells(0).RowIndex).Cells(2).Value

            DictionaryAddIn.PrimaryKeyPending = True
            DictionaryAddIn.CustomerTarget = "TGP REMEMBER"
            DictionaryAddIn.frmLookupCustomer.Open()
            DictionaryAddIn.frmLookupCustomer.Procedures.Initialize.Invoke(1, 0, KeyValor, "", "", "", "", "")

        Catch ex As Exception
            MessageBox.Show("Error al Buscar " + ex.Message, "Cuenta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' sender.Tag is split, and its first three parts name a form, a container control and a text
    ''' box. The form is resolved and the text box is read through cStrControls, the container and
    ''' the container's first child. The vendor lookup then opens seeded with that text, with
    ''' VendorTarget set to the whole Tag.
    ''' </summary>
    Friend Shared Sub OpenVendorLookup(sender As Object, e As EventArgs)
        Try
            Dim KeyValor As String
            Dim localVals(2) As String
            localVals = CType(sender.Tag.Split(" AND "), String())
            Dim localFrm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(localVals(0))
            localFrm.TopMost = False
            KeyValor = CType(localFrm.Controls(cStrControls).Controls(localVals(1)).Controls(0).Controls(localVals(2)), TextBox).Text

            DictionaryAddIn.VendorPending = True
            DictionaryAddIn.VendorTarget = sender.Tag
            DictionaryAddIn.frmLookupVendor.Open()
            DictionaryAddIn.frmLookupVendor.VendorLookup.VendorId.Value = KeyValor
            ' Name, class and user field are emptied so only the vendor ID limits the lookup.
            DictionaryAddIn.frmLookupVendor.VendorLookup.VendorName.Value = ""
            DictionaryAddIn.frmLookupVendor.VendorLookup.VendorClassId.Value = ""
            DictionaryAddIn.frmLookupVendor.VendorLookup.UserDefined1.Value = ""

            ' Sorting by the first key and running its validate script refreshes the list.
            DictionaryAddIn.frmLookupVendor.VendorLookup.VendorSortBy.Value = 1
            DictionaryAddIn.frmLookupVendor.VendorLookup.VendorSortBy.RunValidate()

        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "Proveedor", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the seed value from the Tag path in the same way as OpenVendorLookup, sets PoPending
    ''' and PoTarget, and opens the purchase order lookup positioned on that number.
    ''' </summary>
    Friend Shared Sub OpenPurchaseOrderLookup(sender As Object, e As EventArgs)
        Try
            Dim KeyValor As String
            Dim localVals(2) As String
            localVals = CType(sender.Tag.Split(" AND "), String())
            Dim localFrm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(localVals(0))
            localFrm.TopMost = False
            KeyValor = CType(localFrm.Controls(cStrControls).Controls(localVals(1)).Controls(0).Controls(localVals(2)), TextBox).Text

            DictionaryAddIn.PoPending = True
            DictionaryAddIn.PoTarget = sender.Tag

            DictionaryAddIn.frmLookupPo.Open()
            ' IncludeGb is set to 0 and the sort to 1 before validation refreshes the list.
            DictionaryAddIn.frmLookupPo.PopDocumentLookup.IncludeGb.Value = 0
            DictionaryAddIn.frmLookupPo.PopDocumentLookup.LocalSortBy.Value = 1
            DictionaryAddIn.frmLookupPo.PopDocumentLookup.PopPoLookup.PoNumber.Value = KeyValor
            DictionaryAddIn.frmLookupPo.PopDocumentLookup.LocalSortBy.RunValidate()

        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "PO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels a close while DictionaryAddIn.PoPending is True; none of the other pending flags are
    ''' checked here.
    ''' </summary>
    Friend Shared Sub BlockClosingWhilePending(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If DictionaryAddIn.PoPending = True Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the prospect ID through the same Tag path and opens the prospect lookup seeded with
    ''' it, after setting ProspectPending and ProspectTarget.
    ''' </summary>
    Friend Shared Sub OpenSopProspectLookup(sender As Object, e As EventArgs)
        Try
            Dim KeyValor As String
            Dim localVals(2) As String
            localVals = CType(sender.Tag.Split(" AND "), String())
            Dim localFrm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(localVals(0))
            localFrm.TopMost = False
            KeyValor = CType(localFrm.Controls(cStrControls).Controls(localVals(1)).Controls(0).Controls(localVals(2)), TextBox).Text

            DictionaryAddIn.ProspectPending = True
            DictionaryAddIn.ProspectTarget = sender.Tag
            DictionaryAddIn.frmLookupProspect.Open()
            DictionaryAddIn.frmLookupProspect.SopProspectLookup.ProspectId.Value = KeyValor
            DictionaryAddIn.frmLookupProspect.SopProspectLookup.RedisplayButton.RunValidate()
        Catch ex As Exception
            Dim response As Boolean = DictionaryAddIn.ShowMessage("Error al Buscar " + ex.Message, "Prospecto", 0, 16)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the asset ID through the same Tag path, sets AssetPending and AssetTarget, and opens
    ''' the general lookup. Description is emptied and the sort set to 1, and its validation
    ''' refreshes the list.
    ''' </summary>
    Friend Shared Sub OpenFixedAssetLookup(sender As Object, e As EventArgs)
        Try
            Dim KeyValor As String
            Dim localVals(2) As String
            localVals = CType(sender.Tag.Split(" AND "), String())
            Dim localFrm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(localVals(0))
            localFrm.TopMost = False
            KeyValor = CType(localFrm.Controls(cStrControls).Controls(localVals(1)).Controls(0).Controls(localVals(2)), TextBox).Text

            DictionaryAddIn.AssetPending = True
            DictionaryAddIn.AssetTarget = sender.Tag
            DictionaryAddIn.GeneralLookupForm.Open()
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.AssetId.Value = KeyValor
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.AssetDescription.Value = ""
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.SortBy.Value = 1
            DictionaryAddIn.GeneralLookupForm.FaGeneralLookup.SortBy.RunValidate()

        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "Activo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the location code through the same Tag path and opens the location lookup seeded with
    ''' it. LocationTarget is set after the window opens.
    ''' </summary>
    Friend Shared Sub OpenLocationLookup(sender As Object, e As EventArgs)
        Try
            Dim KeyValor As String
            Dim localVals(2) As String
            localVals = CType(sender.Tag.Split(" AND "), String())
            Dim localFrm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(localVals(0))
            localFrm.TopMost = False
            KeyValor = CType(localFrm.Controls(cStrControls).Controls(localVals(1)).Controls(0).Controls(localVals(2)), TextBox).Text

            DictionaryAddIn.LocationPending = True
            DictionaryAddIn.frmLookupLocation.Open()
            DictionaryAddIn.LocationTarget = sender.Tag
            DictionaryAddIn.frmLookupLocation.IvLocationLookup.LocationCode.Value = KeyValor
            DictionaryAddIn.frmLookupLocation.IvLocationLookup.RedisplayButton.RunValidate()
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "Sucursal", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Seeds the customer class lookup from the text of DictionaryAddIn.cmbClass.tClass, not from a
    ''' grid cell or a Tag.
    ''' </summary>
    Friend Shared Sub OpenCustomerClassLookup(sender As Object, e As EventArgs)
        Try
            Dim localText As String = DictionaryAddIn.cmbClass.tClass.Text
            DictionaryAddIn.ClassPending = True
            DictionaryAddIn.frmLookupCustomerClass.Open()
            DictionaryAddIn.frmLookupCustomerClass.Procedures.Initialize.Invoke(1, 0, localText, "")
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "Grupos de Clientes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only sets the pending flag and opens the lookup, with no seed value.
    ''' </summary>
    Friend Shared Sub OpenEmployeeClassLookup(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.EmployeeClassPending = True
            DictionaryAddIn.frmLookupEmployeeClass.Open()
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "Grupos de Empleados", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only sets VendorClassPending and opens the vendor class lookup, with no seed value.
    ''' </summary>
    Friend Shared Sub OpenVendorClassLookup(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.VendorClassPending = True
            DictionaryAddIn.frmLookupVendorClass.Open()
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "Grupos de Proveedores", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only sets ItemClassPending and opens the item class lookup, with no seed value.
    ''' </summary>
    Friend Shared Sub OpenItemClassLookup(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.ItemClassPending = True
            DictionaryAddIn.frmLookupItemClass.Open()
        Catch ex As Exception
            Dim response As DialogResult = MessageBox.Show("Error al Buscar " + ex.Message, "Grupos de Items", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
