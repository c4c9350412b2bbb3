' Manages the designer surface panelDesigner: toolbox buttons add field panels, the panels get
' names with sequential numeric suffixes, the user can drag them, they can be restacked into a
' single column, and the surface can be wiped. Panels count only when their runtime type is
' exactly advPanel. BeginDrag, ContinueDrag and EndDrag share drag state through each panel's Tag,
' which holds a DragOffset while a drag is under way. The fields _nextTop and _elementName hold
' the next stacking position and the name most recently generated or selected.
Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------------------------
    Private Sub ApplyRequiredStyle(ByVal panel As daltaDex.advPanel)
        ' The panel must contain children keyed "lblCtlName" and "pb_Required". A required field
        ' gets a bold caption and a visible marker brought to the front, and any other field gets
        ' a regular caption with the marker hidden and sent back.
        If panel.Required Then
            ' Builds the new Font from the current one, so the family and size stay the same and
            ' only the style changes.
            panel.Controls("lblCtlName").Font = New System.Drawing.Font(panel.Controls("lblCtlName").Font, Drawing.FontStyle.Bold)
            panel.Controls("pb_Required").Visible = True
            panel.Controls("pb_Required").BringToFront()
        Else
            panel.Controls("lblCtlName").Font = New System.Drawing.Font(panel.Controls("lblCtlName").Font, Drawing.FontStyle.Regular)
            panel.Controls("pb_Required").Visible = False
            panel.Controls("pb_Required").SendToBack()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ShowControlName(ByVal panel As daltaDex.advPanel)
        ' Shows the text as "field - control type - data type". Each part is trimmed, so none of
        ' the three may be Nothing.
        cmbControlName.Text = panel.FieldName.Trim & " - " & panel.ControlType.Trim & " - " & panel.DataType.Trim
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ArrangePanels()
        ' Reads every panel's name and Top into a table and sorts it by Top. It then restacks the
        ' panels at Left 1 from y=10 with 5-pixel gaps, keeping their top-to-bottom order. Any
        ' exception is swallowed and the layout is left as far as it got.
        Try
            Call SetChanged(True)

            _isEditing = True

            Dim sortTable As New DataTable

            ' Top is typed Int32 so the view sorts numerically; as strings, "100" would sort
            ' before "20".
            sortTable.Columns.Add("Name", Type.GetType("System.String"))
            sortTable.Columns.Add("Top", Type.GetType("System.Int32"))

            For i = 0 To panelDesigner.Controls.Count - 1
                ' This is an exact type comparison, so classes derived from advPanel are not
                ' arranged.
                If (panelDesigner.Controls(i).GetType Is GetType(daltaDex.advPanel)) Then
                    Dim panel As daltaDex.advPanel = CType(panelDesigner.Controls(i), daltaDex.advPanel)
                    ' Marks each panel as auto-positioned; ContinueDrag clears this flag when a
                    ' panel is moved by hand.
                    panel.LocationReset = True

                    Dim rowTable As DataRow = sortTable.NewRow
                    rowTable.Item("Name") = panel.advName
                    rowTable.Item("Top") = panel.Top
                    sortTable.Rows.Add(rowTable)
                End If
            Next

            sortTable.DefaultView.Sort = "Top"

            ' Example: panels of heights 30 and 50 land at Top 10 and 45 (10+30+5), and _nextTop
            ' ends at 100.
            _nextTop = 10

            For Each rowView As DataRowView In sortTable.DefaultView
                For Each ctl In panelDesigner.Controls
                    If (ctl.GetType Is GetType(daltaDex.advPanel)) Then
                        Dim panel As daltaDex.advPanel = CType(ctl, daltaDex.advPanel)

                        ' The panel is matched by advName, and Exit For stops at the first control
                        ' with that name.
                        If panel.advName = rowView.Item("Name") Then
                            panel.Top = _nextTop
                            panel.Left = 1
                            _nextTop = _nextTop + panel.Height + 5
                            Exit For
                        End If
                    End If
                Next
            Next

            panelDesigner.Refresh()

        Catch ex As Exception

        End Try
    End Sub
    '----------------------------------------------------------------------
    Private Function NextControlName() As String
        ' Finds the highest number in the last four characters of every panel name and returns
        ' "adv_" plus the next number. Val gives 0 for a non-numeric tail, so adv_0007 and
        ' adv_0012 yield adv_0013. The result is also stored in _elementName, and an empty string
        ' is returned on error.
        Try
            Dim maxNumber As Integer = 0
            For Each ctl In panelDesigner.Controls
                If (ctl.GetType Is GetType(daltaDex.advPanel)) Then
                    Dim panel As daltaDex.advPanel = CType(ctl, daltaDex.advPanel)

                    If Val(Strings.Right(panel.advName, 4)) > maxNumber Then maxNumber = Val(Strings.Right(panel.advName, 4))
                End If
            Next
            ' Str puts a leading space before positive numbers and Trim removes it. Right(…,4)
            ' pads 13 to "0013"; past four digits only the last four are kept.
            Dim newName As String = "adv_" & Strings.Right("0000" & Trim(Str(maxNumber + 1)), 4)
            _elementName = newName
            Return newName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Looks only at panels whose ControlType equals the argument and reads the two-digit tail of
    ''' their FieldName, or of their advName when FieldName is Nothing. It then prefixes the next
    ''' number with a short code for four known types; any other type string is used as the prefix
    ''' unchanged.
    ''' </summary>
    Private Function NextControlName(ByVal controlType As String) As String
        Try
            Dim maxNumber As Integer = 0
            Dim lastName As String = ""
            For Each ctl In panelDesigner.Controls
                If (ctl.GetType Is GetType(daltaDex.advPanel)) Then
                    Dim panel As daltaDex.advPanel = CType(ctl, daltaDex.advPanel)

                    If panel.ControlType = controlType Then
                        ' If the advName is blank, lastName keeps the value from the previous
                        ' matching panel, so that panel's number is counted again.
                        If panel.FieldName Is Nothing Then
                            If panel.advName.Trim <> "" Then lastName = panel.advName
                        Else
                            lastName = panel.FieldName
                        End If

                        ' Only the last two characters are read: "txt12" gives 12, while "txt100"
                        ' gives "00", which is 0.
                        If Val(Strings.Right(lastName, 2)) > maxNumber Then maxNumber = Val(Strings.Right(lastName, 2))
                    End If
                End If
            Next

            If controlType = "ComboBox" Then controlType = "cmb"
            If controlType = "TextBox" Then controlType = "txt"
            If controlType = "Label" Then controlType = "lbl"
            If controlType = "NumericBox" Then controlType = "num"

            Dim newName As String
            ' Example: a maximum of 5 gives "txt06". A maximum of 99 takes the three-digit branch,
            ' where "00100" trimmed to 3 gives "txt100". A maximum of 98 stays two-digit and gives
            ' "txt99".
            If maxNumber > 98 Then newName = controlType & Strings.Right("00" & Trim(Str(maxNumber + 1)), 3) Else newName = controlType & Strings.Right("0" & Trim(Str(maxNumber + 1)), 2)
            _elementName = newName
            Return newName
        Catch ex As Exception
            Return ""
        End Try
    End Function
    '-------------------------------------------------------------------------------------------------------------
    Private Function FindPanelByName(ByVal panelName As String) As daltaDex.advPanel
        ' The match ignores case and surrounding spaces. When several panels match, the last one
        ' in Controls is returned; when none match, Nothing is returned.
        Dim foundPanel As daltaDex.advPanel = Nothing

        For Each ctl In panelDesigner.Controls
            If (ctl.GetType Is GetType(daltaDex.advPanel)) Then
                Dim panel As daltaDex.advPanel = CType(ctl, daltaDex.advPanel)
                If panel.advName.ToString.ToUpper.Trim = panelName.ToString.ToUpper.Trim Then foundPanel = panel
            End If
        Next

        Return foundPanel
    End Function
    '-------------------------------------------------------------------------------------------------------------
    Private Sub PickBackgroundImage(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBKImage.Click
        Dim pictureBox As New PictureBox
        Dim openDialog As New System.Windows.Forms.OpenFileDialog()
        openDialog.Filter = "JPG(*.JPG;*.JPEG)|*.JPG;*.JPEG|All Files(*.*)|*.*"
        ' FilterIndex is 1-based, so 2 preselects "All Files".
        openDialog.FilterIndex = 2
        openDialog.RestoreDirectory = True
        If openDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' Any failure to load the chosen file as an image is caught below and shown in a
                ' message instead of changing the background.
                Dim backgroundBitmap As New Bitmap(openDialog.FileName)
                tabDesigner.BackgroundImage = CType(backgroundBitmap, Image)
            Catch ex As Exception
                DictionaryAddIn.ShowMessage("Error: " & ex.Message, "Invalid Image File", 0, 0, "", Color.Gold, StringTable.ReadString(12546))
            End Try
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ShowHoverBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' sender is late-bound, so any control with a BorderStyle property works here.
        sender.BorderStyle = BorderStyle.FixedSingle
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub DrawSelectionBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics

        ' Draws a dashed gray outline using the sender's Bounds rectangle on the Graphics being
        ' painted.
        System.Windows.Forms.ControlPaint.DrawBorder(g,
            CType(sender.Bounds, System.Drawing.Rectangle), Color.Gray,
            ButtonBorderStyle.Dashed)
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub HandlePanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Suspends layout of tabControlDemo. For an advPanel it refreshes the name list and
        ' records the panel as the current element, then removes the hover border and shows the
        ' properties box. A right-click also opens a Delete/Cancel menu. The Finally block resumes
        ' layout even when a step throws.
        Try
            tabControlDemo.SuspendLayout()

            If (sender.GetType Is GetType(daltaDex.advPanel)) Then
                Dim panel As daltaDex.advPanel = CType(sender, daltaDex.advPanel)

                RefreshControlNames(panel.FieldName)
                _elementName = panel.advName
            End If

            sender.BorderStyle = BorderStyle.None

            ShowPropertiesBox(sender)

            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim contextMenu As New System.Windows.Forms.ContextMenuStrip
                ' Disposal is posted through BeginInvoke so the strip is not disposed while its
                ' own Closed event is still running.
                AddHandler contextMenu.Closed, Sub(s, ev) Me.BeginInvoke(New MethodInvoker(AddressOf contextMenu.Dispose))
                Dim menuItem As ToolStripItem = contextMenu.Items.Add("Delete")
                menuItem.Tag = 1
                AddHandler menuItem.Click, AddressOf DeleteControl
                ' Cancel has no handler; choosing it simply closes the menu, which is then
                ' disposed as above.
                contextMenu.Items.Add("Cancel").Tag = 2

                contextMenu.Show(CType(sender, Control), e.Location)
            End If
        Catch ex As Exception
        Finally
            tabControlDemo.ResumeLayout()
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub EnableDrag(ByVal panel As daltaDex.advPanel)
        ' Each call creates a new PanelDragger that holds the form and the panel and receives the
        ' panel's three mouse events. Calling it twice on the same panel attaches two sets of
        ' handlers.
        Dim dragger As New PanelDragger
        dragger.Owner = Me
        dragger.Panel = panel
        AddHandler dragger.Panel.MouseDown, AddressOf dragger.HandleMouseDown
        AddHandler dragger.Panel.MouseMove, AddressOf dragger.HandleMouseMove
        AddHandler dragger.Panel.MouseUp, AddressOf dragger.HandleMouseUp
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub BeginDrag(ByVal panel As daltaDex.advPanel)
        ' Records the screen mouse position and the panel location at the start of the drag; this
        ' overwrites whatever the Tag held before.
        panel.Tag = New DragOffset(Control.MousePosition, panel.Location)

        SetChanged(True)
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ContinueDrag(ByVal panel As daltaDex.advPanel)
        Try
            ' A Tag of Nothing or of any other type means no drag is under way, and the move is
            ' ignored.
            If Not (panel.Tag Is Nothing) Then
                If (Not TypeOf (panel.Tag) Is DragOffset) Then Return

                panel.BringToFront()
                ' The DragOffset computes the new location from the current screen mouse position.
                Dim newLocation As Point = CType(panel.Tag, DragOffset).ComputeNewLocation(Control.MousePosition)

                Dim clientArea As Rectangle = Me.ClientRectangle
                ' The panel moves only if its whole rectangle at the new spot fits inside the
                ' form's client rectangle; otherwise it stays at the last accepted position.
                If (clientArea.Contains(New Rectangle(newLocation, panel.Size))) Then
                    panel.Location = newLocation
                    panel.LocationReset = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub EndDrag(ByVal panel As daltaDex.advPanel)
        ' Clearing Tag ends the drag so later mouse moves do nothing. With auto-position checked,
        ' the panels are then restacked.
        panel.Tag = Nothing

        If chkAutoPosition.Checked = True Then
            ArrangePanels()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub AddControlType01(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_TextBox.Click
        ' Each toolbox button adds its field type with all-zero arguments, and the returned panel
        ' is not used further.
        Dim newPanel As daltaDex.advPanel = AddTextField(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType02(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_NumericBox.Click
        Dim newPanel As daltaDex.advPanel = AddNumericField(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType03(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_CheckBox.Click
        Dim newPanel As daltaDex.advPanel = AddCheckField(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType04(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_Picture.Click
        AddFileField(0, 0, 0, 0, StringTable.ReadString(12546))
    End Sub
    Private Sub AddControlType05(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_ComboBox.Click
        CreateComboField(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType06(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_Comments.Click
        Dim newPanel As daltaDex.advPanel = CreateMemoField(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType07(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_Label.Click
        Dim newPanel As daltaDex.advPanel = CreateLabelField(0, 0, 0, 0)
    End Sub

    Private Sub AddControlType08(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_Date.Click
        Dim newPanel As daltaDex.advPanel = CreateDateField(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType09(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_Files.Click
        Dim newPanel As daltaDex.advPanel = CreateFileField(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType10(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_Grid.Click
        Dim newPanel As daltaDex.advPanel = DrawArrowControl(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType11(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_Lookup.Click
        Dim newPanel As daltaDex.advPanel = DrawChecklistControl(0, 0, 0, 0)
    End Sub
    Private Sub AddControlType12(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_D_TreeView.Click
        Dim newPanel As daltaDex.advPanel = DrawTreeControl(0, 0, 0, 0)
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ReArrangePanels(ByVal sender As Object, ByVal e As System.EventArgs)
        ArrangePanels()
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ConfirmClearDesign(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Button2 makes "No" the default, so pressing Enter does not erase the design.
        If System.Windows.Forms.MessageBox.Show("Erase all controls currently positioned on this designer screen?", "Continue?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = MsgBoxResult.Yes Then
            Try
                ClearElasticWindow()

                ' The name list is refreshed with an empty field name after the surface is
                ' emptied.
                RefreshControlNames("")
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, "Designer Status", 0, 0, "", Color.Red, StringTable.ReadString(12546))
            End Try
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ClearElasticWindow()
        Try
            ' Blanks and hides all six preview check boxes.
            CheckBox1.Text = "" : CheckBox1.Visible = False
            CheckBox2.Text = "" : CheckBox2.Visible = False
            CheckBox3.Text = "" : CheckBox3.Visible = False
            CheckBox4.Text = "" : CheckBox4.Visible = False
            CheckBox5.Text = "" : CheckBox5.Visible = False
            CheckBox6.Text = "" : CheckBox6.Visible = False

            tabControlDemo.TabPages(0).Text = "TabPage"
            ' Clearing resets the changed flag, so an empty design is treated as unchanged.
            SetChanged(False)

            tabControlDemo.TabPages(0).ImageKey = ""
            cmbTabImage.SelectedItem = Nothing
            cmbTabImage.SelectedItem = ""

            ' Always removes index 0, because the collection shifts after each removal; the count
            ' is read once when the loop starts. Each control is disposed after it is detached.
            For i = 0 To panelDesigner.Controls.Count - 1
                Dim removedControl As Control = panelDesigner.Controls(0)
                panelDesigner.Controls.RemoveAt(0)
                removedControl.Dispose()
            Next

            ' Empties the property grid so it no longer refers to a disposed panel, and resets
            ' _nextTop so the next stacking starts at 10.
            propGrid.SelectedObject = Nothing
            _nextTop = 10

            tsStatusBar.Text = ""
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Clearing elastic window: " & ex.Message, "Invalid Operation", 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub
End Class
End Namespace
