' Manages the advPanel controls placed on the designer panel: it stacks them in a column,
' generates numbered names for new ones, finds one by name, handles their mouse and border events,
' and sets a background image for the designer tab. Dragging keeps its state in each panel's Tag.
' CO_StartDrag stores a CO_DragTracker there, CO_Drag moves the panel only while that tracker
' exists, and CO_StopDrag clears it. CO_aControlSelected is shared state, written by both name
' generators and by the mouse-up handler.
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running y-coordinate for CO_ArrangeControls; each placed panel advances it by its height
    ''' plus a 3-pixel gap.
    ''' </summary>
    Private CO_iLastTop As Integer
    ''' <summary>
    ''' Keeps the bitmap currently shown on the designer tab so it can be disposed when a new image
    ''' replaces it.
    ''' </summary>
    Private CO_bmBackground As System.Drawing.Bitmap
#Region " Subs "
    Private Sub CO_ComboItemText(ByVal eFld As daltaDex.advPanel)
        With Me.CO_cmbControlName
            ' Joins the trimmed field name, control type and data type with spaces and a fixed
            ' trailing marker to form the combo box text.
            .Text = eFld.FieldName.Trim & " " & "  " & eFld.ControlType.Trim & " " & "  " & eFld.DataType.Trim & " " & "  " & "locresetyes"
        End With
    End Sub

    Private Sub CO_ArrangeControls()
        Dim rNew As System.Data.DataRow
        Dim rowFound As System.Data.DataRowView
        Dim obj As Object
        ' A scratch table that exists only so the panels can be sorted by their current Top
        ' through its DefaultView.
        Dim oTable As New DataTable
        Dim oPanel As daltaDex.advPanel
        Dim i As Integer
        Try
            Debug.Print("New")
            Dim colname As DataColumn = oTable.Columns.Add("advName", System.Type.GetType("System.String"))
            Dim coltop As DataColumn = oTable.Columns.Add("Top", System.Type.GetType("System.Int32"))
            For i = 0 To Me.CO_panelDesigner.Controls.Count - 1  ' the eframe is skipped by the type check below
                If Me.CO_panelDesigner.Controls(i).GetType Is GetType(daltaDex.advPanel) Then
                    oPanel = CType(Me.CO_panelDesigner.Controls(i), daltaDex.advPanel)
                    ' Every panel gets LocationReset set, because each one is about to be moved.
                    oPanel.LocationReset = True
                    rNew = oTable.NewRow
                    rNew("advName") = oPanel.advName
                    rNew("Top") = oPanel.Top
                    oTable.Rows.Add(rNew)
                End If

            Next
            ' Ascending sort on the original Top keeps the panels in their current visual order
            ' when they are restacked.
            oTable.DefaultView.Sort = "top"
            Me.CO_iLastTop = 1
            ' For each sorted row, the matching panel is found by advName; Exit For stops at the
            ' first match.
            For Each rowFound In oTable.DefaultView
                For Each obj In Me.CO_panelDesigner.Controls
                    If obj.GetType Is GetType(daltaDex.advPanel) Then
                        oPanel = CType(obj, daltaDex.advPanel)
                        If oPanel.advName = rowFound("advName") Then
                            oPanel.Top = Me.CO_iLastTop
                            oPanel.Left = 1
                            ' Worked example: panels 20 and 30 pixels high land at Top 1 and 24,
                            ' and the next one would go at 57.
                            Me.CO_iLastTop = Me.CO_iLastTop + oPanel.Height + 3
                            Exit For
                        End If
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Function CO_GetNewPanelName() As String
        Dim sNewPanelname As String
        Dim oPanel As daltaDex.advPanel
        Try
            Dim iHighValue As Integer = 0
            For Each obj As Object In Me.CO_panelDesigner.Controls
                If obj.GetType Is GetType(daltaDex.advPanel) Then
                    oPanel = CType(obj, daltaDex.advPanel)
                    ' The suffix is the last three characters of advName, read with Val; a
                    ' non-numeric tail gives 0.
                    If Val(Microsoft.VisualBasic.Right(oPanel.advName, 3)) > iHighValue Then
                        iHighValue = CInt(Val(Microsoft.VisualBasic.Right(oPanel.advName, 3)))
                    End If
                End If
            Next
            ' Str puts a leading space before positive numbers, and Trim removes it. Example:
            ' highest suffix 12 gives "000013", and Right 3 gives advPanel013. A highest suffix of
            ' 999 gives advPanel000.
            sNewPanelname = "advPanel" & Microsoft.VisualBasic.Right("0000" & Trim(Str(iHighValue + 1)), 3)
            Me.CO_aControlSelected = sNewPanelname
        Catch ex As Exception
            ' On failure this returns an empty string, and CO_aControlSelected may not be updated.
            sNewPanelname = ""
        End Try
        Return sNewPanelname
    End Function

    Private Function CO_GetNewPanelName(ByVal sType As String) As String
        Dim sNewPanelname As String
        Dim oPanel As daltaDex.advPanel
        Try
            Dim iHighValue As Integer = 0
            Dim sFound As String = ""
            For Each obj As Object In Me.CO_panelDesigner.Controls
                If obj.GetType Is GetType(daltaDex.advPanel) Then
                    oPanel = CType(obj, daltaDex.advPanel)
                    ' Only panels of the requested control type count. FieldName is preferred, and
                    ' advName is used when FieldName is Nothing; a blank advName leaves sFound at
                    ' the previous panel's value.
                    If oPanel.ControlType = sType Then
                        If oPanel.FieldName Is Nothing Then
                            If oPanel.advName.Trim <> "" = True Then
                                sFound = oPanel.advName
                            End If
                        Else
                            sFound = oPanel.FieldName
                        End If

                        If Val(Microsoft.VisualBasic.Right(sFound, 3)) > iHighValue Then
                            iHighValue = CInt(Val(Microsoft.VisualBasic.Right(sFound, 3)))
                        End If
                    End If
                End If
            Next
            ' The three known type names are swapped for short prefixes; any other type keeps its
            ' full name as the prefix.
            If sType = "CheckBox" Then sType = "Chk"
            If sType = "DateTimePicker" Then sType = "dtp"
            If sType = "TextBox" Then sType = "Txt"
            If iHighValue > 0 Then
                ' Example: the highest TextBox suffix is 4, so the result is Txt005. With no
                ' TextBox panels the result is Txt001.
                sNewPanelname = sType & Microsoft.VisualBasic.Right("000" & Trim(Str(iHighValue + 1)), 3)
            Else
                sNewPanelname = sType & Microsoft.VisualBasic.Right("000" & Trim(Str(iHighValue + 1)), 3)
            End If
            Me.CO_aControlSelected = sNewPanelname
        Catch ex As Exception
            sNewPanelname = ""
        End Try
        Return sNewPanelname
    End Function

    Private Function CO_GetNewPanelControl(ByVal sPanelName As String) As daltaDex.advPanel
        Dim iCounter As Integer
        Dim oPanel As daltaDex.advPanel
        iCounter = 0
        CO_GetNewPanelControl = Nothing
        For Each obj As Object In Me.CO_panelDesigner.Controls
            If obj.GetType Is GetType(daltaDex.advPanel) Then
                oPanel = CType(obj, daltaDex.advPanel)
                ' The match ignores case and surrounding spaces. No Exit For is used, so the last
                ' matching panel wins, and the result is Nothing when none match.
                If oPanel.advName.ToString.ToUpper.Trim = sPanelName.ToString.ToUpper.Trim Then
                    CO_GetNewPanelControl = oPanel
                End If
            End If
        Next
    End Function

    Private Sub CO_aPanelBorderDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' sender is late-bound here, so any control with a BorderStyle property works.
        sender.BorderStyle = BorderStyle.None
    End Sub

    Private Sub CO_aPanelPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim oGraphics As Graphics = e.Graphics
        ControlPaint.DrawBorder(oGraphics, sender.Bounds, Color.Gray, _
            ButtonBorderStyle.None)
    End Sub

    Private Sub CO_aPanelBorderUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim oMenuStrip As ContextMenuStrip
        Dim removeItem, anotherItem As ToolStripItem
        CO_aControlSelected = ""
        If sender.GetType Is GetType(daltaDex.advPanel) Then
            ' Selection is tracked by FieldName, not advName; senders that are not advPanels leave
            ' it empty.
            CO_aControlSelected = sender.FieldName
        End If
        sender.BorderStyle = BorderStyle.None
        Me.ShowPropertiesBox(sender)

        ' A new context menu is built on each right-click, and CO_MenuStripClosed disposes it
        ' after it closes.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            oMenuStrip = New ContextMenuStrip()
            AddHandler oMenuStrip.Closed, AddressOf CO_MenuStripClosed
            ' Add a menu item.
            removeItem = oMenuStrip.Items.Add("Delete Control")
            removeItem.Tag = 78224
            AddHandler removeItem.Click, AddressOf DeleteControl
            anotherItem = oMenuStrip.Items.Add("Event Properties")
            anotherItem.Tag = 78225
            oMenuStrip.Show(sender, e.Location)
        End If
    End Sub

    Private Sub CO_MenuStripClosed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs)
        Dim oMenu As ContextMenuStrip = CType(sender, ContextMenuStrip)
        ' Disposal is queued with BeginInvoke so the menu is not disposed while its own Closed
        ' event is still being raised.
        Me.BeginInvoke(New MethodInvoker(AddressOf oMenu.Dispose))
    End Sub

    Private Sub CO_MakeDraggable(ByVal dragPanel As daltaDex.advPanel)
        Dim dragBehaviour As DragSupport
        dragBehaviour = New DragSupport
        dragBehaviour.frmElasticDesigner = Me
        dragBehaviour.aPanel = dragPanel
        ' Each panel gets its own DragSupport instance, which stays reachable through these event
        ' handler delegates.
        AddHandler dragBehaviour.aPanel.MouseDown, AddressOf dragBehaviour.StartDrag
        AddHandler dragBehaviour.aPanel.MouseMove, AddressOf dragBehaviour.Drag
        AddHandler dragBehaviour.aPanel.MouseUp, AddressOf dragBehaviour.StopDrag
    End Sub

    Private Sub CO_StartDrag(ByVal dragPanel As daltaDex.advPanel)
        ' MousePosition is in screen coordinates; the tracker records the mouse and panel
        ' positions at the start so later moves can be computed as offsets.
        dragPanel.Tag = New CO_DragTracker(MousePosition, dragPanel.Location)
    End Sub

    Private Sub CO_Drag(ByVal dragPanel As daltaDex.advPanel)
        Dim oDragInfo As CO_DragTracker
        Dim newPoint As Point
        Try
            If Not dragPanel.Tag Is Nothing AndAlso TypeOf (dragPanel.Tag) Is CO_DragTracker Then
                dragPanel.BringToFront()
                ' Pulls the dragInfo object we created in the StartDrag method.
                oDragInfo = DirectCast(dragPanel.Tag, CO_DragTracker)

                ' Gets the new location.
                newPoint = oDragInfo.CO_NewLocation(MousePosition)

                ' Ensures the panel can't be dragged off of the form.
                If Me.ClientRectangle.Contains(New Rectangle(newPoint, dragPanel.Size)) Then
                    dragPanel.Location = newPoint
                    dragPanel.LocationReset = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_StopDrag(ByVal dragPanel As daltaDex.advPanel)
        ' Clearing Tag ends the drag, because CO_Drag only acts while a CO_DragTracker is present.
        dragPanel.Tag = Nothing
    End Sub

