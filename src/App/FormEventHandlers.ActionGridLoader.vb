' OnLoadGrid is an event handler that fills an iGrid sitting beside the sender with the result of
' a SQL query. It first checks the connection and builds an icon list. It then walks up the
' sender's parent chain to find the hosting frmElastic form and reads that form's table names and
' keys. The SQL text is built from string-table fragments, those names, escaped keys and server
' placeholders, then run through a SqlDataAdapter on DictionaryAddIn.ReportConnection. The first
' result table loads into the grid, which is then styled, given per-row icons and shading, and
' handed to the column chooser. Failures at three nested levels are shown through
' DictionaryAddIn.ShowMessage and are never rethrown.
Imports System.Data.SqlClient
Imports System.Math
Imports System.ComponentModel
Imports TenTec.Windows.iGridLib
Imports System.Windows.Forms.DataVisualization.Charting
Imports TenTec.Windows


Namespace App
Partial Class FormEventHandlers

    ''' <summary>
    ''' sender is typed Object, so every Parent and Controls access below is late-bound and resolved
    ''' at run time. The sender must have a Parent whose Controls hold both the grid and the
    ''' container of the title label.
    ''' </summary>
    Public Shared Sub OnLoadGrid(ByVal sender As Object, ByVal e As EventArgs)
        Dim command As New SqlCommand
        Dim strSQL As String
        Dim rw As iGRow
        Dim ds As New DataSet
        Dim ds2 As New DataSet
        Dim da As SqlDataAdapter
        Dim lblTitle As Label
        Dim grid As iGrid
        Dim dgvCellStyle As New DataGridViewCellStyle()

        ' The image list is rebuilt on every call. The key names set below are how each row later
        ' picks its icon through IndexOfKey.
        Dim imgList As New ImageList()
        imgList.TransparentColor = Color.Transparent
        DictionaryAddIn.WriteTrace(StringTable.ReadString(807213), StringTable.ReadString(9819), StringTable.ReadString(109851))
        Dim parentForm As daltaDex.frmElastic = Nothing

        ' The connection check runs before the grid is touched, so on failure the grid keeps its
        ' previous content.
        If Not LookupHandlers.IsConnectionReady() Then
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(807242), StringTable.ReadString(807550), 0, 0, "", Color.Gold, StringTable.ReadString(12546))
            Exit Sub
        End If
        imgList.Images.Add(ImageResources.TGPR_attachments)
        imgList.Images.Add(ImageResources.TGPR_notes)
        imgList.Images.Add(ImageResources.TGPR_update)
        imgList.Images.Add(ImageResources.TGPR_delete)
        imgList.Images.Add(ImageResources.TGPR_more)
        imgList.Images.SetKeyName(0, StringTable.ReadString(9600))
        imgList.Images.SetKeyName(1, StringTable.ReadString(9723))
        imgList.Images.SetKeyName(2, StringTable.ReadString(9744))
        imgList.Images.SetKeyName(3, StringTable.ReadString(9633))
        imgList.Images.SetKeyName(4, StringTable.ReadString(9704))
        imgList.ImageSize = New Size(42, 42)


        ' These locals are all Strings and copy the host form's properties of the same names; the
        ' keys are escaped when copied.
        Dim GPTable1, GPTable2, Key1, Key2 As String
        Dim strWhere2 As String
        Dim INTCompAreaKey As Integer
        Dim strTables As String


        Try
            ' The four checks run from the farthest ancestor to the nearest, and each match
            ' overwrites parentForm. The nearest frmElastic between two and five levels up
            ' therefore wins: if both Parent.Parent and Parent.Parent.Parent.Parent are
            ' frmElastic, Parent.Parent is kept. GetType() Is compares exact types, so a subclass
            ' of frmElastic does not match. The chain starts by dereferencing sender.Parent
            ' without a check, and any exception from it lands in the outer Catch.
            If sender.Parent.Parent IsNot Nothing AndAlso sender.Parent.Parent.Parent IsNot Nothing AndAlso sender.Parent.Parent.Parent.Parent IsNot Nothing AndAlso sender.Parent.Parent.Parent.Parent.Parent IsNot Nothing Then
                If sender.Parent.Parent.Parent.Parent.Parent.GetType() Is GetType(daltaDex.frmElastic) Then
                    parentForm = sender.Parent.Parent.Parent.Parent.Parent
                End If
            End If
            If sender.Parent.Parent IsNot Nothing AndAlso sender.Parent.Parent.Parent IsNot Nothing AndAlso sender.Parent.Parent.Parent.Parent IsNot Nothing Then
                If sender.Parent.Parent.Parent.Parent.GetType() Is GetType(daltaDex.frmElastic) Then
                    parentForm = sender.Parent.Parent.Parent.Parent
                End If
            End If
            If sender.Parent.Parent IsNot Nothing AndAlso sender.Parent.Parent.Parent IsNot Nothing Then
                If sender.Parent.Parent.Parent.GetType() Is GetType(daltaDex.frmElastic) Then
                    parentForm = sender.Parent.Parent.Parent
                End If
            End If
            If sender.Parent.Parent IsNot Nothing Then
                If sender.Parent.Parent.GetType() Is GetType(daltaDex.frmElastic) Then
                    parentForm = sender.Parent.Parent
                End If
            End If
            ' Without a host form there are no table names or keys to query, so the handler leaves
            ' quietly.
            If parentForm Is Nothing Then Exit Sub
            ' The control is cast to iGrid only if its type name contains a string-table fragment.
            ' If no control has that name, Controls returns Nothing, the GetType call throws, and
            ' the outer Catch reports it.
            If Not sender.Parent.Controls(StringTable.ReadString(801478)).GetType.ToString.Contains(StringTable.ReadString(807575)) Then Exit Sub
            grid = sender.Parent.Controls(StringTable.ReadString(801478))
            grid.Rows.Clear()
            grid.Cols.Clear()

            Dim cl = grid.Cols.Add(StringTable.ReadString(807584), StringTable.ReadString(807597))
            Dim r = grid.Rows.Add


            'Defaults
            dgvCellStyle.BackColor = Color.FromArgb(235, 248, 252)
            ' The font family comes from the string table; the size is fixed at 9 points.
            grid.Font = New Font(StringTable.ReadString(17123), 9, FontStyle.Regular)

            DictionaryAddIn.EnsureConnected(False)
            DictionaryAddIn.WriteTrace(StringTable.ReadString(807624), StringTable.ReadString(9819), StringTable.ReadString(109851))
            ' The label is found two levels down: first a named container in sender.Parent, then a
            ' named child inside it. A missing container throws into the outer Catch, while a
            ' missing label is only null-checked.
            lblTitle = sender.Parent.Controls(StringTable.ReadString(801701)).Controls(StringTable.ReadString(801465))
            DictionaryAddIn.WriteTrace(StringTable.ReadString(807673) & If(lblTitle Is Nothing, "", lblTitle.Name), StringTable.ReadString(9819), StringTable.ReadString(109851))
            Dim titleTraced = DictionaryAddIn.WriteTrace(StringTable.ReadString(807673) & If(lblTitle Is Nothing, "", lblTitle.Name), StringTable.ReadString(9819), StringTable.ReadString(109851))

            ' The title shows the form's GPTable1 and its unescaped Key1, joined by string-table
            ' separators.
            If lblTitle IsNot Nothing Then lblTitle.Text = StringTable.ReadString(807706) & parentForm.GPTable1 & StringTable.ReadString(807721) & parentForm.Key1
            Dim tableTraced = DictionaryAddIn.WriteTrace(StringTable.ReadString(807673) & parentForm.GPTable1, StringTable.ReadString(9819), StringTable.ReadString(109851))
            grid.Cols.Clear()
            grid.Rows.Clear()

            Try
                ' Errors raised while the query is being composed are caught by the middle Catch,
                ' which shows only ex.Message.
                GPTable1 = parentForm.GPTable1
                GPTable2 = parentForm.GPTable2
                ' Only the keys go through EscapeSqlText. GPTable1 and GPTable2 are spliced into
                ' the SQL text exactly as the form holds them.
                Key1 = EscapeSqlText(parentForm.Key1)
                Key2 = EscapeSqlText(parentForm.Key2)

                ' A fixed value of 1; each row's named key column is compared with it further down
                ' to decide the row's shading.
                INTCompAreaKey = 1
                ' The same fragment wraps both ends. For Key1 "A" and a blank Key2 the result is
                ' frag+A+frag; for Key2 "B" it is frag+A+sep+B+frag. A Key2 made only of
                ' whitespace counts as absent.
                strWhere2 = StringTable.ReadString(18808) & Key1
                If Not Key2.Trim = "" Then
                    strWhere2 = strWhere2 & StringTable.ReadString(18986) & Key2
                End If
                strWhere2 = strWhere2 & StringTable.ReadString(18808)
                strTables = StringTable.ReadString(18808) & GPTable1 & StringTable.ReadString(18808)
                If Not GPTable2.Trim = "" Then
                    strTables = strTables & StringTable.ReadString(807734) & GPTable2 & StringTable.ReadString(18808)
                End If

                ' The statement is just the concatenation of these fragments in this order, so
                ' moving, dropping or duplicating a line changes the SQL. ServerName2 is spliced
                ' in at three points, and strWhere2 at three points, so every section filters on
                ' the same key string.
                strSQL = ""
                strSQL = strSQL & StringTable.ReadString(807739)
                strSQL = strSQL & StringTable.ReadString(807873)
                strSQL = strSQL & StringTable.ReadString(807976)
                strSQL = strSQL & StringTable.ReadString(808005)
                strSQL = strSQL & StringTable.ReadString(808257)
                strSQL = strSQL & StringTable.ReadString(808272)
                strSQL = strSQL & StringTable.ReadString(808552)
                strSQL = strSQL & StringTable.ReadString(808814)
                strSQL = strSQL & StringTable.ReadString(809294)
                strSQL = strSQL & StringTable.ReadString(809584)
                strSQL = strSQL & StringTable.ReadString(809611)
                strSQL = strSQL & StringTable.ReadString(809811)
                strSQL = strSQL & StringTable.ReadString(810033)
                strSQL = strSQL & StringTable.ReadString(810239)
                strSQL = strSQL & StringTable.ReadString(810320)
                strSQL = strSQL & StringTable.ReadString(810401)
                strSQL = strSQL & StringTable.ReadString(810480)
                strSQL = strSQL & StringTable.ReadString(810704)
                strSQL = strSQL & StringTable.ReadString(810882)
                strSQL = strSQL & StringTable.ReadString(811140)
                strSQL = strSQL & StringTable.ReadString(784436) & DictionaryAddIn.ServerName2 & StringTable.ReadString(811181)
                strSQL = strSQL & StringTable.ReadString(811351)
                strSQL = strSQL & StringTable.ReadString(784436) & DictionaryAddIn.ServerName2 & StringTable.ReadString(811563)
                strSQL = strSQL & StringTable.ReadString(784436) & DictionaryAddIn.ServerName2 & StringTable.ReadString(811769)
                strSQL = strSQL & StringTable.ReadString(812013) & GPTable1 & StringTable.ReadString(812058) & strWhere2 & StringTable.ReadString(794957)
                ' The second-table section is added only when GPTable2 is non-blank. It builds its
                ' key list directly from Key1, a separator and Key2, so the separator appears even
                ' when Key2 is blank.
                If Not GPTable2.Trim = "" Then
                    strSQL = strSQL & StringTable.ReadString(812103) & GPTable2 & StringTable.ReadString(812142) & Key1 & StringTable.ReadString(18986) & Key2 & StringTable.ReadString(812191)
                End If
                strSQL = strSQL & StringTable.ReadString(812200)
                strSQL = strSQL & StringTable.ReadString(812223)
                strSQL = strSQL & StringTable.ReadString(812242)
                strSQL = strSQL & StringTable.ReadString(812347)
                strSQL = strSQL & StringTable.ReadString(812452)
                strSQL = strSQL & StringTable.ReadString(812479)
                strSQL = strSQL & StringTable.ReadString(812516)
                strSQL = strSQL & StringTable.ReadString(812553)
                strSQL = strSQL & StringTable.ReadString(812600)
                strSQL = strSQL & StringTable.ReadString(812633)
                strSQL = strSQL & StringTable.ReadString(812674)
                strSQL = strSQL & StringTable.ReadString(812725)
                strSQL = strSQL & StringTable.ReadString(812756)
                strSQL = strSQL & StringTable.ReadString(812793)
                strSQL = strSQL & StringTable.ReadString(812830)
                strSQL = strSQL & StringTable.ReadString(812849)
                strSQL = strSQL & StringTable.ReadString(812849)
                strSQL = strSQL & StringTable.ReadString(812849)
                strSQL = strSQL & StringTable.ReadString(812860)
                strSQL = strSQL & StringTable.ReadString(812881)
                strSQL = strSQL & StringTable.ReadString(96495)
                strSQL = strSQL & StringTable.ReadString(812896)
                strSQL = strSQL & StringTable.ReadString(812927) & strWhere2 & StringTable.ReadString(794957)
                strSQL = strSQL & StringTable.ReadString(812200)
                strSQL = strSQL & StringTable.ReadString(812966)
                strSQL = strSQL & StringTable.ReadString(812997)
                strSQL = strSQL & StringTable.ReadString(813108)
                strSQL = strSQL & StringTable.ReadString(813219)
                strSQL = strSQL & StringTable.ReadString(813246)
                strSQL = strSQL & StringTable.ReadString(813295)
                strSQL = strSQL & StringTable.ReadString(813332)
                strSQL = strSQL & StringTable.ReadString(813399)
                strSQL = strSQL & StringTable.ReadString(813446)
                strSQL = strSQL & StringTable.ReadString(813485)
                strSQL = strSQL & StringTable.ReadString(813534)
                strSQL = strSQL & StringTable.ReadString(813563)
                strSQL = strSQL & StringTable.ReadString(813604)
                strSQL = strSQL & StringTable.ReadString(813647)
                strSQL = strSQL & StringTable.ReadString(813664)
                strSQL = strSQL & StringTable.ReadString(813664)
                strSQL = strSQL & StringTable.ReadString(813664)
                strSQL = strSQL & StringTable.ReadString(813675)
                strSQL = strSQL & StringTable.ReadString(813706)
                strSQL = strSQL & StringTable.ReadString(813725)
                strSQL = strSQL & StringTable.ReadString(813776) & strWhere2 & StringTable.ReadString(794957)
                strSQL = strSQL & StringTable.ReadString(813813)
                grid.Cols.Clear()
                grid.Rows.Clear()

                ' Six placeholder fragments are replaced across the whole assembled text: two with
                ' ServerName2, two with Space2 and two with Tab2. Because replacement happens
                ' after concatenation, it also applies inside any spliced table name or key.
                strSQL = strSQL.Replace(StringTable.ReadString(806803), DictionaryAddIn.ServerName2).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2).Replace(StringTable.ReadString(806833), DictionaryAddIn.Space2).Replace(StringTable.ReadString(806844), DictionaryAddIn.Tab2).Replace(StringTable.ReadString(801528), DictionaryAddIn.Tab2).Replace(StringTable.ReadString(801600), DictionaryAddIn.Space2)

                command.CommandType = CommandType.Text
                command.CommandText = strSQL
                ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards,
                ' but leaves an already open shared connection open.
                command.Connection = DictionaryAddIn.ReportConnection

                da = New SqlDataAdapter(command)
                ' Query and grid-setup failures are shown here with a suffix and their own
                ' caption, and they do not reach the outer handlers.
                Try
                    ' Only ds.Tables(0), the first result set, is loaded into the grid.
                    Dim result As Integer = da.Fill(ds)
                    ' This lets each row carry its own CellStyle, which the loop below sets for
                    ' shading.
                    grid.CreateRowCellStyleDynamically = True


                    ' IGCellStyleDesign2 is a shared style object changed in place. It is set as
                    ' the default column style before FillWithData builds the columns from the
                    ' DataTable.
                    IGCellStyleDesign2.TextAlign = iGContentAlignment.MiddleLeft
                    grid.DefaultCol.CellStyle = IGCellStyleDesign2
                    grid.FillWithData(ds.Tables(0))
                    grid.AutoResizeCols = True
                    grid.GridLines.Mode = iGGridLinesMode.Both

                    grid.ReadOnly = True
                    grid.ImageList = imgList
                    grid.Header.ImageList = imgList
                    grid.SearchAsType.Mode = iGSearchAsTypeMode.Filter
                    ' Columns are hidden by position, so the SELECT list must yield at least 16
                    ' columns in a fixed order. With fewer, Cols(15) or an earlier index throws
                    ' into the inner Catch after some columns are already hidden. Column 3 stays
                    ' readable even though hidden, because it selects each row's icon.
                    grid.Cols(3).Visible = False
                    grid.Cols(4).Visible = False
                    grid.Cols(5).Visible = False
                    grid.Cols(6).Visible = False
                    grid.Cols(7).Visible = False
                    grid.Cols(8).Visible = False
                    grid.Cols(9).Visible = False
                    grid.Cols(10).Visible = False
                    grid.Cols(11).Visible = False
                    grid.Cols(12).Visible = False
                    grid.Cols(13).Visible = False
                    grid.Cols(14).Visible = False
                    grid.Cols(15).Visible = False
                    ' Every row gets the same alignment, then an icon in a named cell, then
                    ' shading. Cells are addressed both by index and by column name, so both must
                    ' match the query's output.
                    For Each rw In grid.Rows
                        rw.Cells(2).ImageAlign = iGContentAlignment.MiddleCenter
                        rw.Cells(0).TextAlign = iGContentAlignment.MiddleLeft
                        rw.Cells(1).TextAlign = iGContentAlignment.MiddleLeft
                        rw.Cells(StringTable.ReadString(813852)).TextAlign = iGContentAlignment.MiddleLeft

                        ' The Select Case compares the hidden column 3 value against string-table
                        ' strings, and any unmatched value falls to Case Else. IndexOfKey returns
                        ' -1 for a key absent from imgList, and that leaves the cell without an
                        ' image.
                        Select Case rw.Cells(3).Value
                            Case StringTable.ReadString(797043)
                                rw.Cells(StringTable.ReadString(806982)).ImageIndex = imgList.Images.IndexOfKey(StringTable.ReadString(9600))
                            Case StringTable.ReadString(16433)
                                rw.Cells(StringTable.ReadString(806982)).ImageIndex = imgList.Images.IndexOfKey(StringTable.ReadString(813893))
                            Case StringTable.ReadString(813914)
                                rw.Cells(StringTable.ReadString(806982)).ImageIndex = imgList.Images.IndexOfKey(StringTable.ReadString(813927))
                            Case StringTable.ReadString(813950)
                                rw.Cells(StringTable.ReadString(806982)).ImageIndex = imgList.Images.IndexOfKey(StringTable.ReadString(9744))
                            Case StringTable.ReadString(813963)
                                rw.Cells(StringTable.ReadString(806982)).ImageIndex = imgList.Images.IndexOfKey(StringTable.ReadString(813976))
                            Case Else
                                rw.Cells(StringTable.ReadString(806982)).ImageIndex = imgList.Images.IndexOfKey(StringTable.ReadString(813999))
                        End Select

                        ' The comparison is on trimmed text. A value of " 1 " keeps the default
                        ' background, while "2" gets ControlLight.
                        If rw.Cells(StringTable.ReadString(814018)).Value.ToString.Trim <> INTCompAreaKey.ToString.Trim Then
                            rw.CellStyle.BackColor = SystemColors.ControlLight
                        End If

                    Next
                    ' The merged layout and column-chooser binding run only after every row is
                    ' styled, so they see the final columns and visibility.
                    ApplyMergedCellLayout(grid)
                    fColumnChooser.SetTargetGrid(grid)
                    grid.Cols(StringTable.ReadString(806997)).AutoWidth()
                    grid.Cols(StringTable.ReadString(806997)).AutoWidth()
                    ' The icon column is autofitted and then widened by 60 pixels beyond its
                    ' fitted width.
                    grid.Cols(StringTable.ReadString(806982)).AutoWidth()
                    grid.Cols(StringTable.ReadString(806982)).Width += 60
                Catch ex As Exception
                    DictionaryAddIn.ShowMessage(ex.Message & StringTable.ReadString(92492), StringTable.ReadString(814039), 0, 0, "", Nothing, StringTable.ReadString(12546))
                End Try

            Catch ex As Exception
                ' This Catch handles failures from composing the SQL that escape the inner block;
                ' it shows the bare message with its own caption.
                Dim errorShown As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(814074), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try
        Catch ex As Exception
            ' This Catch covers the parent lookup, the grid and label lookups, and the early grid
            ' setup. Its message adds ServerName2, Space2 and Tab2 from DictionaryAddIn to the
            ' exception text so the settings in use are visible.
            Dim serverErrorShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(814129) & DictionaryAddIn.ServerName2 & StringTable.ReadString(814228) & DictionaryAddIn.Space2 & StringTable.ReadString(814245) & DictionaryAddIn.Tab2 & StringTable.ReadString(814268) & ex.Message, StringTable.ReadString(801824), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub


End Class
End Namespace
