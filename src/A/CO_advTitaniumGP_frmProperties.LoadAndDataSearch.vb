' Sets up a Dexterity form dialog on load and lets the user search its data grid. Loading binds
' the property grid to the current form and runs the window validation builder, plus the line one
' when no line is set. It then fills a window list, a grouped list of SQL object specifics and two
' elastic-window labels from shared fields such as CO_SQLObjectName and CO_SQLObjectVals, which
' must already be filled. A row-paint handler numbers the grid rows, and both the Enter key and
' the search button run one forward search. A further button prints table and field names from
' Dexterity table-info and field-info functions to debug output.
Imports Microsoft.Dexterity.Bridge

Namespace A
    Partial Public Class CO_advTitaniumGP_frmProperties
        Inherits Microsoft.Dexterity.Shell.DexUIForm

        Private Sub frmProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                Me.CO_dgvFormData.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                Me.CO_dgvFormData.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
                Me.CO_dgvFormData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText

                ' Attached on each load, this handler draws every row's 1-based number in its row
                ' header after the row has painted.
                AddHandler CO_dgvFormData.RowPostPaint, AddressOf CO_dgvFormData_RowPostPaint

                CO_propDynamics.SelectedObject = CO_currForm

                'creates the Window Item for Validation TGP Window ID for returning object Specifics
                CO_CreateWindowTGPValidate()

                ' Only the line validation depends on CO_currLine being unset; the window
                ' validation above runs on every load.
                If CO_currLine Is Nothing Then
                    'creates the Line Item for Validation TGP Line ID for returning object Specifics
                    CO_CreateLineTGPValidate()
                End If


                CO_lstWindows.Items.Clear()

                Dim tempstr As String
                Dim tempwin As Object
                ' The window list is already cleared, so with no form it stays empty. Nothing
                ' after this point runs either, leaving the specs list, both labels and the
                ' selected tab as they were.
                If CO_currForm Is Nothing Then Exit Sub

                ' Keeps the middle segment of each window name. For "A / B / C", InStr gives the
                ' 1-based position 2, so the first Substring leaves "/ B / C". The second takes 3
                ' characters from index 1, giving " B " with its spaces. A name with fewer than
                ' two " / " separators gives Substring a negative length, and the Catch below
                ' reports the error.
                For Each tempwin In CO_currForm.Windows
                    tempstr = tempwin.windowname
                    tempstr = tempstr.Substring(InStr(tempstr, " / "))
                    tempstr = tempstr.Substring(1, InStr(tempstr, " / ") - 1)
                    CO_lstWindows.Items.Add(tempstr)
                Next

                Dim lvitem As ListViewItem
                Dim lvGroup As ListViewGroup
                Dim ix As Integer

                ' ListView.Clear removes columns as well as items, so the two columns are added
                ' again here on every load.
                CO_lstSpecs.Clear()
                lvitem = New ListViewItem

                With CO_lstSpecs.Columns
                    .Add("Property")
                    .Add("Value")
                    .Item(0).Width = (CO_lstSpecs.Width / 2)
                    CO_lstSpecs.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End With

                ' Index 0 of the parallel lists is skipped, so for a count of 3 only entries 1 and
                ' 2 get a group. CO_ElasticName, CO_SQLObjectType and CO_SQLObjectKeys are read at
                ' the same index, so each must hold at least as many entries as CO_SQLObjectName.
                For ix = 0 + 1 To CO_SQLObjectName.Count - 1
                    lvGroup = Nothing
                    lvGroup = New ListViewGroup
                    lvGroup.Header = "(" + ix.ToString.Trim + ") " + CO_ElasticName.Item(ix)
                    CO_lstSpecs.Groups.Add(lvGroup)
                    lvitem = Nothing
                    lvitem = New ListViewItem

                    lvitem.Text = "SQL Name"
                    lvitem.Group = lvGroup
                    lvitem.SubItems.Add(CO_SQLObjectName.Item(ix))

                    CO_lstSpecs.Items.Add(lvitem)
                    lvitem = Nothing
                    lvitem = New ListViewItem

                    lvitem.Text = "Sql Type"
                    lvitem.Group = lvGroup
                    lvitem.SubItems.Add(CO_SQLObjectType.Item(ix))

                    CO_lstSpecs.Items.Add(lvitem)
                    lvitem = Nothing
                    lvitem = New ListViewItem

                    lvitem.Text = "Sql Keys"
                    lvitem.Group = lvGroup
                    lvitem.SubItems.Add(CO_SQLObjectKeys.Item(ix))

                    CO_lstSpecs.Items.Add(lvitem)
                Next

                CO_lblEWKeys.Text = "Elastic Window Keys: " + CO_advTitaniumGP_tgpElasticWindows.CO_GetElasticWindowKeys(CO_WindowTitle)
                CO_lblEWValues.Text = "Elastic Window Values: " + CO_SQLObjectVals.Trim
                ' Tab 2 is chosen for "Window" and tab 3 for "Line"; any other starting point
                ' leaves the selected tab unchanged.
                If CO_StartingPoint = "Window" Then CO_tcProperties.SelectedIndex = 2
                If CO_StartingPoint = "Line" Then CO_tcProperties.SelectedIndex = 3

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error:  " + ex.Message, "Error Message")
            End Try
        End Sub

        Private Sub CO_dgvFormData_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
            ' Because sender is typed Object, RowHeadersDefaultCellStyle is resolved late-bound at
            ' run time. The number uses the header fore color and the row's font, and sits 20
            ' pixels right and 4 down from the row's top-left corner.
            Using b As New SolidBrush(sender.RowHeadersDefaultCellStyle.ForeColor)
                e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4) 'offset from the left side.
            End Using
        End Sub

        Private Sub CO_txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_txtSearch.KeyDown
            If e.KeyCode = Keys.Enter Then CO_DataSearch()
        End Sub

        Private Sub CO_DataSearch()
            Try
                Dim currIx As Integer
                Dim searchFound As Boolean = 0
                Dim currvalue As String = ""
                Dim searchvalue = CO_txtSearch.Text.Trim.ToLower

                currIx = 0
                Try

                    If CO_dgvFormData.Rows.Count = 0 Then
                        currIx = 0
                    Else
                        ' The scan starts one row past the current one, so repeated searches step
                        ' to the next match; from row index 4 it begins at 5. If rows exist but
                        ' none is current, CurrentRow is Nothing and the inner Catch shows the
                        ' exception.
                        currIx = CO_dgvFormData.CurrentRow.Index + 1
                    End If

                    If currIx > CO_dgvFormData.Rows.Count Then currIx = CO_dgvFormData.Rows.Count - 1
                    ' Only grids with more than one row are scanned. The scan does not wrap, so
                    ' when no later row matches, the selection stays where it was.
                    If CO_dgvFormData.Rows.Count > 1 Then
                        Dim dgRow As DataGridViewRow
                        Dim dgColIx As Integer
                        Dim dgCell As DataGridViewCell
                        Dim dgCall As DataGridViewCell
                        For Each dgRow In CO_dgvFormData.Rows
                            If dgRow.Index >= currIx Then
                                ' Only columns 2 and 3 are compared, with both sides trimmed and
                                ' lower-cased, which makes this a case-insensitive substring test.
                                ' Empty search text matches any cell, since InStr then returns its
                                ' start position 1, so the search simply moves to the next row.
                                For dgColIx = 2 To 3
                                    ' A cell whose Value is Nothing is read as empty text.
                                    currvalue = Convert.ToString(dgRow.Cells(dgColIx).Value).Trim.ToLower

                                    If InStr(1, currvalue, LCase(Trim(CO_txtSearch.Text))) > 0 Then
                                        dgCell = dgRow.Cells(dgColIx)
                                        dgCall = dgRow.Cells(0)
                                        ' The matched cell becomes current and its row is scrolled
                                        ' to the top. The flag then ends both loops at the first
                                        ' match.
                                        CO_dgvFormData.CurrentCell = dgCell
                                        CO_dgvFormData.FirstDisplayedScrollingRowIndex = dgCall.RowIndex
                                        currIx = CO_dgvFormData.CurrentRow.Index
                                        searchFound = True
                                    End If
                                    If searchFound = True Then Exit For
                                Next

                            End If
                            If searchFound = True Then Exit For
                        Next

                    End If
                Catch ex As Exception

                    ' Errors inside the search are shown with their full text in a plain message
                    ' box, not through CO_advMessage like the outer handler.
                    Dim choice = MsgBox(ex.ToString, 0)

                End Try

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error:  " + ex.Message, "Error Message")
            End Try
        End Sub

        Private Sub CO_propDynamics_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CO_propDynamics.Validating
            Try
                ' Validating is not cancelled, so the focus can leave the property grid.
                e.Cancel = False
            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error:  " + ex.Message, "Error Message")
            End Try
        End Sub

        Private Sub CO_btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnSearch.Click
            CO_DataSearch()
        End Sub

        Private Sub CO_btnProcessTGPValidateSP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnProcessTGPValidateSP.Click
            'creates the Window Item for Validation TGP Window ID for returning object Specifics
            CO_CreateWindowTGPValidate()
        End Sub

        Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_Button2.Click
            Dim SQLObjectVals As String = ""
            Dim flag As Short
            Try
                ' Each result goes to Debug.Print, which only emits output where the DEBUG
                ' constant is defined. Any exception in this handler is caught and dropped without
                ' a message.
                Debug.Print(CO_advTitaniumGP_TitaniumGP.CO_tnXTableInfoForm.Functions.GetPhysicalName.Invoke(SY_07200.COCHTTL, SY_07200.ICCOTB))
                Debug.Print(CO_advTitaniumGP_TitaniumGP.CO_tnXTableInfoForm.Functions.GetTechnicalName.Invoke(SY_07200.COCHTTL, SY_07200.ICCOTB, SY_07200.ICCOTY, 0, SQLObjectVals))

                Debug.Print(CO_advTitaniumGP_TitaniumGP.CO_tnXTableInfoForm.Functions.GetTechnicalNameForPhysical.Invoke(SY_07200.COCHTTL, SY_07200.ICCOTB, SY_07200.ICCOTY, SQLObjectVals))
                ' The table resource id returned here is the second argument to each field-info
                ' lookup below, for the SY_07204 and SY_07207 fields.
                flag = CO_advTitaniumGP_TitaniumGP.CO_tnXTableInfoForm.Functions.GetTableResId.Invoke(SY_07200.COCHTTL, SY_07200.ICCOTB)

                Debug.Print(CO_advTitaniumGP_TitaniumGP.CO_tnXFieldInfoForm.Functions.GetPhysicalName.Invoke(SY_07204.ICCOCL, flag))
                Debug.Print(CO_advTitaniumGP_TitaniumGP.CO_tnXFieldInfoForm.Functions.GetDisplayName.Invoke(SY_07204.ICCOCL, flag))

                Debug.Print(CO_advTitaniumGP_TitaniumGP.CO_tnXFieldInfoForm.Functions.GetPhysicalName.Invoke(SY_07207.ICCOKC, flag))
                Debug.Print(CO_advTitaniumGP_TitaniumGP.CO_tnXFieldInfoForm.Functions.GetDisplayName.Invoke(SY_07207.ICCOKC, flag))
                SQLObjectVals = SQLObjectVals
            Catch ex As Exception
            End Try
        End Sub

    End Class
End Namespace