#End Region ' Subs
#Region "Text Boxes"
    Private Sub CO_tsTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_tsTextBox.Click
        Dim tbAdd As daltaDex.advPanel
        tbAdd = CO_AddTextBox(0, 0, 3, 3)
    End Sub
#End Region 'Text Boxes

#Region "Background Image"

    Private Sub CO_btnBKImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnBKImage.Click
        Dim OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
        Dim PictureBox1 As System.Windows.Forms.PictureBox
        Dim bm As System.Drawing.Bitmap

        PictureBox1 = New PictureBox
        OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        OpenFileDialog1.Filter = "Picture Files|*.bmp;*.gif;*.jpg;*.jpeg;*.png"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                bm = New Bitmap(OpenFileDialog1.FileName)
                Me.CO_tabDesigner.BackgroundImage = bm
                ' The old bitmap is disposed only after the tab shows the new one. If loading
                ' throws, the previous image stays in place.
                If Me.CO_bmBackground IsNot Nothing Then Me.CO_bmBackground.Dispose()
                Me.CO_bmBackground = bm
            Catch ex As Exception
                CO_advMessage("Error in File Locaction" & ex.Message, "Error", 0, 0, "", Color.Gold, "OK")
            Finally
            End Try
        End If
        OpenFileDialog1.Dispose()
        PictureBox1.Dispose()
    End Sub

#End Region ' Background image


End Class
End Namespace
