' Shows every result set of a SqlDataReader as read-only grids stacked in the form's panel; the
' reader is handed in through the public field before the form loads. On load, CO_ExecuteResults
' reads each result set into a DataTable and binds it to a new grid with a totals label. Each grid
' goes into a new horizontal SplitContainer, nested in Panel2 of the deepest split so far, which
' gives a chain of splits. After the reader is closed, each split gets an equal share of the panel
' height, and the last grid is lifted out of its split to fill the remaining space. CO_ShowResults
' builds a flatter layout from the same reader, and both methods attach the row-number painter to
' every grid.
Imports System.Data.SqlClient

Namespace A
Public Class CO_advTitaniumGP_frmPasteData
    ''' <summary>
    ''' Must be assigned before the form loads. Nothing is shown when it is Nothing, and it is
    ''' closed at the end of whichever builder reads it.
    ''' </summary>
    Public CO_sReaderResults As SqlDataReader

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        CO_InitializeComponent()
    End Sub

    ''' <summary>
    ''' The layout is built on Load, and the grid widths and splitter distances come from
    ''' CO_Panel1's size at that moment.
    ''' </summary>
    Private Sub CO_frmPasteData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CO_ExecuteResults()
    End Sub

    Private Sub CO_ExecuteResults()
        Dim _Cancel As Boolean = True
        Dim parentSplit As SplitContainer = Nothing
        Dim oSplit As SplitContainer = Nothing
        Dim intTop As Integer = 25
        Dim resultSetCount As Integer = 0
        Dim oConnectionProyectos As New SqlClient.SqlConnection
        Dim oCommandProyectos As New SqlClient.SqlCommand
        Dim oPanelPadre As Panel
        Dim oSplitNuevo As SplitContainer
        If CO_sReaderResults Is Nothing Then Exit Sub
        ' When the current result set has no rows, NextResult moves past it, and the loop then
        ' loads the following set whether or not it has rows. The loop ends once NextResult
        ' reports no further set.
        While (CO_sReaderResults.HasRows OrElse CO_sReaderResults.NextResult())
            Dim oDGV As New System.Windows.Forms.DataGridView
            Dim gridBinding As New System.Windows.Forms.BindingSource

            resultSetCount = resultSetCount + 1
            Dim oDataTable As New System.Data.DataTable
            ' DataTable.Load consumes the current result set and advances the reader to the next
            ' one, closing it when none remain, which is why the loop tests IsClosed at its end.
            oDataTable.Load(CO_sReaderResults)

            oDGV.DataSource = gridBinding
            gridBinding.DataSource = oDataTable
            oDGV.Name = "dgvFetchResults"
            ' Every grid gets the same Name, which the later Controls("dgvFetchResults") lookups
            ' rely on, while Tag numbers them 1, 2, 3 in result order.
            oDGV.Tag = "dgvFetchResults" & resultSetCount.ToString.Trim
            oDGV.EnableHeadersVisualStyles = False

            oDGV.AllowUserToAddRows = False
            oDGV.AllowUserToDeleteRows = False
            oDGV.AllowUserToOrderColumns = False
            oDGV.AllowUserToResizeColumns = False
            oDGV.AllowUserToResizeRows = False
            oDGV.ScrollBars = ScrollBars.Both

            oDGV.ReadOnly = True
            oDGV.Top = 0
            oDGV.Width = CO_Panel1.Width - 20
            oDGV.Height = 280
            oDGV.Anchor = System.Windows.Forms.AnchorStyles.Top Or _
                            System.Windows.Forms.AnchorStyles.Left Or _
                            System.Windows.Forms.AnchorStyles.Bottom Or _
                            System.Windows.Forms.AnchorStyles.Right
            'UNCHECK NEXT LINE TO DISABLE DEFAULT STYLE
            oDGV.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.LightBlue
            oDGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            oDGV.AutoResizeColumns()
            oDGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            For Each dataGridViewColumn As DataGridViewColumn In oDGV.Columns
                ' Caps each auto-sized column at 500 pixels so that one wide column cannot push
                ' the others out of view.
                If dataGridViewColumn.Width > 500 Then dataGridViewColumn.Width = 500
            Next dataGridViewColumn
            intTop += 20
            AddHandler oDGV.RowPostPaint, AddressOf CO_dvgTGPExecute_RowPostPaint
            oSplitNuevo = New SplitContainer()
            oSplitNuevo.Orientation = Orientation.Horizontal
            ' All splits share this Name because the nesting walks below find the chain only
            ' through Controls("dvgExecute").
            oSplitNuevo.Name = "dvgExecute"
            oSplitNuevo.Tag = "dvgExecute" & resultSetCount.ToString.Trim
            oPanelPadre = CO_Panel1
            ' Finds the parent for the new split by starting at the top split in CO_Panel1 and
            ' following Panel2 downward until a Panel2 holds no split. For example, with two
            ' splits already placed, the third lands in the second one's Panel2; the first split
            ' goes straight into CO_Panel1.
            If CO_Panel1.Controls("dvgExecute") IsNot Nothing Then
                parentSplit = CO_Panel1.Controls("dvgExecute")
                oPanelPadre = parentSplit.Panel2
                Dim oPanelCorrect As Panel = parentSplit.Panel2
                While (oPanelCorrect.Controls("dvgExecute") IsNot Nothing)
                    oSplit = oPanelCorrect.Controls("dvgExecute")
                    oPanelCorrect = oSplit.Panel2
                    oPanelPadre = oPanelCorrect
                End While
            End If
            Dim oLbl As New Label 'Realizamos los totales del DGV
            oLbl.Name = "lblTotals"
            oLbl.Font = New Font(FontFamily.GenericSansSerif, 12.0F)
            oLbl.Text = "Total Rows: " & oDataTable.Rows.Count.ToString & " / Total Columns: " & oDataTable.Columns.Count.ToString

            ' The grid is CO_Panel1's width minus 20, so the label starts 12 pixels past the
            ' grid's right edge.
            oLbl.Left = oDGV.Right + 12
            oLbl.Height = 25
            oLbl.Top = oDGV.Top
            oLbl.Anchor = AnchorStyles.Top Or AnchorStyles.Left

            oSplitNuevo.Width = oPanelPadre.Width
            oSplitNuevo.Height = oPanelPadre.Height
            oSplitNuevo.BorderStyle = BorderStyle.FixedSingle
            oSplitNuevo.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
            ' Replaces the earlier fixed height of 280 with the height of the new split's top
            ' pane.
            oDGV.Height = oSplitNuevo.Panel1.Height
            oSplitNuevo.Panel1.Controls.Add(oLbl)
            oSplitNuevo.Panel1.Controls.Add(oDGV)
            oPanelPadre.Controls.Add(oSplitNuevo)
            oSplitNuevo = Nothing
            oDGV = Nothing
            oLbl = Nothing
            oDataTable = Nothing
            If (CO_sReaderResults.IsClosed) Then Exit While
        End While
        CO_sReaderResults.Close()

        oPanelPadre = CO_Panel1
        If CO_Panel1.Controls("dvgExecute") IsNot Nothing Then
            parentSplit = CO_Panel1.Controls("dvgExecute")
            oSplit = CO_Panel1.Controls("dvgExecute")
            oPanelPadre = oSplit.Panel2
            Dim oPanelCorrect As Panel = oSplit.Panel2
            ' Gives each split the same share of the panel height. For example, a 600-pixel panel
            ' with three result sets sets every SplitterDistance to 200, and 600/7 = 85.71 is
            ' rounded by CInt to 86. With no result sets, no split exists, so this division is not
            ' reached.
            oSplit.SplitterDistance = CInt(CO_Panel1.Height / resultSetCount)
            While (oPanelCorrect.Controls("dvgExecute") IsNot Nothing)
                ' On exit, oSplit is the deepest split and parentSplit is its parent. With a single
                ' split, both are the same split.
                parentSplit = oSplit
                oSplit = oPanelCorrect.Controls("dvgExecute")
                oPanelCorrect = oSplit.Panel2
                oPanelPadre = oPanelCorrect
                oSplit.SplitterDistance = CInt(CO_Panel1.Height / resultSetCount)
            End While
        End If

        ' The deepest split's Panel2 stays empty, so its grid and label are moved into the panel
        ' that holds that split. Adding them to another Controls collection takes them out of the
        ' split, which is then removed. The grid is sized to that panel's height minus 21; with a
        ' single result set, that panel is CO_Panel1.
        If resultSetCount = 1 Then
            If oSplit IsNot Nothing Then
                CO_Panel1.Controls.Add(oSplit.Panel1.Controls("dgvFetchResults"))
                CO_Panel1.Controls.Add(oSplit.Panel1.Controls("lblTotals"))
                CO_Panel1.Controls("dgvFetchResults").Height = CO_Panel1.Height - 21

                CO_Panel1.Controls.Remove(oSplit)
            End If
        Else
            ' With several result sets, parentSplit was left by the walk above as the parent of
            ' the deepest split, so its Panel2 receives the last grid.
            If parentSplit IsNot Nothing Then
                parentSplit.Panel2.Controls.Add(oSplit.Panel1.Controls("dgvFetchResults"))
                parentSplit.Panel2.Controls.Add(oSplit.Panel1.Controls("lblTotals"))
                parentSplit.Panel2.Controls("dgvFetchResults").Height = parentSplit.Panel2.Height - 21

                parentSplit.Panel2.Controls.Remove(oSplit)
            End If
        End If
    End Sub

    Private Sub CO_ShowResults()
        Dim _Cancel As Boolean = True
        Dim oSplit As SplitContainer = Nothing
        Dim intTop As Integer = 25
        Dim resultSetCount As Integer = 0

        If CO_sReaderResults Is Nothing Then Exit Sub
        While (CO_sReaderResults.HasRows OrElse CO_sReaderResults.NextResult())
            Dim oDGV As New System.Windows.Forms.DataGridView
            Dim gridBinding As New System.Windows.Forms.BindingSource

            resultSetCount = resultSetCount + 1
            Dim oDataTable As New System.Data.DataTable
            oDataTable.Load(CO_sReaderResults)

            oDGV.DataSource = gridBinding
            gridBinding.DataSource = oDataTable

            oDGV.EnableHeadersVisualStyles = False

            oDGV.AllowUserToAddRows = False
            oDGV.AllowUserToDeleteRows = False
            oDGV.AllowUserToOrderColumns = False
            oDGV.AllowUserToResizeColumns = False
            oDGV.AllowUserToResizeRows = False

            oDGV.ReadOnly = True
            ' intTop grows by 20 per result set, but the Dock setting applied to the grid further
            ' down governs where it actually sits.
            oDGV.Top = intTop
            oDGV.Width = CO_Panel1.Width - 20
            oDGV.Height = 280
            oDGV.Anchor = System.Windows.Forms.AnchorStyles.Top Or _
                            System.Windows.Forms.AnchorStyles.Left Or _
                            System.Windows.Forms.AnchorStyles.Bottom Or _
                            System.Windows.Forms.AnchorStyles.Right
            'UNCHECK NEXT LINE TO DISABLE DEFAULT STYLE
            oDGV.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.LightBlue
            oDGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            oDGV.AutoResizeColumns()
            oDGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            For Each dataGridViewColumn As DataGridViewColumn In oDGV.Columns
                If dataGridViewColumn.Width > 500 Then dataGridViewColumn.Width = 500
            Next dataGridViewColumn
            intTop += 20
            AddHandler oDGV.RowPostPaint, AddressOf CO_dvgTGPExecute_RowPostPaint
            oSplit = New SplitContainer()
            oSplit.Orientation = Orientation.Horizontal
            oSplit.Name = "dvgExecute"
            ' Here the splits are not nested: each one is docked to the top of CO_Panel1 directly,
            ' with its grid filling Panel1.
            oSplit.Dock = DockStyle.Top
            oDGV.Dock = DockStyle.Fill
            oSplit.Panel1.Controls.Add(oDGV)
            If CO_Panel1.Controls("dvgExecute") Is Nothing Then
            End If
            CO_Panel1.Controls.Add(oSplit)

            'Realizamos los totales del DGV
            Dim oLbl As New Label
            oLbl.Name = "lblTotals"
            oLbl.Font = New Font(FontFamily.GenericSansSerif, 12.0F)
            oLbl.Text = "Total Rows: " & oDataTable.Rows.Count.ToString & " / Total Columns: " & oDataTable.Columns.Count.ToString

            ' The label is added to CO_Panel1 itself rather than to the split, positioned 20
            ' pixels past the grid's width.
            oLbl.Left = oDGV.Width + 20
            oLbl.Height = 25
            oLbl.Top = oDGV.Top
            oLbl.Anchor = AnchorStyles.Top Or AnchorStyles.Left

            CO_Panel1.Controls.Add(oLbl)

            oDGV = Nothing
            oLbl = Nothing
            gridBinding = Nothing
            oDataTable = Nothing
            If (CO_sReaderResults.IsClosed) Then Exit While
        End While
        CO_sReaderResults.Close()
    End Sub

    ''' <summary>
    ''' Paints a 1-based row number in each row header, so RowIndex 0 shows "1". The number is drawn
    ''' 20 pixels right of and 4 pixels below the row's top-left corner, in the header's fore
    ''' colour, which is read late-bound from the sender grid.
    ''' </summary>
    Private Sub CO_dvgTGPExecute_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)
        Using oSolidB As New SolidBrush(CType(sender.RowHeadersDefaultCellStyle.ForeColor, System.Drawing.Color))
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, oSolidB, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

End Class
End Namespace
