' Builds three kinds of preview controls on the design canvas (a grid field, a text field with a
' lookup box, and a tree field) and handles clicks, drags and property edits on the designer. Each
' builder wires the same three handlers onto a new advPanel and marks the design as changed. It
' then names the panel, sizes and places it, and adds its child controls. Finally it advances the
' shared _nextTop, adds the panel to panelDesigner, shows its properties and enables dragging. Any
' exception makes a builder return Nothing. The child mouse handlers share _isDragging, which
' mouse-down sets and mouse-up or mouse-leave clears.
Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

#Region " Private Data "

#End Region

#Region " Public Methods "

#Region " Control Drawing Routine "

    ''' <summary>
    ''' Builds a panel holding a disabled three-column grid preview with a small button at its left.
    ''' Each argument left at zero (Nothing for an Integer is 0) falls back to a default: full
    ''' designer width, height 105, or the next stacked position.
    ''' </summary>
    Private Function DrawArrowControl(Optional ByVal iLeft As Integer = Nothing, Optional ByVal iTop As Integer = Nothing, _
                                       Optional ByVal iWidth As Integer = Nothing, Optional ByVal iHeight As Integer = Nothing) As daltaDex.advPanel
        Dim aPanel As New daltaDex.advPanel
        Dim arrowGrid As New DataGridView
        Dim calendarButton As New Button
        Dim labelDescription As New Label

        ' Any exception returns Nothing, so callers must check the result. Steps done before the
        ' failure, such as SetChanged and the added handlers, are not undone.
        Try

            'Add the Event Handlers
            AddHandler aPanel.MouseDown, AddressOf ShowHoverBorder
            AddHandler aPanel.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler aPanel.Paint, AddressOf DrawSelectionBorder

            ' The design is flagged as changed and as being edited before any sizing or placement
            ' is attempted.
            SetChanged(True)
            _isEditing = True

            ' advName comes from the argument-less NextControlName, while FieldName comes from the
            ' overload given the control type. FieldName is also what the label shows.
            aPanel.advName = NextControlName()
            aPanel.ControlType = "arrow"
            aPanel.DataType = "String"
            aPanel.MaxLength = 55
            aPanel.FieldName = NextControlName(aPanel.ControlType)

            ' The stacking position is re-read from GetNextControlTop on every build, rather than
            ' trusted from the stored field. It is then advanced by this panel's height at the
            ' end.
            _nextTop = GetNextControlTop()

            'Assign the Size
            If iWidth = 0 Then
                ' With no width given, the panel fills the designer minus 20 and is anchored left
                ' and right so it stretches with the canvas. For example, a 500-wide designer
                ' gives a 480-wide panel.
                aPanel.Width = panelDesigner.Width - 20
                aPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Else
                aPanel.Width = iWidth
            End If
            If iHeight = 0 Then
                aPanel.Height = 105
            Else
                aPanel.Height = iHeight
            End If

            ' Only iLeft decides whether the default stacked position is used. A call with iLeft 0
            ' and iTop 200 still lands at _nextTop with LocationReset True, and its iTop is
            ' ignored.
            If iLeft = 0 Then
                aPanel.LocationReset = True
            Else
                aPanel.LocationReset = False
            End If

            If iLeft = 0 Then
                aPanel.Top = _nextTop
                aPanel.Left = 1
            Else
                aPanel.Top = iTop
                aPanel.Left = iLeft
            End If

            ' Negative coordinates are clamped to 0. A call with iLeft -5 ends at Left 0 but keeps
            ' LocationReset False, because that flag was set from the raw argument.
            If aPanel.Top < 0 Then
                aPanel.Top = 0
            End If
            If aPanel.Left < 0 Then
                aPanel.Left = 0
            End If

            aPanel.BackgroundImage = ImageResources.tab_arrow_right
            aPanel.BackgroundImageLayout = ImageLayout.None

            labelDescription.Text = aPanel.FieldName
            labelDescription.Name = "label"
            labelDescription.Height = 15
            labelDescription.Width = 200
            labelDescription.Left = 10
            aPanel.Controls.Add(labelDescription)

            ' The button occupies 5 to 25, so the grid starts at 25 and is 25 narrower than the
            ' panel to reach its right edge. A 480 panel gives a 455 grid. Top 15 plus height 90
            ' ends exactly at the 105 panel bottom, and the four-side anchor keeps it filling the
            ' panel on resize.
            arrowGrid.Left = 25
            arrowGrid.Top = 15
            arrowGrid.Width = aPanel.Width - 25
            arrowGrid.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            arrowGrid.Height = 90
            arrowGrid.Enabled = False

            ' Three fixed columns are added at widths 50, 80 and 60, 190 in total, regardless of
            ' panel width.
            arrowGrid.Columns.Add("HASH", "HASH")
            Dim intIndex As Integer = arrowGrid.Columns.Add("NAME", "NAME")
            Dim intIndex1 As Integer = arrowGrid.Columns.Add("ADDRESS", "ADDRESS")

            arrowGrid.Columns(0).Width = 50
            arrowGrid.Columns(1).Width = 80
            arrowGrid.Columns(2).Width = 60

            ' Five empty rows are appended. The first four are then set to 15 high so the preview
            ' stays compact with no headers or scroll bars.
            Dim intRows As Integer = arrowGrid.Rows.Add(5)

            arrowGrid.RowHeadersWidth = 18
            arrowGrid.Rows(0).Height = 15
            arrowGrid.Rows(1).Height = 15
            arrowGrid.Rows(2).Height = 15
            arrowGrid.Rows(3).Height = 15

            ' All three builders name their main child "textbox" and their caption "label",
            ' whatever the child's actual control type.
            arrowGrid.Name = "textbox"
            arrowGrid.Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)
            arrowGrid.RowHeadersVisible = False
            arrowGrid.ScrollBars = System.Windows.Forms.ScrollBars.None


            aPanel.Controls.Add(arrowGrid)


            calendarButton.Left = 5
            calendarButton.Top = 15
            calendarButton.Width = 20
            calendarButton.Image = ImageResources.tab_calendar
            calendarButton.BackgroundImage = Nothing
            calendarButton.BackgroundImageLayout = ImageLayout.None
            aPanel.Controls.Add(calendarButton)

            ' Advances the stacking cursor past this panel plus a 5-pixel gap. A cursor of 40 and
            ' height 105 gives 150.
            _nextTop = _nextTop + aPanel.Height + 5

            'Add the Control to the Canvas
            panelDesigner.Controls.Add(aPanel)

            ' The panel is already on the canvas when its properties are shown and dragging is
            ' enabled.
            ShowPropertiesBox(aPanel)

            EnableDrag(aPanel)

            Return aPanel


        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a 25-high single-line panel with a caption, a hidden marker image, a disabled text
    ''' box and a lookup image at its right end. It follows the same zero-means-default sizing and
    ''' placement rules as the grid builder.
    ''' </summary>
    Private Function DrawChecklistControl(Optional ByVal iLeft As Integer = Nothing, Optional ByVal iTop As Integer = Nothing, _
                                           Optional ByVal iWidth As Integer = Nothing, Optional ByVal iHeight As Integer = Nothing) As daltaDex.advPanel
        Dim aPanel As New daltaDex.advPanel
        Dim megaText As New TextBox
        Dim lookupPicture As New PictureBox
        Dim pictureCalendar As New PictureBox
        Dim labelDescription As New Label

        Try

            'Add the Event Handlers
            AddHandler aPanel.MouseDown, AddressOf ShowHoverBorder
            AddHandler aPanel.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler aPanel.Paint, AddressOf DrawSelectionBorder

            SetChanged(True)
            _isEditing = True

            aPanel.advName = NextControlName()
            aPanel.ControlType = "checklist"
            aPanel.FieldName = NextControlName(aPanel.ControlType)
            aPanel.DataType = "String"
            aPanel.MaxLength = 55
            aPanel.DisplayOnly = False

            _nextTop = GetNextControlTop()

            'Assign the Size
            If iWidth = 0 Then
                aPanel.Width = panelDesigner.Width - 20
                aPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Else
                aPanel.Width = iWidth
            End If
            If iHeight = 0 Then
                aPanel.Height = 25
            Else
                aPanel.Height = iHeight
            End If

            If iLeft = 0 Then
                aPanel.LocationReset = True
            Else
                aPanel.LocationReset = False
            End If

            If iLeft = 0 Then
                aPanel.Top = _nextTop
                aPanel.Left = 1
            Else
                aPanel.Top = iTop
                aPanel.Left = iLeft
            End If

            If aPanel.Top < 0 Then
                aPanel.Top = 0
            End If
            If aPanel.Left < 0 Then
                aPanel.Left = 0
            End If

            aPanel.BackgroundImage = ImageResources.tab_arrow_right
            aPanel.BackgroundImageLayout = ImageLayout.None

            ' The caption spans 10 to 80, which is where the text box begins.
            labelDescription.Text = aPanel.FieldName
            labelDescription.Width = 70
            labelDescription.Top = 3
            labelDescription.Left = 10
            labelDescription.Name = "label"


            ' A 9-by-10 marker named "colorcheck" sits at 71, over the caption's last pixels. It
            ' starts hidden and is not shown anywhere in this builder.
            pictureCalendar.Image = ImageResources.tab_arrow_right_red
            pictureCalendar.BackColor = Color.Transparent
            pictureCalendar.Visible = False
            pictureCalendar.Top = 9
            pictureCalendar.Width = 9
            pictureCalendar.Left = 71
            pictureCalendar.Height = 10
            pictureCalendar.AutoSize = False
            pictureCalendar.Name = "colorcheck"

            megaText.Top = 3
            megaText.Left = 80
            ' The text box width leaves room for the 16-wide lookup image. For a 480 panel, the
            ' text box runs 80 to 463 and the image runs 463 to 479. The image is anchored right
            ' so it follows the text box's stretching edge.
            megaText.Width = aPanel.Width - 97
            megaText.Enabled = False
            megaText.Name = "textbox"
            megaText.BorderStyle = BorderStyle.FixedSingle
            megaText.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)

            aPanel.Controls.Add(labelDescription)
            aPanel.Controls.Add(pictureCalendar)
            aPanel.Controls.Add(megaText)

            lookupPicture.Image = ImageResources.Field_Lookup
            ' The lookup height tracks the caption's height, which is never set here and so is the
            ' Label default, minus 3.
            lookupPicture.Height = labelDescription.Height - 3
            lookupPicture.Left = megaText.Left + megaText.Width
            lookupPicture.Anchor = (AnchorStyles.Right)
            lookupPicture.BorderStyle = BorderStyle.FixedSingle
            lookupPicture.Top = 3
            lookupPicture.Width = 16
            lookupPicture.Enabled = False
            aPanel.Controls.Add(lookupPicture)

            _nextTop = _nextTop + aPanel.Height + 5


            megaText.ReadOnly = False

            'Add the Control to the Canvas
            panelDesigner.Controls.Add(aPanel)

            ShowPropertiesBox(aPanel)

            EnableDrag(aPanel)

            Return aPanel


        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a 90-high panel with a caption and a disabled sample tree. It follows the same
    ''' zero-means-default sizing and placement rules as the other builders.
    ''' </summary>
    Private Function DrawTreeControl(Optional ByVal iLeft As Integer = Nothing, Optional ByVal iTop As Integer = Nothing, _
                                     Optional ByVal iWidth As Integer = Nothing, Optional ByVal iHeight As Integer = Nothing) As daltaDex.advPanel
        Dim aPanel As New daltaDex.advPanel
        Dim treeGrid As New TreeView
        Dim adqButton As New Button
        Dim labelDescription As New Label

        Try

            'Add the Event Handlers
            AddHandler aPanel.MouseDown, AddressOf ShowHoverBorder
            AddHandler aPanel.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler aPanel.Paint, AddressOf DrawSelectionBorder

            SetChanged(True)
            _isEditing = True

            aPanel.advName = NextControlName()
            aPanel.ControlType = "tree"
            aPanel.FieldName = NextControlName(aPanel.ControlType)
            aPanel.DataType = "String"
            aPanel.MaxLength = 55
            aPanel.DisplayOnly = False

            _nextTop = GetNextControlTop()

            'Assign the Size
            If iWidth = 0 Then
                aPanel.Width = panelDesigner.Width - 20
                aPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Else
                aPanel.Width = iWidth
            End If
            If iHeight = 0 Then
                aPanel.Height = 90
            Else
                aPanel.Height = iHeight
            End If

            ' Only the tree builder clears SQLScript on the new panel.
            aPanel.SQLScript = ""

            If iLeft = 0 Then
                aPanel.LocationReset = True
            Else
                aPanel.LocationReset = False
            End If

            If iLeft = 0 Then
                aPanel.Top = _nextTop
                aPanel.Left = 1
            Else
                aPanel.Top = iTop
                aPanel.Left = iLeft
            End If

            If aPanel.Top < 0 Then
                aPanel.Top = 0
            End If
            If aPanel.Left < 0 Then
                aPanel.Left = 0
            End If

            aPanel.BackgroundImage = ImageResources.tab_arrow_right
            aPanel.BackgroundImageLayout = ImageLayout.None

            labelDescription.Text = aPanel.FieldName
            labelDescription.Name = "label"
            labelDescription.Height = 15
            ' The caption and tree widths come from panelDesigner.Width, not the panel's width.
            ' With the default panel width (designer minus 20), the tree spans 5 to designer minus
            ' 23, ending 3 pixels short of the panel edge. An explicit iWidth does not change
            ' these two widths.
            labelDescription.Width = panelDesigner.Width - 30
            labelDescription.Left = 10
            aPanel.Controls.Add(labelDescription)

            treeGrid.Left = 5
            treeGrid.Top = 15
            treeGrid.BorderStyle = BorderStyle.None
            treeGrid.Width = panelDesigner.Width - 28

            ' The sample content is a top-level node holding two children, expanded so they show,
            ' followed by a second top-level node.
            treeGrid.Nodes.Add("Node1")

            Dim node2 As TreeNode = treeGrid.Nodes(0).Nodes.Add("Node1\Node2")
            Dim node3 As TreeNode = treeGrid.Nodes(0).Nodes.Add("Node1\Node3")
            treeGrid.Nodes(0).ExpandAll()
            Dim node As TreeNode = treeGrid.Nodes.Add("Test123")

            ' Top 15 plus height 70 ends at 85, leaving 5 pixels below the tree inside the 90-high
            ' panel. The four-side anchor keeps that margin on resize.
            treeGrid.Height = 70
            treeGrid.Enabled = False

            treeGrid.Name = "textbox"
            treeGrid.Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)


            aPanel.Controls.Add(treeGrid)

            _nextTop = _nextTop + aPanel.Height + 5

            'Add the Control to the Canvas
            panelDesigner.Controls.Add(aPanel)

            ShowPropertiesBox(aPanel)

            EnableDrag(aPanel)

            Return aPanel


        Catch ex As Exception
            Return Nothing
        End Try

    End Function

