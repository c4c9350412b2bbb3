' Handles the designer form's drags, painting, layout and menu events. DragOffset turns mouse
' movement into a new control location. Drops onto the text-box button add a text field to
' panelDesigner and may rearrange it. A combo box lists every advPanel in panelDesigner and
' selects the one picked. Menu tiles and links pass string-table values to SetDesignerState or
' StartProcess, and SetChanged shows the unsaved state in the caption and a label.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports daltaDex
Imports System.ComponentModel

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the mouse position and control location captured when a drag starts, so later mouse
    ''' positions can be turned into locations relative to that start.
    ''' </summary>
    Friend Class DragOffset
        Private _mouseStart As Point
        Private _locationStart As Point

        Public Sub New(ByVal ptInitialMouseCoords As Point, _
                       ByVal ptInitialLocation As Point)

            Me.InitialMouseCoords = ptInitialMouseCoords
            Me.InitialLocation = ptInitialLocation
        End Sub

        Public Property InitialMouseCoords() As Point
            Get
                Return Me._mouseStart
            End Get
            Set(value As Point)
                Me._mouseStart = value
            End Set
        End Property

        Public Property InitialLocation() As Point
            Get
                Return Me._locationStart
            End Get
            Set(value As Point)
                Me._locationStart = value
            End Set
        End Property

        ''' <summary>
        ''' Adds the mouse's movement since the start to the starting location: start location
        ''' (100,50), start mouse (10,10), current mouse (25,5) gives (100+15, 50-5) = (115,45).
        ''' </summary>
        Public Function ComputeNewLocation(ByVal ptMouseCoords As Point) As Point
            Return New Point( _
              Me.InitialLocation.X + (ptMouseCoords.X - Me.InitialMouseCoords.X), _
              Me.InitialLocation.Y + (ptMouseCoords.Y - Me.InitialMouseCoords.Y))
        End Function
    End Class

    'PRIVATE functions
    Private Function CreateElasticWindow(Optional ByVal sWindowName As Object = "", Optional ByVal sWindowDescription As Object = "", Optional ByVal sWindowRecord As Object = "") As daltaDex.advElasticWindowTitle
        ' The new title is kept in _currentWindowTitle as well as returned. Any exception returns
        ' Nothing, so callers must check the result.
        Try
            _currentWindowTitle = New daltaDex.advElasticWindowTitle()
            ' Each call attaches HandleWindowTitleChanged to a fresh title object, so clicks on
            ' any title created here reach the same handler.
            AddHandler _currentWindowTitle.WindowClick, AddressOf HandleWindowTitleChanged
            _currentWindowTitle.WindowName.Text = sWindowName
            _currentWindowTitle.Description.Text = sWindowDescription
            _currentWindowTitle.Records.Text = sWindowRecord
            Return _currentWindowTitle
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The gradient runs from the client origin to the form's client bottom-right corner, not the
    ''' panel's. Only the clip rectangle is filled, so a partial repaint draws the matching slice of
    ''' that gradient.
    ''' </summary>
    Private Sub PaintBackground(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnl_ED_Start.Paint
        Dim objGRAPH As System.Drawing.Graphics = e.Graphics

        Dim pointGradStartLocation As Point = Me.ClientRectangle.Location
        Dim pointGradEndLocation As New Point(Me.ClientRectangle.Right, Me.ClientRectangle.Bottom)
        ' The Using block disposes the brush at the end of each paint.
        Using objBRUSH As New System.Drawing.Drawing2D.LinearGradientBrush(pointGradStartLocation, _
                                                                           pointGradEndLocation, _
                                                                           Color.LightGray, _
                                                                           Color.FromArgb(157, 165, 212))
            objGRAPH.FillRectangle(objBRUSH, e.ClipRectangle)
        End Using
    End Sub

    ''' <summary>
    ''' Keeps both labels horizontally centred whenever the library panel resizes: panel width 400
    ''' and label width 100 give Left = 200 - 50 = 150.
    ''' </summary>
    Private Sub CenterLabels(sender As Object, e As System.EventArgs) Handles pnl_ED_Library.Resize
        lblNotFinding.Left = Me.pnl_ED_Library.Width / 2 - Me.lblNotFinding.Width / 2
        ll_EW_Library.Left = Me.pnl_ED_Library.Width / 2 - Me.ll_EW_Library.Width / 2
    End Sub

    Private Sub LibraryLinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ll_EW_Library.LinkClicked
        LookupHandlers.StartProcess(StringTable.ReadString(3959121), "")
    End Sub

    ''' <summary>
    ''' All five controls of one selection tile share this handler, so a click anywhere on the tile
    ''' has the same effect.
    ''' </summary>
    Private Sub HelpMenuClicked(sender As Object, e As System.EventArgs) Handles pic_Sel_Blank.Click, lbl_Sel_Blank1.Click, lbl_Sel_Blank2.Click, btn_EW_Blank.Click, pnl_Sel_Blank.Click
        SetDesignerState(StringTable.ReadString(3934011))
    End Sub

    Private Sub TutorialMenuClicked(sender As Object, e As System.EventArgs) Handles btn_EW_Library.Click, pic_Sel_Library.Click, lbl_Sel_Library1.Click, lbl_Sel_Library2.Click, pnl_Sel_Library.Click
        SetDesignerState(StringTable.ReadString(3934285))
    End Sub

    Private Sub VideoMenuClicked(sender As Object, e As System.EventArgs) Handles pnl_Sel_EditWindow.Click, pic_Sel_EditWindow.Click, lbl_Sel_Edit1.Click, lbl_Sel_Edit2.Click, btn_EW_EditWindow.Click
        SetDesignerState(StringTable.ReadString(3934160))
    End Sub

    '
    '   Designer
    '

    Private Sub SupportMenuClicked(sender As Object, e As System.EventArgs) Handles btn_Library_Blank.Click
        ' Reads the same string-table entry as HelpMenuClicked, so this button leads to the same
        ' designer state.
        SetDesignerState(StringTable.ReadString(3934011))
    End Sub

    ''' <summary>
    ''' Validate the element before allowing it to be dropped
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DesignerDragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_D_TextBox.DragEnter
        ' File lists and text are both accepted as a copy. Any other format shows the no-drop
        ' cursor. Exceptions are ignored and leave the effect unchanged.
        Try
            If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
                e.Effect = DragDropEffects.Copy
            ElseIf (e.Data.GetDataPresent(DataFormats.Text)) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DesignerDragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_D_TextBox.DragDrop
        Try
            Me.SuspendLayout()

            ' The dragged text names the element type. A value matching no Case adds nothing, but
            ' the auto-arrange and refresh below still run.
            Dim sType As String = DirectCast(e.Data.GetData(DataFormats.Text), String)

            Select Case sType
                Case StringTable.ReadString(3959156)
                    ' Turns the drop's screen coordinates into panelDesigner coordinates. It
                    ' subtracts the form's position and the offset of each nested container, then
                    ' the fixed 17 and 195 adjustments. Width and height are passed as 0.
                    AddTextField(e.X - Me.Left - tabControlDemo.Left - pnlDrawing.Left - tabDesigner.Left - panelDesigner.Left - 17, e.Y - Me.Top - tabControlDemo.Top - pnlDrawing.Top - tabDesigner.Top - panelDesigner.Top - 195, 0, 0)

            End Select


            ' With auto-positioning on, every drop rearranges all panels.
            If chkAutoPosition.Checked Then
                ArrangePanels()
            End If

            panelDesigner.Refresh()

            Me.ResumeLayout()
        Catch ex As Exception
            ' Errors are reported in a message box rather than passed to the caller.
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3941769), 0, 0, "", Color.Gold, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Items have the form "FieldName&lt;Tab&gt;ControlType", as built by RefreshControlNames. The
    ''' trimmed text before the tab is compared with each advPanel's FieldName, and each match is
    ''' selected and shown in the properties box.
    ''' </summary>
    Private Sub ControlNameChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbControlName.SelectedIndexChanged
        Dim cmb As ComboBox = DirectCast(sender, ComboBox)
        If cmb.SelectedIndex >= 0 Then
            For Each ctrl In panelDesigner.Controls
                ' The exact type is compared, so controls derived from advPanel are skipped here
                ' and in RefreshControlNames.
                If ctrl.GetType() Is GetType(advPanel) Then
                    Dim d As advPanel = DirectCast(ctrl, advPanel)
                    If d.FieldName = cmb.SelectedItem.ToString.Substring(0, cmb.SelectedItem.ToString.IndexOf(vbTab)).Trim Then
                        d.Select()
                        ShowPropertiesBox(d)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the controls currently in panelDesigner. It then reselects the item
    ''' whose name part equals sSelected. A blank sSelected leaves nothing selected, because the
    ''' list was cleared.
    ''' </summary>
    Private Sub RefreshControlNames(Optional ByVal sSelected As String = "")
        cmbControlName.Items.Clear()

        For Each ctrl In panelDesigner.Controls
            If ctrl.GetType() Is GetType(advPanel) Then
                Dim d As advPanel = DirectCast(ctrl, advPanel)
                Dim iIndex As Integer = cmbControlName.Items.Add(d.FieldName & vbTab & d.ControlType)
            End If
        Next

        ' Setting Sorted after the items are added sorts them, so the list is ordered by field
        ' name.
        cmbControlName.Sorted = True

        If Not sSelected.Trim = "" Then
            For Each item In cmbControlName.Items
                If sSelected.Trim = item.Substring(0, item.ToString.IndexOf(vbTab)).Trim Then
                    cmbControlName.SelectedItem = item
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The list is rebuilt each time it drops down, so it includes controls added or renamed since
    ''' the last time.
    ''' </summary>
    Private Sub RefreshControlNamesClicked(ByVal sender As Object, ByVal e As EventArgs) Handles cmbControlName.DropDown
        RefreshControlNames()
    End Sub

    ''' <summary>
    ''' Keeps _isDirty2, the caption and lblChanged in step. True turns "Form" into "Form *", and
    ''' the EndsWith check stops a second " *" on repeated calls. False strips the two-character
    ''' suffix again.
    ''' </summary>
    Private Sub SetChanged(ByVal bolValue As Boolean)
        _isDirty2 = bolValue

        Try
            If bolValue Then
                If Not Me.Text.EndsWith("*") Then
                    Me.Text = Me.Text & " *"
                End If

                lblChanged.Visible = True
            Else
                If Me.Text.EndsWith(" *") Then
                    Me.Text = Me.Text.Substring(0, Me.Text.Length - 2)
                End If

                lblChanged.Visible = False
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error encountered " & ex.Message, "Unable to record if changed", 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Sub OnTabChanged(ByVal sender As Object, ByVal e As EventArgs) Handles propGrid.Click

    End Sub

    Private Sub OnPanelResized(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OpenSupportLink(ByVal sender As Object, ByVal e As EventArgs) Handles picHelp.Click
        LookupHandlers.StartProcess(StringTable.ReadString(3959388), StringTable.ReadString(3959409))
    End Sub

    ''' <summary>
    ''' Turns auto-positioning back on and arranges the panels at once, without waiting for the next
    ''' drop.
    ''' </summary>
    Private Sub ResetAutoPosition(ByVal sender As Object, ByVal e As EventArgs) Handles btnResetPosition.Click
        chkAutoPosition.Checked = True
        ArrangePanels()
    End Sub

    Private Sub OnDrawingPanelPaint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles flpWindowNames.Paint

    End Sub

End Class
End Namespace
