' Builds design-time placeholders for five field kinds on panelDesigner, each an advPanel holding
' a caption, a hidden marker arrow and a disabled preview control. Every factory runs the same
' sequence: it wires three mouse and paint handlers, calls SetChanged(True), sets _isEditing and
' asks NextControlName for the panel's names. It then sizes the panel, using defaults when
' advWidth or advHeight is zero, and places it either at the shared _nextTop cursor or at the
' caller's point, clamping negatives to zero. After adding the children it advances _nextTop, adds
' the panel to panelDesigner, and then calls ShowPropertiesBox and EnableDrag. Any exception is
' swallowed and Nothing is returned instead of the panel.
Imports daltaDex

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits Form

    ''' <summary>
    ''' Add the Design Panel for NumberTextBox TypeControl
    ''' </summary>
    Private Function CreateComboField(Optional ByVal addLeft As Integer = 0, Optional ByVal addTop As Integer = 0, Optional ByVal advWidth As Integer = 0, Optional ByVal advHeight As Integer = 0) As advPanel
        ' The advPanel is the object that is returned and dragged; its properties (ControlType,
        ' FieldName, DataType and so on) carry the field definition, while the child controls only
        ' draw a preview.
        Dim ctlNumber As New advPanel
        Dim ctlbtn As New Button()
        Dim ctlNumeric As New ComboBox
        Dim ctlMarker As New PictureBox
        Dim MarkerArrow As PictureBox = New PictureBox()
        Dim ctlLabel As New Label
        Try

            ' The same three handlers are attached to the outer panel in each factory in this
            ' file, so every field kind is selected and painted through one shared path.
            AddHandler ctlNumber.MouseDown, AddressOf ShowHoverBorder
            AddHandler ctlNumber.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler ctlNumber.Paint, AddressOf DrawSelectionBorder
            ' The changed flag is set before any step that can throw, so it stays set even when
            ' the method ends up returning Nothing.
            SetChanged(True)
            _isEditing = True
            ''' Setup Dynamic Control
            ctlNumber.advName = NextControlName()
            ctlNumber.ControlType = "NumberTextBox"
            ctlNumber.FieldName = NextControlName(ctlNumber.ControlType)
            ctlNumber.DataType = "DEX_TYPE_SHORT"
            ctlNumber.DisplayOnly = False
            ' MaxLength 55 and an empty SQLScript and ComboValues are the starting values that
            ' ShowPropertiesBox is then given to edit.
            ctlNumber.MaxLength = 55
            ctlNumber.SQLScript = ""
            ctlNumber.Extend = True
            ctlNumber.PreviousExtend = True
            ctlNumber.ComboValues = ""
            ' The cursor is re-read from GetNextControlTop on every call, so the increment made at
            ' the end of a previous call is not what decides this placement.
            _nextTop = GetNextControlTop()

            ' A width of zero means "auto": the panel fills the designer less 20 px and is
            ' anchored left and right so it stretches with it. For example, a 400 px designer
            ' gives a 380 px panel. An explicit width keeps the default Top|Left anchoring.
            If advWidth = 0 Then
                ''' Set Appropriate Width
                ctlNumber.Width = panelDesigner.Width - 20
                ctlNumber.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Else
                ctlNumber.Width = advWidth
            End If


            ' Check advHeight
            If advHeight = 0 Then
                ' Zero height falls back to 25 px, which is tall enough for the 21 px caption and
                ' the one-line preview.
                ctlNumber.Height = 25
            Else
                ctlNumber.Height = advHeight
            End If

            ' if addLeft,addTop 0 (automaticaly) else (user select location)
            If addLeft = 0 Then
                ' addLeft alone decides auto or manual placement, so a call with addLeft 0 and
                ' addTop 120 still stacks at _nextTop and ignores addTop.
                ctlNumber.LocationReset = True
            Else
                ctlNumber.LocationReset = False
            End If

            ' if auto locatio set position calculate yTop 
            If addLeft = 0 Then
                ctlNumber.Top = _nextTop
                ctlNumber.Left = 1
            Else
                ctlNumber.Top = addTop
                ctlNumber.Left = addLeft
            End If


            ' Negative coordinates are clamped independently; a drop at (-12, 40) ends up at (0,
            ' 40) while LocationReset stays False.
            If ctlNumber.Top < 0 Then
                ctlNumber.Top = 0
            End If

            If ctlNumber.Left < 0 Then
                ctlNumber.Left = 0
            End If

            ' Small 9x9 disabled handle icon in the top-left corner, vertically centred in the 25
            ' px row (7 + 9 + 9).
            ctlMarker.Image = ImageResources.edHandler
            ctlMarker.Width = 9
            ctlMarker.Height = 9
            ctlMarker.Left = 2
            ctlMarker.Top = 7
            ctlMarker.Enabled = False

            ' The caption shows the generated FieldName. At Left 8 with Width 71 it ends at x 79,
            ' one pixel before the preview starts at 80.
            ctlLabel.Text = ctlNumber.FieldName
            ctlLabel.TextAlign = ContentAlignment.MiddleLeft
            ctlLabel.Width = 71
            ctlLabel.Top = 2
            ctlLabel.Left = 8
            ctlLabel.Height = 21
            ctlLabel.Name = "LabelTextBox"

            ' The arrow starts hidden and sits at x 71, over the right end of the caption. Because
            ' its Name is fixed, it can be found again in the panel's Controls collection after
            ' the locals go out of scope.
            MarkerArrow.Image = ImageResources.tab_arrow_right_red
            MarkerArrow.BackColor = Color.Transparent
            MarkerArrow.Visible = False
            MarkerArrow.Top = 9
            MarkerArrow.Width = 9
            MarkerArrow.Left = 71
            MarkerArrow.Height = 10
            MarkerArrow.AutoSize = False
            MarkerArrow.Name = "MarkerArrow"


            ' The preview width follows panelDesigner, not the panel, so it does not shrink with a
            ' smaller advWidth. With a 400 px designer it is 275 px wide and spans x 80 to 355.
            ctlNumeric.Left = 80
            ctlNumeric.Top = 3
            ctlNumeric.Enabled = False
            ctlNumeric.Width = panelDesigner.Width - 125
            ' Filler text so the disabled combo shows something in the designer.
            ctlNumeric.Text = "ttttttttt"
            ctlNumeric.Name = "TextBox"
            ctlNumeric.FlatStyle = FlatStyle.Flat
            ctlNumeric.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

            ' Controls added earlier sit above those added later in z-order, so the marker and
            ' caption are drawn over the combo if they overlap.
            ctlNumber.Controls.Add(ctlMarker)
            ctlNumber.Controls.Add(ctlLabel)
            ctlNumber.Controls.Add(MarkerArrow)
            ctlNumber.Controls.Add(ctlNumeric)

            ' The button sits 50 px from the panel's right edge (x 330 on a 380 px panel).
            ' Anchoring it Right keeps that distance when the panel is resized.
            ctlbtn = New Button()
            ctlbtn.Top = 0
            ctlbtn.Left = ctlNumber.Width - 50
            ctlbtn.Anchor = AnchorStyles.Right
            ctlbtn.Name = "ellipse"
            ctlbtn.Image = ImageResources.resultset_next
            ctlbtn.FlatStyle = FlatStyle.Flat

            ctlbtn.BackColor = Color.Transparent
            ctlbtn.FlatAppearance.BorderSize = 0

            ctlNumber.Controls.Add(ctlbtn)

            ' The cursor moves past this panel plus a 5 px gap; a panel at 60 with height 25
            ' leaves _nextTop at 90.
            _nextTop = _nextTop + ctlNumber.Height + 5

            ctlNumeric.Enabled = False

            ' The panel is parented before ShowPropertiesBox and EnableDrag run, so both receive a
            ' control that is already on the designer surface.
            panelDesigner.Controls.Add(ctlNumber)
            ShowPropertiesBox(ctlNumber)

            EnableDrag(ctlNumber)


            Return ctlNumber
        Catch ex As Exception

            ' If anything above fails, the caller gets Nothing. A panel that was already added to
            ' panelDesigner stays there with its handlers attached.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Add the Design Panel for TextArea TypeControl
    ''' </summary>
    Private Function CreateMemoField(Optional ByVal addLeft As Integer = 0, Optional ByVal addTop As Integer = 0, Optional ByVal advWidth As Integer = 0, Optional ByVal advHeight As Integer = 0) As advPanel
        ' Outer container for the multi-line field; the TextBox, button, caption and arrow below
        ' are its preview children.
        Dim ctlTextArea As New advPanel
        Dim ctlMultiline As New TextBox
        Dim ctlbtn As New Button
        Dim ctlLabel As New Label
        Dim MarkerArrow As Label = New Label()
        Try

            AddHandler ctlTextArea.MouseDown, AddressOf ShowHoverBorder
            AddHandler ctlTextArea.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler ctlTextArea.Paint, AddressOf DrawSelectionBorder
            SetChanged(True)
            _isEditing = True


            ' The advName is assigned before ControlType here, but that order does not matter
            ' because the parameterless NextControlName call does not use the type.
            ctlTextArea.advName = NextControlName()
            ''' Setup Dynamic Control


            ctlTextArea.ControlType = "TextArea"
            ctlTextArea.FieldName = NextControlName(ctlTextArea.ControlType)
            ' Both Format and DataType start as DEX_TYPE_CHAR.
            ctlTextArea.Format = "DEX_TYPE_CHAR"
            ctlTextArea.DataType = "DEX_TYPE_CHAR"
            ctlTextArea.DisplayOnly = False
            _nextTop = GetNextControlTop()

            If advWidth = 0 Then
                ''' Set Appropriate Width

                ctlTextArea.Width = panelDesigner.Width - 20

                ctlTextArea.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

            Else
                ctlTextArea.Width = advWidth
            End If

            ' Check advHeight
            If advHeight = 0 Then
                ' The default height is 90 px, so the multi-line preview gets 72 px of text area
                ' (see the TextBox height below).
                ctlTextArea.Height = 90
            Else
                ctlTextArea.Height = advHeight
            End If

            ' As with the other factories, a zero addLeft selects auto stacking whatever addTop
            ' holds.
            If addLeft = 0 Then
                ctlTextArea.LocationReset = True
            Else
                ctlTextArea.LocationReset = False
            End If

            ' if auto locatio set position calculate yTop 
            If addLeft = 0 Then
                ctlTextArea.Top = _nextTop 'if 0 then use the default
                ctlTextArea.Left = 1
            Else
                ctlTextArea.Top = addTop
                ctlTextArea.Left = addLeft
            End If


            ' Coordinates are clamped to the designer's top-left so that a drop past the edge
            ' never leaves the panel partly out of reach.
            If ctlTextArea.Top < 0 Then
                ctlTextArea.Top = 0
            End If

            If ctlTextArea.Left < 0 Then
                ctlTextArea.Left = 0
            End If


            ' The panel's own background draws the arrow image unscaled at its top-left corner,
            ' taking the place of the separate marker PictureBox used by the one-line fields.
            ctlTextArea.BackgroundImage = ImageResources.tab_arrow_right
            ctlTextArea.BackgroundImageLayout = ImageLayout.None

            ' The caption is a 15 px strip across the top, at the default Top of 0. Its width
            ' comes from the designer, not the panel.
            ctlLabel.Text = ctlTextArea.FieldName
            ctlLabel.Name = "LabelTextBox"
            ctlLabel.Height = 15
            ctlLabel.Width = panelDesigner.Width - 20
            ctlLabel.Left = 10



            ' Here the hidden marker is a Label that shows an image, placed at x 84 and y 3 so it
            ' lines up with the caption strip.
            MarkerArrow.Image = ImageResources.tab_arrow_right_red
            MarkerArrow.BackColor = Color.Transparent
            MarkerArrow.Visible = False
            MarkerArrow.Top = 3
            MarkerArrow.Width = 9
            MarkerArrow.Left = 84
            MarkerArrow.Height = 10
            MarkerArrow.AutoSize = False
            MarkerArrow.Name = "MarkerArrow"

            ' The text box fills the area under the caption and to the right of the 25 px button
            ' gutter.
            ctlMultiline.Left = 25
            ctlMultiline.Top = 15
            ctlMultiline.Width = panelDesigner.Width - 50
            ctlMultiline.Text = "ttttt"
            ctlMultiline.Multiline = True
            ' The height is derived from the panel, so the default 90 gives 72 px and the box ends
            ' at y 87, 3 px inside the panel. Anchoring on all four sides then keeps it tracking
            ' panel resizes.
            ctlMultiline.Height = ctlTextArea.Height - 18
            ctlMultiline.Enabled = False
            ctlMultiline.Name = "TextBox"
            ctlMultiline.BorderStyle = BorderStyle.FixedSingle
            ctlMultiline.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
            ctlTextArea.Controls.Add(ctlLabel)
            ctlTextArea.Controls.Add(MarkerArrow)
            ctlTextArea.Controls.Add(ctlMultiline)

            ' Set Ellipse button
            ctlbtn.Left = 5
            ' The button occupies the left gutter, x 5 to 25, level with the top of the text box.
            ctlbtn.Top = 15
            ctlbtn.Width = 20
            ctlbtn.Image = ImageResources.tab_page_edit
            ctlTextArea.Controls.Add(ctlbtn)

            ' The taller default height makes the cursor jump further; from 60 it goes to 155.
            _nextTop = _nextTop + ctlTextArea.Height + 5

            ' ReadOnly is cleared, but the box stays disabled from earlier, so it still cannot be
            ' edited in the designer.
            ctlMultiline.ReadOnly = False
            panelDesigner.Controls.Add(ctlTextArea)

            ShowPropertiesBox(ctlTextArea)

            EnableDrag(ctlTextArea)
            Return ctlTextArea
        Catch ex As Exception

            ' Failure returns Nothing without removing anything that was already attached.
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Add the Design Panel for Label TypeControl
    ''' </summary>
    Private Function CreateLabelField(Optional ByVal addLeft As Integer = 0, Optional ByVal addTop As Integer = 0, Optional ByVal advWidth As Integer = 0, Optional ByVal advHeight As Integer = 0) As advPanel
        ' In this factory the advPanel is the variable named ctlLabel, and ctlMultiline is the
        ' actual Label child.
        Dim ctlLabel As New advPanel
        Dim ctlMultiline As New Label
        Dim ctlIcon As New PictureBox
        Try


            AddHandler ctlLabel.MouseDown, AddressOf ShowHoverBorder
            AddHandler ctlLabel.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler ctlLabel.Paint, AddressOf DrawSelectionBorder
            SetChanged(True)

            _isEditing = True

            ''' Setup Dynamic Control
            ctlLabel.advName = NextControlName()
            ctlLabel.ControlType = "Label"
            ctlLabel.FieldName = NextControlName(ctlLabel.ControlType)
            ' A Label panel still gets DataType, MaxLength 35 and DisplayOnly values like the
            ' input fields, so it carries the same property set.
            ctlLabel.DataType = "DEX_TYPE_SHORT"
            ctlLabel.DisplayOnly = False
            ctlLabel.MaxLength = 35
            _nextTop = GetNextControlTop()
            If advWidth = 0 Then
                ''' Set Appropriate Width

                ctlLabel.Width = panelDesigner.Width - 20

                ctlLabel.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

            Else
                ctlLabel.Width = advWidth
            End If

            ' Check advHeight
            If advHeight = 0 Then
                ' The default 25 px row matches the one-line fields, so stacked labels and inputs
                ' keep the same spacing.
                ctlLabel.Height = 25
            Else
                ctlLabel.Height = advHeight
            End If

            ' Placement follows the same rule as the other factories: only addLeft decides between
            ' auto and manual placement.
            If addLeft = 0 Then
                ctlLabel.LocationReset = True
            Else
                ctlLabel.LocationReset = False
            End If


            ' if auto locatio set position calculate yTop 
            If addLeft = 0 Then
                ctlLabel.Top = _nextTop
                ctlLabel.Left = 1
            Else
                ctlLabel.Top = addTop
                ctlLabel.Left = addLeft
            End If

            ' Negative positions are pinned to 0 on each axis separately.
            If ctlLabel.Top < 0 Then
                ctlLabel.Top = 0
            End If

            If ctlLabel.Left < 0 Then
                ctlLabel.Left = 0
            End If


            ' Same 9x9 disabled handle icon as the one-line input fields.
            ctlIcon.Image = ImageResources.edHandler
            ctlIcon.Width = 9
            ctlIcon.Height = 9
            ctlIcon.Left = 2
            ctlIcon.Top = 7
            ctlIcon.Enabled = False

            ctlLabel.Controls.Add(ctlIcon)

            ' The caption spans the designer width less 28 px from x 8, so its right edge lands at
            ' designer width minus 20, which is the auto panel width.
            ctlMultiline.Text = ctlLabel.FieldName
            ctlMultiline.TextAlign = ContentAlignment.MiddleLeft
            ctlMultiline.Width = panelDesigner.Width - 28
            ctlMultiline.Top = 2
            ctlMultiline.Left = 8
            ctlMultiline.Height = 21
            ctlMultiline.Name = "LabelTextBox"
            ' Each call creates its own Font, a bold 9 pt generic sans-serif, which sets the label
            ' apart from input captions.
            ctlMultiline.Font = New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
            ctlMultiline.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

            ctlLabel.Controls.Add(ctlMultiline)

            ' The cursor advances by the panel height plus the 5 px gap, as in the other
            ' factories.
            _nextTop = _nextTop + ctlLabel.Height + 5


            panelDesigner.Controls.Add(ctlLabel)

            ShowPropertiesBox(ctlLabel)
            EnableDrag(ctlLabel)
            ' The panel is returned only after it has been parented, shown in the properties box
            ' and made draggable.
            Return ctlLabel
        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Add the Design Panel for DateTextBox TypeControl
    ''' </summary>
    Private Function CreateDateField(Optional ByVal addLeft As Integer = 0, Optional ByVal addTop As Integer = 0, Optional ByVal advWidth As Integer = 0, Optional ByVal advHeight As Integer = 0) As advPanel
        ' Outer container for the date field; its children are a handle icon, a calendar icon, a
        ' caption, a hidden arrow and a text preview.
        Dim ctlDateTextBox As New advPanel
        Dim ctlTextBox As New TextBox
        Dim ctlLabel As New Label
        Dim ctlMarker As New PictureBox
        Dim ctlCalendar As New PictureBox
        Dim MarkerArrow As PictureBox = New PictureBox()
        Try


            AddHandler ctlDateTextBox.MouseDown, AddressOf ShowHoverBorder
            AddHandler ctlDateTextBox.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler ctlDateTextBox.Paint, AddressOf DrawSelectionBorder
            SetChanged(True)

            _isEditing = True
            ''' Setup Dynamic Control


            ctlDateTextBox.ControlType = "DTP"
            ' FieldName is generated from the "DTP" control type.
            ctlDateTextBox.FieldName = NextControlName(ctlDateTextBox.ControlType)
            ctlDateTextBox.DataType = "DEX_TYPE_DATE"
            ' An empty DefaultValue is set here, which makes the preview further down take its
            ' fallback branch.
            ctlDateTextBox.DefaultValue = ""
            ctlDateTextBox.DisplayOnly = False
            _nextTop = GetNextControlTop()
            ' Unlike the other factories, advName is drawn after GetNextControlTop has run.
            ctlDateTextBox.advName = NextControlName()
            If advWidth = 0 Then
                ''' Set Appropriate Width

                ctlDateTextBox.Width = panelDesigner.Width - 20

                ctlDateTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

            Else
                ctlDateTextBox.Width = advWidth
            End If

            ' Check advHeight
            If advHeight = 0 Then
                ' The default 25 px height matches the other one-line fields.
                ctlDateTextBox.Height = 25
            Else
                ctlDateTextBox.Height = advHeight
            End If

            ' A zero addLeft again means auto stacking.
            If addLeft = 0 Then
                ctlDateTextBox.LocationReset = True
            Else
                ctlDateTextBox.LocationReset = False
            End If


            ' if auto locatio set position calculate yTop 
            If addLeft = 0 Then
                ctlDateTextBox.Top = _nextTop
                ctlDateTextBox.Left = 1
            Else
                ctlDateTextBox.Top = addTop
                ctlDateTextBox.Left = addLeft
            End If


            ' Negative coordinates are clamped to zero.
            If ctlDateTextBox.Top < 0 Then
                ctlDateTextBox.Top = 0
            End If

            If ctlDateTextBox.Left < 0 Then
                ctlDateTextBox.Left = 0
            End If

            ' Decimals is set to 0 for a date field.
            ctlDateTextBox.Decimals = 0


            ctlMarker.Image = ImageResources.edHandler
            ctlMarker.Width = 9
            ctlMarker.Height = 9
            ctlMarker.Left = 2
            ctlMarker.Top = 7
            ctlMarker.Enabled = False

            ' The 15 px calendar icon sits flush with the panel's right edge (x 365 on a 380 px
            ' panel). It has no Right anchor, so it keeps that x when the panel is resized.
            ctlCalendar.Image = ImageResources.Field_Calendar
            ctlCalendar.Width = 15
            ctlCalendar.Height = 15
            ctlCalendar.Left = ctlDateTextBox.Width - 15
            ctlCalendar.Top = 7
            ctlCalendar.Enabled = False


            ' The caption uses the same 71 px column as the combo field, so the preview starts at
            ' x 80.
            ctlLabel.Text = ctlDateTextBox.FieldName
            ctlLabel.TextAlign = ContentAlignment.MiddleLeft
            ctlLabel.Width = 71
            ctlLabel.Top = 2
            ctlLabel.Left = 8
            ctlLabel.Height = 21
            ctlLabel.Name = "LabelTextBox"

            ' The hidden arrow is a PictureBox at x 71, matching the combo field layout.
            MarkerArrow.Image = ImageResources.tab_arrow_right_red
            MarkerArrow.BackColor = Color.Transparent
            MarkerArrow.Visible = False
            MarkerArrow.Top = 9
            MarkerArrow.Width = 9
            MarkerArrow.Left = 71
            MarkerArrow.Height = 10
            MarkerArrow.AutoSize = False
            MarkerArrow.Name = "MarkerArrow"

            ctlTextBox.Left = 80
            ctlTextBox.Top = 3

            ' The width leaves room for the 80 px caption column and the calendar icon. A 380 px
            ' panel gives 283 px, spanning 80 to 363, just short of the icon at 365.
            ctlTextBox.Width = ctlDateTextBox.Width - 82 - 15
            ctlTextBox.Enabled = False
            ctlTextBox.ResetText()
            ' Because DefaultValue was just set to empty, the preview shows a fixed sample date
            ' formatted as a short date in the current culture.
            ctlTextBox.Text = If(ctlDateTextBox.DefaultValue.Trim() = "", FormatDateTime(New DateTime(2017, 3, 21), DateFormat.ShortDate), ctlDateTextBox.DefaultValue)
            ctlTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            ctlTextBox.Name = "TextBox"

            ' The handle and calendar icons are added first, so they sit above the caption and
            ' text box in z-order.
            ctlDateTextBox.Controls.Add(ctlMarker)
            ctlDateTextBox.Controls.Add(ctlCalendar)
            ctlDateTextBox.Controls.Add(MarkerArrow)
            ctlDateTextBox.Controls.Add(ctlLabel)
            ctlDateTextBox.Controls.Add(ctlTextBox)

            ' The cursor moves past the panel plus the 5 px gap.
            _nextTop = _nextTop + ctlDateTextBox.Height + 5

            panelDesigner.Controls.Add(ctlDateTextBox)

            ShowPropertiesBox(ctlDateTextBox)

            EnableDrag(ctlDateTextBox)
            Return ctlDateTextBox
        Catch ex As Exception

            ' Any exception yields Nothing, leaving side effects such as SetChanged in place.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Add the Design Panel for Files TypeControl
    ''' </summary>
    Private Function CreateFileField(Optional ByVal addLeft As Integer = 0, Optional ByVal addTop As Integer = 0, Optional ByVal advWidth As Integer = 0, Optional ByVal advHeight As Integer = 0) As advPanel
        ' Outer container for the files field; its children are a stretched image preview, a
        ' folder button, a caption and a hidden arrow.
        Dim ctlFiles As New advPanel
        Dim ctlPicture As New PictureBox
        Dim ctlbtn As New Button
        Dim ctlLabel As New Label
        Dim MarkerArrow As Label = New Label()
        Try

            AddHandler ctlFiles.MouseDown, AddressOf ShowHoverBorder
            AddHandler ctlFiles.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler ctlFiles.Paint, AddressOf DrawSelectionBorder
            SetChanged(True)
            _isEditing = True
            ' advName is assigned before ControlType, as in the memo factory.
            ctlFiles.advName = NextControlName()
            ''' Setup Dynamic Control
            ctlFiles.ControlType = "Files"
            ctlFiles.FieldName = NextControlName(ctlFiles.ControlType)
            ctlFiles.DefaultValue = ""
            ' DataType starts as DEX_TYPE_SHORT with MaxLength 35 and an empty DefaultValue.
            ctlFiles.DataType = "DEX_TYPE_SHORT"
            ctlFiles.MaxLength = 35
            ctlFiles.DisplayOnly = False
            _nextTop = GetNextControlTop()
            If advWidth = 0 Then
                ''' Set Appropriate Width

                ctlFiles.Width = panelDesigner.Width - 20
                ctlFiles.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Else
                ctlFiles.Width = advWidth
            End If

            ' Check advHeight
            If advHeight = 0 Then
                ' The default height of 105 px is the 15 px caption strip plus the 90 px image
                ' preview.
                ctlFiles.Height = 105
            Else
                ctlFiles.Height = advHeight
            End If

            ' As elsewhere, addLeft alone selects auto or manual placement.
            If addLeft = 0 Then
                ctlFiles.LocationReset = True
            Else
                ctlFiles.LocationReset = False
            End If

            ' if auto locatio set position calculate yTop 
            If addLeft = 0 Then
                ctlFiles.Top = _nextTop
                ctlFiles.Left = 1
            Else
                ctlFiles.Top = addTop
                ctlFiles.Left = addLeft
            End If


            ' Clamp each axis to zero.
            If ctlFiles.Top < 0 Then
                ctlFiles.Top = 0
            End If

            If ctlFiles.Left < 0 Then
                ctlFiles.Left = 0
            End If

            ' The background arrow is drawn unscaled at the top-left, as in the memo field.
            ctlFiles.BackgroundImage = ImageResources.tab_arrow_right
            ctlFiles.BackgroundImageLayout = ImageLayout.None

            ctlLabel.Text = ctlFiles.FieldName
            ctlLabel.Name = "LabelTextBox"
            ctlLabel.Height = 15
            ' The caption is 70 px wide from x 10, so its right edge at 80 falls past the hidden
            ' arrow at 71.
            ctlLabel.Width = 70
            ctlLabel.Left = 10

            MarkerArrow.Image = ImageResources.tab_arrow_right_red
            MarkerArrow.BackColor = Color.Transparent
            MarkerArrow.Visible = False
            MarkerArrow.Top = 3
            MarkerArrow.Width = 9
            MarkerArrow.Left = 71
            MarkerArrow.Height = 10
            MarkerArrow.AutoSize = False
            MarkerArrow.Name = "MarkerArrow"


            ' The image preview starts at x 25 and runs to the panel's right edge (width minus
            ' 25). Its 90 px height ends at y 105, the default panel bottom.
            ctlPicture.Left = 25
            ctlPicture.Top = 15
            ctlPicture.Width = ctlFiles.Width - 25
            ctlPicture.Image = ImageResources.Files

            ctlPicture.Height = 90
            ctlPicture.Enabled = False
            ' The image is stretched to fill the box, and four-sided anchoring keeps it filling
            ' the panel when the panel is resized.
            ctlPicture.SizeMode = PictureBoxSizeMode.StretchImage
            ctlPicture.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
            ' The preview is named "TextBox" even though it is a PictureBox, matching the Name the
            ' preview child gets in the other factories.
            ctlPicture.Name = "TextBox"
            ctlFiles.Controls.Add(ctlPicture)


            ' Set Ellipse button
            ctlbtn.Left = 5
            ' The folder button fills the left gutter from y 15, beside the image.
            ctlbtn.Top = 15
            ctlbtn.Width = 20
            ctlbtn.Image = ImageResources.Tab_Folder1
            ctlFiles.Controls.Add(ctlLabel)
            ctlFiles.Controls.Add(MarkerArrow)
            ctlFiles.Controls.Add(ctlbtn)

            ' With the 105 px default the cursor jumps 110 px, for example from 60 to 170.
            _nextTop = _nextTop + ctlFiles.Height + 5

            panelDesigner.Controls.Add(ctlFiles)

            ShowPropertiesBox(ctlFiles)
            EnableDrag(ctlFiles)

            Return ctlFiles
        Catch ex As Exception

            ' On failure the caller receives Nothing and must check for it before using the panel.
            Return Nothing
        End Try
    End Function

End Class
End Namespace
