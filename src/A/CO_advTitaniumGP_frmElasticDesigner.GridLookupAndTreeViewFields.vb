' Builds the grid, lookup and tree field panels for the designer surface, and handles clicks and
' property edits on it. Each Add function creates a panel and wires the shared mouse and paint
' handlers. It then names, sizes and places the panel, fills it with a "Name" label, a "txt"
' control and sample content, adds it to CO_panelDesigner, shows it in the property editor and
' makes it draggable. Auto-placed panels stack downward through the shared CO_iLastTop, which
' every Add call advances. Property edits are saved by control name, and clicks on the tab control
' or the empty designer show tab page properties.
Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns a grid panel already added to the designer, selected in the property editor and
    ''' draggable. Zero in iLeft, iTop, iWidth or iHeight means the default for
    ''' each. When iLeft is zero the panel is stacked at the cursor and iTop is ignored.
    ''' </summary>
    Private Function CO_AddGrid(Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0, Optional ByVal iHeight As Integer = 0) As daltaDex.advPanel


        ' Catch followed by a bare Throw rethrows any exception unchanged, so failures reach the
        ' caller as if there were no Try; the same pattern closes every method here.
        Try

            Dim pnlAdvPanelGrid As New daltaDex.advPanel
            Dim dgAdvGridGrid = New System.Windows.Forms.DataGridView
            Dim cmdDropDown As System.Windows.Forms.Button
            cmdDropDown = New System.Windows.Forms.Button
            Dim lblName As System.Windows.Forms.Label
            lblName = New System.Windows.Forms.Label


            ' All three panel kinds share these border and paint handlers, so dragging and drawing
            ' behave the same for each.
            AddHandler pnlAdvPanelGrid.MouseDown, AddressOf CO_aPanelBorderDown
            AddHandler pnlAdvPanelGrid.MouseUp, AddressOf CO_aPanelBorderUp
            AddHandler pnlAdvPanelGrid.Paint, AddressOf CO_aPanelPaint
            ' advName is generated with no argument before ControlType is set, while FieldName is
            ' generated from ControlType, so the type must be assigned before the field name is
            ' taken.
            pnlAdvPanelGrid.advName = CO_GetNewPanelName()
            pnlAdvPanelGrid.ControlType = daltaDex.advPanel.emControlType.emDropdown
            pnlAdvPanelGrid.DataType = daltaDex.advPanel.emDataType.emFIELDSTRING
            pnlAdvPanelGrid.MaxLength = 30
            pnlAdvPanelGrid.FieldName = CO_GetNewPanelName(pnlAdvPanelGrid.ControlType)


            If iWidth = 0 Then
                ' Default width fills the designer less 10 pixels; e.g. a 600-wide designer gives
                ' a 590-wide panel and, below, a 580-wide grid.
                pnlAdvPanelGrid.Width = CO_panelDesigner.Width - 10

            Else
                pnlAdvPanelGrid.Width = iWidth
            End If

            If iHeight = 0 Then
                pnlAdvPanelGrid.Height = 35
            Else

                pnlAdvPanelGrid.Height = iHeight
            End If


            ' Auto-placed panels get LocationReset 1 and positioned panels get 0, so the flag
            ' follows iLeft alone, not iTop.
            If iLeft = 0 Then
                pnlAdvPanelGrid.LocationReset = 1
            Else
                pnlAdvPanelGrid.LocationReset = 0


            End If

            ' Auto placement uses the running CO_iLastTop and a fixed 10-pixel left column;
            ' explicit placement takes iTop exactly as given, including zero.
            If iLeft = 0 Then
                pnlAdvPanelGrid.Top = CO_iLastTop
                pnlAdvPanelGrid.Left = 10
            Else
                pnlAdvPanelGrid.Top = iTop
                pnlAdvPanelGrid.Left = iLeft

            End If

            ' Negative coordinates, from a passed iTop or iLeft or a negative CO_iLastTop, are
            ' clamped to 0 so the panel starts inside the designer's top-left corner.
            If pnlAdvPanelGrid.Top < 0 Then
                pnlAdvPanelGrid.Top = 0
            End If
            If pnlAdvPanelGrid.Left < 0 Then
                pnlAdvPanelGrid.Left = 0
            End If
            pnlAdvPanelGrid.BackgroundImage = CO_advTitaniumGP_My_Resources_Resources.tab_arrow_right


            pnlAdvPanelGrid.BackgroundImageLayout = ImageLayout.None

            ' The label shows the generated field name at the panel's top-left; the names "Name"
            ' for the label and "txt" for the data control are used in all three panel kinds.
            lblName.Text = pnlAdvPanelGrid.FieldName
            lblName.Name = "Name"
            lblName.Height = 20
            lblName.Width = 200
            lblName.Left = 5

            pnlAdvPanelGrid.Controls.Add(lblName)

            dgAdvGridGrid.Left = 5
            ' Top 25 places the grid just below the 20-high label.
            dgAdvGridGrid.Top = 25
            dgAdvGridGrid.Width = pnlAdvPanelGrid.Width - 10
            dgAdvGridGrid.Font = New Drawing.Font("Tahoma", 9, System.Drawing.FontStyle.Regular)
            dgAdvGridGrid.Height = 0
            dgAdvGridGrid.Enabled = 1

            Dim objCol1 As Integer
            ' Three placeholder columns total 150 + 350 + 200 = 700 pixels, so with
            ' ScrollBars.Both a horizontal bar appears whenever the grid is narrower than that.
            objCol1 = dgAdvGridGrid.Columns.Add("Ph. Number", "Ph. Number")

            dgAdvGridGrid.Columns.Add("Description", "Description")
            Dim objCol2 As Integer
            objCol2 = dgAdvGridGrid.Columns.Add("Column1", "Column1")
            dgAdvGridGrid.Columns(0).Width = 150
            dgAdvGridGrid.Columns(1).Width = 350
            dgAdvGridGrid.Columns(2).Width = 200

            Dim objRow1 As Integer
            ' Four sample rows follow, with heights 20, 146, 114 and 34, 314 pixels in all.
            objRow1 = dgAdvGridGrid.Rows.Add(4)
            dgAdvGridGrid.RowHeadersWidth = 25
            dgAdvGridGrid.Rows(0).Height = 20
            dgAdvGridGrid.Rows(1).Height = 146
            dgAdvGridGrid.Rows(2).Height = 114
            dgAdvGridGrid.Rows(3).Height = 34


            dgAdvGridGrid.Name = "txt"
            dgAdvGridGrid.Anchor = AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top
            dgAdvGridGrid.RowHeadersVisible = True
            dgAdvGridGrid.ScrollBars = ScrollBars.Both

            pnlAdvPanelGrid.Controls.Add(dgAdvGridGrid)
            ' The 25-wide button sits at x 210, just right of the label, which spans x 5 to 205.
            cmdDropDown.Left = 210
            cmdDropDown.Top = 0
            cmdDropDown.Width = 25
            cmdDropDown.Image = CO_advTitaniumGP_My_Resources_Resources.tab_calendar
            pnlAdvPanelGrid.Controls.Add(cmdDropDown)
            ' Advances the stacking cursor by the panel height plus a 15-pixel gap even when iLeft
            ' placed the panel explicitly; e.g. from 40, a default 35-high grid moves it to 90.
            CO_iLastTop = CO_iLastTop + pnlAdvPanelGrid.Height + 15

            ' The panel joins the designer before it is shown in the property editor and made
            ' draggable.
            CO_panelDesigner.Controls.Add(pnlAdvPanelGrid)
            ShowPropertiesBox(pnlAdvPanelGrid)
            CO_MakeDraggable(pnlAdvPanelGrid)
            Return pnlAdvPanelGrid

        Catch
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Lookup panel with the same iLeft, iTop, iWidth, iHeight rules as the grid. It defaults to a 10-character
    ''' custom field that can be edited.
    ''' </summary>
    Private Function CO_AddLookup(Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0, Optional ByVal iHeight As Integer = 0) As daltaDex.advPanel


        Try

            Dim pnlAdvPanelDropDown As New daltaDex.advPanel
            Dim txtAdvTextBoxDown As New TextBox
            Dim picAdvPictureLookup As New PictureBox
            Dim lblName As New Label


            AddHandler pnlAdvPanelDropDown.MouseDown, AddressOf CO_aPanelBorderDown
            AddHandler pnlAdvPanelDropDown.MouseUp, AddressOf CO_aPanelBorderUp
            AddHandler pnlAdvPanelDropDown.Paint, AddressOf CO_aPanelPaint
            pnlAdvPanelDropDown.advName = CO_GetNewPanelName()
            pnlAdvPanelDropDown.ControlType = daltaDex.advPanel.emControlType.emLookup
            ' FieldName is taken after ControlType here too, so it is generated for the lookup
            ' type.
            pnlAdvPanelDropDown.FieldName = CO_GetNewPanelName(pnlAdvPanelDropDown.ControlType)
            pnlAdvPanelDropDown.DataType = daltaDex.advPanel.emDataType.emFIELDCUSTOM1
            pnlAdvPanelDropDown.MaxLength = 10
            ' DisplayOnly 0 here and ReadOnly 0 later leave the lookup's text box editable, unlike
            ' the display-only tree.
            pnlAdvPanelDropDown.DisplayOnly = 0


            If iWidth = 0 Then
                pnlAdvPanelDropDown.Width = CO_panelDesigner.Width - 10

            Else
                pnlAdvPanelDropDown.Width = iWidth
            End If

            If iHeight = 0 Then
                pnlAdvPanelDropDown.Height = 35
            Else

                pnlAdvPanelDropDown.Height = iHeight
            End If


            If iLeft = 0 Then
                pnlAdvPanelDropDown.LocationReset = 1
            Else
                pnlAdvPanelDropDown.LocationReset = 0


            End If

            If iLeft = 0 Then
                pnlAdvPanelDropDown.Top = CO_iLastTop
                pnlAdvPanelDropDown.Left = 10
            Else
                pnlAdvPanelDropDown.Top = iTop
                pnlAdvPanelDropDown.Left = iLeft

            End If

            If pnlAdvPanelDropDown.Top < 0 Then
                pnlAdvPanelDropDown.Top = 0
            End If
            If pnlAdvPanelDropDown.Left < 0 Then
                pnlAdvPanelDropDown.Left = 0
            End If
            pnlAdvPanelDropDown.BackgroundImage = CO_advTitaniumGP_My_Resources_Resources.tab_arrow_right

            pnlAdvPanelDropDown.BackgroundImageLayout = ImageLayout.None
            lblName.Text = pnlAdvPanelDropDown.FieldName
            lblName.Width = 200
            lblName.Top = 0
            lblName.Left = 5
            lblName.Name = "Name"
            pnlAdvPanelDropDown.Controls.Add(lblName)

            txtAdvTextBoxDown.Left = 5
            ' The text box spans the panel width less 10, and its anchors make it stretch when the
            ' panel is resized.
            txtAdvTextBoxDown.Width = pnlAdvPanelDropDown.Width - 10
            txtAdvTextBoxDown.Enabled = True
            txtAdvTextBoxDown.Name = "txt"
            txtAdvTextBoxDown.Anchor = AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top

            pnlAdvPanelDropDown.Controls.Add(txtAdvTextBoxDown)

            picAdvPictureLookup.Image = CO_advTitaniumGP_My_Resources_Resources.Field_Lookup
            ' The icon is one pixel shorter than the label it sits beside.
            picAdvPictureLookup.Height = lblName.Height - 1
            ' The lookup icon starts at the text box's right edge, x = 5 + (panel width - 10);
            ' e.g. 395 in a 400-wide panel.
            picAdvPictureLookup.Left = txtAdvTextBoxDown.Left + txtAdvTextBoxDown.Width
            picAdvPictureLookup.BorderStyle = BorderStyle.None
            picAdvPictureLookup.Top = 0
            picAdvPictureLookup.Width = 20
            picAdvPictureLookup.Enabled = 1

            pnlAdvPanelDropDown.Controls.Add(picAdvPictureLookup)

            ' E.g. from 90, a default 35-high lookup moves the stacking cursor to 140.
            CO_iLastTop = CO_iLastTop + pnlAdvPanelDropDown.Height + 15
            txtAdvTextBoxDown.ReadOnly = 0
            CO_panelDesigner.Controls.Add(pnlAdvPanelDropDown)
            ShowPropertiesBox(pnlAdvPanelDropDown)
            CO_MakeDraggable(pnlAdvPanelDropDown)
            Return pnlAdvPanelDropDown

        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Tree panel with the same iLeft, iTop, iWidth, iHeight rules. It defaults to height 100 and a 15-character
    ''' display-only string field. Its default width leaves a 13-pixel margin instead of 10.
    ''' </summary>
    Private Function CO_AddTreeView(Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0, Optional ByVal iHeight As Integer = 0) As daltaDex.advPanel


        Try

            Dim pnlAdvPanelTree As New daltaDex.advPanel
            Dim trvAdvTreeView = New System.Windows.Forms.TreeView
            Dim cmdTreeDefault As System.Windows.Forms.Button
            cmdTreeDefault = New System.Windows.Forms.Button

            Dim lblName As New Label

            AddHandler pnlAdvPanelTree.MouseDown, AddressOf CO_aPanelBorderDown
            AddHandler pnlAdvPanelTree.MouseUp, AddressOf CO_aPanelBorderUp
            AddHandler pnlAdvPanelTree.Paint, AddressOf CO_aPanelPaint
            pnlAdvPanelTree.advName = CO_GetNewPanelName()
            pnlAdvPanelTree.ControlType = daltaDex.advPanel.emControlType.emTree
            pnlAdvPanelTree.FieldName = CO_GetNewPanelName(pnlAdvPanelTree.ControlType)
            pnlAdvPanelTree.DataType = daltaDex.advPanel.emDataType.emFIELDSTRING
            pnlAdvPanelTree.MaxLength = 15
            pnlAdvPanelTree.DisplayOnly = 1


            If iWidth = 0 Then
                pnlAdvPanelTree.Width = CO_panelDesigner.Width - 13

            Else
                pnlAdvPanelTree.Width = iWidth
            End If

            If iHeight = 0 Then
                pnlAdvPanelTree.Height = 100
            Else

                pnlAdvPanelTree.Height = iHeight
            End If
            ' SQLScript starts empty, so a new tree carries no query.
            pnlAdvPanelTree.SQLScript = ""


            If iLeft = 0 Then
                pnlAdvPanelTree.LocationReset = 1
            Else
                pnlAdvPanelTree.LocationReset = 0


            End If

            If iLeft = 0 Then
                pnlAdvPanelTree.Top = CO_iLastTop
                pnlAdvPanelTree.Left = 10
            Else
                pnlAdvPanelTree.Top = iTop
                pnlAdvPanelTree.Left = iLeft

            End If

            If pnlAdvPanelTree.Top < 0 Then
                pnlAdvPanelTree.Top = 0
            End If
            If pnlAdvPanelTree.Left < 0 Then
                pnlAdvPanelTree.Left = 0
            End If
            pnlAdvPanelTree.BackgroundImage = CO_advTitaniumGP_My_Resources_Resources.tab_arrow_right


            pnlAdvPanelTree.BackgroundImageLayout = ImageLayout.None


            lblName.Text = pnlAdvPanelTree.FieldName
            lblName.Name = "Name"
            lblName.Height = 20
            ' The label and tree widths come from the designer width, not the panel width, so a
            ' custom iWidth does not resize them.
            lblName.Width = CO_panelDesigner.Width - 10
            lblName.Left = 5

            pnlAdvPanelTree.Controls.Add(lblName)

            trvAdvTreeView.Left = 5
            trvAdvTreeView.Top = 25
            trvAdvTreeView.BorderStyle = BorderStyle.None
            trvAdvTreeView.Width = CO_panelDesigner.Width - 20


            ' Sample content is Routine 1 with children T1 and T2, shown expanded, then an empty
            ' Routine 2.
            Dim node As System.Windows.Forms.TreeNode = trvAdvTreeView.Nodes.Add("Routine 1")
            trvAdvTreeView.Nodes(0).Nodes.Add("T1")
            trvAdvTreeView.Nodes(0).Nodes.Add("T2")
            trvAdvTreeView.Nodes(0).ExpandAll()
            Dim node1 As System.Windows.Forms.TreeNode = trvAdvTreeView.Nodes.Add("Routine 2")

            ' Height 75 from top 25 ends the tree at 100, the bottom edge of a default-height
            ' panel.
            trvAdvTreeView.Height = 75
            trvAdvTreeView.Enabled = 1
            trvAdvTreeView.Name = "txt"
            trvAdvTreeView.Anchor = AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top

            pnlAdvPanelTree.Controls.Add(trvAdvTreeView)
            ' A default 100-high tree advances the stacking cursor by 115; e.g. from 140 to 255.
            CO_iLastTop = CO_iLastTop + pnlAdvPanelTree.Height + 15
            CO_panelDesigner.Controls.Add(pnlAdvPanelTree)
            ShowPropertiesBox(pnlAdvPanelTree)
            CO_MakeDraggable(pnlAdvPanelTree)
            Return pnlAdvPanelTree

        Catch
            Throw
        End Try
    End Function




    Private Sub CO_propGrid_PropertyValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles CO_propGrid.PropertyValueChanged
        Try
            ' sender is the property grid, and SelectedObject.ControlName is resolved by late
            ' binding at run time, so a selected object without ControlName raises an error that
            ' the Catch rethrows.
            SaveProperties(CStr(sender.SelectedObject.ControlName))
        Catch
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Clicks on the designer tab take no action; the empty Try only rethrows.
    ''' </summary>
    Private Sub CO_tabDesigner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tabDesigner.Click
        Try


        Catch
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Clicking the tab control shows the properties of the selected (clicked) page.
    ''' </summary>
    Private Sub CO_tabControlDemo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tabControlDemo.Click
        Try

            Dim iSelectedTabPage As TabPage
            ' The inner Catch discards any exception from reading the tab or showing its
            ' properties, so a failure leaves the property editor as it was.
            Try
                iSelectedTabPage = CO_tabControlDemo.SelectedTab
                ShowPropertiesTab(iSelectedTabPage)
            Catch ex As Exception
            End Try
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the empty designer surface always shows the properties of the second tab page,
    ''' index 1, whatever page is selected.
    ''' </summary>
    Private Sub CO_panelDesigner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_panelDesigner.Click
        Try

            Dim iSelectedTabPage As TabPage
            Try
                ' With fewer than two pages this index throws, and the inner Catch discards the
                ' error so the click does nothing.
                iSelectedTabPage = CO_tabControlDemo.TabPages(1)
                ShowPropertiesTab(iSelectedTabPage)
            Catch ex As Exception
            End Try
        Catch
            Throw
        End Try
    End Sub
End Class
End Namespace