#End Region


#Region " Control Events "

    ''' <summary>
    ''' After any edit in the property grid, the label of the selected grid item (the edited
    ''' property's name) is passed to SaveProperties. The member access on s is late-bound because s
    ''' is typed Object.
    ''' </summary>
    Private Sub CntrlPanel_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles propGrid.PropertyValueChanged

        SaveProperties(CType(s.SelectedGridItem.Label, String))

    End Sub

    Private Sub Tabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabDesigner.Click

    End Sub

    Private Sub tabControlDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlDemo.Click

        Try

            ' Shows the properties of the selected (clicked) tab. With no tabs
            ' this throws, and the error is swallowed.
            Dim myTab As TabPage = tabControlDemo.TabPages(tabControlDemo.SelectedIndex)
            ShowPropertiesTab(myTab)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clicking empty canvas shows the properties of the first tab page. With no tab pages, the
    ''' index throws and the error is silently ignored.
    ''' </summary>
    Private Sub panelDesigner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelDesigner.Click

        Try

            Dim myTab As TabPage = tabControlDemo.TabPages(0)
            ShowPropertiesTab(myTab)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The dropped data is not read. A drop only rearranges the panels when auto-positioning is
    ''' checked, then repaints the canvas, with layout suspended while panels move.
    ''' </summary>
    Private Sub panelDesigner_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelDesigner.DragDrop

        Try

            Me.SuspendLayout()
            If chkAutoPosition.Checked = True Then
                ArrangePanels()
            End If

            panelDesigner.Refresh()
            Me.ResumeLayout()

        Catch ex As Exception
            ' Errors are reported in a gold message box captioned "Panel Drag Drop". The returned
            ' result is not used.
            Dim bolResult As Boolean = DictionaryAddIn.ShowMessage(ex.Message, "Panel Drag Drop", 0, 0, "", Color.Gold, "Tahoma")

        End Try

    End Sub

    ''' <summary>
    ''' File drops and text are accepted as copies. Any other format gets DragDropEffects.None,
    ''' which shows the no-drop cursor and keeps DragDrop from firing for that drag.
    ''' </summary>
    Private Sub panelDesigner_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelDesigner.DragEnter

        Try

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' None of the child mouse handlers below has a Handles clause, so they run only when attached
    ''' with AddHandler. Each mouse-down sets the shared _isDragging flag.
    ''' </summary>
    Private Sub textBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    ''' <summary>
    ''' Mouse-up clears the flag. The check before the reset does nothing, so the result is the same
    ''' whether or not a drag had started.
    ''' </summary>
    Private Sub textBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Try
            If _isDragging = True Then
            End If
            _isDragging = False

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the control also clears the flag, so a press that drifts off the control does not
    ''' stay marked as a drag.
    ''' </summary>
    Private Sub textBox_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = False
    End Sub


    Private Sub datagridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub datagridView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If _isDragging = True Then
            End If

            _isDragging = False

        Catch ex As Exception
        End Try
    End Sub

    Private Sub datagridView_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = False
    End Sub


    Private Sub colorLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub colorLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            If _isDragging = True Then
            End If

            _isDragging = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub colorLabel_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = False
    End Sub


    Private Sub dropdown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub dropdown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If _isDragging = True Then
            End If
            _isDragging = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dropdown_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = False
    End Sub


    ''' <summary>
    ''' The remaining groups follow the same down-sets, up-clears, leave-clears pattern, without the
    ''' Try blocks used above.
    ''' </summary>
    Private Sub defaultDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub defaultDate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _isDragging = True Then
        End If

        _isDragging = False
    End Sub

    Private Sub defaultDate_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = False
    End Sub


    Private Sub adqButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub adqButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _isDragging = True Then
        End If
        _isDragging = False
    End Sub

    Private Sub adqButton_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = False
    End Sub


    Private Sub checkBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    Private Sub checkBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _isDragging = True Then
        End If
        _isDragging = False
    End Sub

    Private Sub checkBox_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = False
    End Sub


    Private Sub label_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _isDragging = True
    End Sub

    ''' <summary>
    ''' Unlike the other groups, the label has no leave handler here, so only mouse-up clears a drag
    ''' begun on it.
    ''' </summary>
    Private Sub label_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _isDragging = True Then
        End If
        _isDragging = False
    End Sub


#End Region

#End Region

End Class
End Namespace
