' Shows each result set of a SqlDataReader, passed in through _reader, as a read-only grid when
' the form loads. DisplayDataTable reads one DataTable per result set and binds it to a new grid
' with a row and column count label. It nests each grid in the lower pane of the previous
' horizontal SplitContainer, so the splits form a chain hanging off Panel1. Once the reader is
' closed, it walks that chain to share the height evenly and folds away the last, now empty split.
' DisplayDataTableUnique instead lays the grids out as siblings in Panel1, and both methods number
' rows through RowPostPaint.
Imports System.Data.SqlClient

Namespace App
Partial Friend Class ResultsForm2
    ''' <summary>
    ''' Must be assigned before the form loads. The load handler reads it to the end and closes it,
    ''' and if it is Nothing the form stays empty.
    ''' </summary>
    Public _reader As SqlDataReader

    Private Sub Windows_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DisplayDataTable()
    End Sub

    Private Sub DisplayDataTable()

        Dim conexion As New SqlConnection
        Dim comando As New SqlCommand
        Dim resultSetCount As Int32 = 0
        Dim dt As DataTable

        ' iniciar DataGridView 
        Dim contparentes As Panel
        Dim contactual As Panel
        Dim splcont As SplitContainer = Nothing
        Dim splparent As SplitContainer = Nothing
        Dim top As Int32 = 0

        If _reader Is Nothing Then Exit Sub

        ' An empty current result set makes HasRows false, so NextResult skips past it and the set
        ' that follows is loaded whether or not it has rows. The loop ends when no further result
        ' set exists.
        Do While _reader.HasRows OrElse _reader.NextResult()

            Dim lblcount As New Label
            Dim dataGridView1 As DataGridView = New DataGridView
            Dim bSource As BindingSource = New BindingSource()
            resultSetCount += 1
            dt = New DataTable()
            ' Load consumes the current result set and leaves the reader on the next one, or
            ' closes it when none is left. The IsClosed check at the end of the loop depends on
            ' that.
            dt.Load(_reader)

            dataGridView1.DataSource = bSource
            bSource.DataSource = dt
            ' Every grid gets the same Name because each sits in its own split pane, and the
            ' fold-up step finds it there with Controls("datos"). The Tag carries the 1-based
            ' position, for example "datos2".
            dataGridView1.Name = "datos"
            dataGridView1.Tag = "datos" & resultSetCount.ToString.Trim
            dataGridView1.EnableHeadersVisualStyles = False

            dataGridView1.AllowUserToAddRows = False
            dataGridView1.AllowUserToDeleteRows = False
            dataGridView1.AllowUserToOrderColumns = True
            dataGridView1.AllowUserToResizeColumns = True
            dataGridView1.AllowUserToResizeRows = True
            dataGridView1.ScrollBars = ScrollBars.Both
            dataGridView1.ReadOnly = True
            dataGridView1.Top = 0
            dataGridView1.Width = Panel1.Width - 40
            dataGridView1.Height = 120
            dataGridView1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

            dataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue

            dataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            ' The grid has no parent yet, so it has no BindingContext of its own. Giving it the
            ' form's context lets it build its columns now, which the width clamp below needs.
            dataGridView1.BindingContext = Me.BindingContext
            dataGridView1.AutoResizeColumns()
            dataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            ' Columns wider than 250 pixels are capped at 250. Their AutoSizeMode is set to None
            ' first, or the AllCells mode would widen them again. The Select Case always takes its
            ' single branch.
            For Each column As DataGridViewColumn In dataGridView1.Columns
                If column.Width > 250 Then
                    Select Case 1
                        Case 1
                            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            column.Width = 250
                    End Select
                End If
            Next

            top += 120 + 10

            ' The handler paints the row numbers into the row headers.
            AddHandler dataGridView1.RowPostPaint, AddressOf dataGridView1_RowPostPaint

            Dim splitcont As New SplitContainer
            splitcont.Orientation = System.Windows.Forms.Orientation.Horizontal
            ' This fixed Name is the key the chain walks use to find the nested split inside each
            ' Panel2.
            splitcont.Name = "splitcont"
            splitcont.Tag = "splitcont" & resultSetCount.ToString.Trim

            ' Starting from Panel1, follow each split's Panel2 down to the deepest one. With two
            ' splits already present, contparentes ends as the second split's Panel2, and the new
            ' split goes there.
            contparentes = Panel1
            If Panel1.Controls("splitcont") IsNot Nothing Then
                splcont = DirectCast(Panel1.Controls("splitcont"), SplitContainer)
                contparentes = splcont.Panel2
                contactual = splcont.Panel2
                Do While contactual IsNot Nothing
                    If contactual.Controls("splitcont") IsNot Nothing Then
                        splcont = DirectCast(contactual.Controls("splitcont"), SplitContainer)
                        contactual = splcont.Panel2
                        contparentes = contactual
                    Else
                        contactual = Nothing
                    End If
                Loop
            End If

            lblcount.Name = "conteo"
            lblcount.Font = New Font(FontFamily.GenericSansSerif, 6.5)
            lblcount.Text = "Filas:" & dt.Rows.Count.ToString & " Columnas: " & dt.Columns.Count.ToString

            ' The grid is 40 pixels narrower than Panel1, so the count label sits in that right
            ' margin.
            lblcount.Left = dataGridView1.Right + 5
            lblcount.Height = 30
            lblcount.Top = dataGridView1.Top
            lblcount.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            ' The new split takes its container's full size, and the four-side anchor keeps it
            ' stretched on resize. The grid then fills the split's upper pane.
            splitcont.Width = contparentes.Width
            splitcont.Height = contparentes.Height

            splitcont.BorderStyle = BorderStyle.None
            splitcont.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
            dataGridView1.Height = splitcont.Panel1.Height
            splitcont.Panel1.Controls.Add(lblcount)
            splitcont.Panel1.Controls.Add(dataGridView1)

            contparentes.Controls.Add(splitcont)

            splitcont = Nothing
            dataGridView1 = Nothing
            lblcount = Nothing
            dt = Nothing

            ' Calling HasRows on a closed reader would throw, so the loop stops as soon as Load
            ' has closed it.
            If _reader.IsClosed Then
                Exit Do
            End If
        Loop

        ' The reader is closed here, so the caller cannot read it again.
        _reader.Close()

        'AjustarItems

        contparentes = Panel1
        ' Walks the same chain again. splcont ends on the last split and splparent on the one
        ' above it, which the fold-up below needs.
        If Panel1.Controls("splitcont") IsNot Nothing Then
            splparent = DirectCast(Panel1.Controls("splitcont"), SplitContainer)
            splcont = DirectCast(Panel1.Controls("splitcont"), SplitContainer)
            contparentes = splcont.Panel2
            contactual = splcont.Panel2
            ' Every pane gets an equal share of the outer panel's height. For example, 423 pixels
            ' and 3 result sets give a splitter distance of 141. This runs only when at least one
            ' split exists, so resultSetCount is at least 1.
            splcont.SplitterDistance = CInt(Panel1.Height / resultSetCount)
            Do While contactual IsNot Nothing
                If contactual.Controls("splitcont") IsNot Nothing Then
                    splparent = splcont
                    splcont = DirectCast(contactual.Controls("splitcont"), SplitContainer)
                    contactual = splcont.Panel2
                    contparentes = contactual
                    splcont.SplitterDistance = CInt(Panel1.Height / resultSetCount)
                Else
                    contactual = Nothing
                End If
            Loop
        End If

        ' The last split's lower pane is always empty. With one result set, its grid and label
        ' move straight into Panel1 and the split is removed. With several, they move into the
        ' parent split's Panel2 and the last split is removed.
        If resultSetCount = 1 Then
            If splcont IsNot Nothing Then
                Panel1.Controls.Add(splcont.Panel1.Controls("datos"))
                Panel1.Controls.Add(splcont.Panel1.Controls("conteo"))
                Panel1.Controls("datos").Height = Panel1.Height - 3
                Panel1.Controls.Remove(splcont)
            End If
        Else
            If splparent IsNot Nothing Then
                splparent.Panel2.Controls.Add(splcont.Panel1.Controls("datos"))
                splparent.Panel2.Controls.Add(splcont.Panel1.Controls("conteo"))
                splparent.Panel2.Controls("datos").Height = splparent.Panel2.Height - 3
                splparent.Panel2.Controls.Remove(splcont)
            End If
        End If
        'fin Ajustar Items
    End Sub



    ''' <summary>
    ''' Alternative layout. Each grid is docked to fill a new split that is added directly to
    ''' Panel1, with no nesting, and each count label is placed in Panel1 itself.
    ''' </summary>
    Private Sub DisplayDataTableUnique()

        Dim indexNumber As Integer
        Dim top As Int32 = 0

        If _reader Is Nothing Then Exit Sub

        ' Same result set loop and closing rules as in DisplayDataTable.
        Do While _reader.HasRows OrElse _reader.NextResult()
            Dim lblcount As New Label
            Dim dataGridView1 As DataGridView = New DataGridView
            Dim bSource As BindingSource = New BindingSource()
            indexNumber += 1
            Dim dt As DataTable = New DataTable()
            dt.Load(_reader)

            dataGridView1.DataSource = bSource
            bSource.DataSource = dt
            dataGridView1.EnableHeadersVisualStyles = False
            dataGridView1.AllowUserToAddRows = False
            dataGridView1.AllowUserToDeleteRows = False
            dataGridView1.AllowUserToOrderColumns = True
            dataGridView1.AllowUserToResizeColumns = True
            dataGridView1.AllowUserToResizeRows = True
            dataGridView1.ReadOnly = True
            dataGridView1.Top = top
            dataGridView1.Width = Panel1.Width - 40
            dataGridView1.Height = 120
            dataGridView1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            dataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            dataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            dataGridView1.AutoResizeColumns()
            dataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            For Each column As DataGridViewColumn In dataGridView1.Columns
                If column.Width > 250 Then
                    column.Width = 250
                End If
            Next
            top += 120 + 10

            AddHandler dataGridView1.RowPostPaint, AddressOf dataGridView1_RowPostPaint

            Dim splitcont As New SplitContainer
            splitcont.Orientation = System.Windows.Forms.Orientation.Horizontal
            splitcont.Name = "splitcont"
            ' Docking to fill replaces the Top, Width and Height set above for both the split and
            ' the grid.
            splitcont.Dock = DockStyle.Fill
            dataGridView1.Dock = DockStyle.Fill

            splitcont.Panel1.Controls.Add(dataGridView1)

            Dim c As Control = Panel1.Controls("splitcont")

            Panel1.Controls.Add(splitcont)

            lblcount.Font = New Font(FontFamily.GenericSansSerif, 6.5)
            lblcount.Text = "Filas:" & dt.Rows.Count.ToString & " Columnas: " & dt.Columns.Count.ToString

            lblcount.Left = dataGridView1.Width + 5
            lblcount.Height = 30
            lblcount.Top = dataGridView1.Top
            lblcount.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            Panel1.Controls.Add(lblcount)
            dataGridView1 = Nothing
            lblcount = Nothing
            dt = Nothing

            If _reader.IsClosed Then
                Exit Do
            End If
        Loop
        _reader.Close()

    End Sub

    ''' <summary>
    ''' Draws the 1-based row number in each row header after the row is painted. For example,
    ''' RowIndex 0 shows "1", placed 10 pixels right of and 4 pixels below the row's top-left
    ''' corner.
    ''' </summary>
    Private Sub dataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
        ' sender is typed as Object, so RowHeadersDefaultCellStyle is resolved late-bound at run
        ' time. The brush uses the header text color and is disposed in the Finally block even if
        ' drawing throws.
        Dim b As SolidBrush = New SolidBrush(CType(sender.RowHeadersDefaultCellStyle.ForeColor, System.Drawing.Color))
        Try
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
        Finally
            If b IsNot Nothing Then
                DirectCast(b, IDisposable).Dispose()
            End If
        End Try

    End Sub
End Class
End Namespace
