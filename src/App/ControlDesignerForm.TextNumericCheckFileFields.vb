' Builds the four kinds of field panel that the form designer places: text, numeric, checkbox and
' file. Each builder follows the same sequence. It wires the panel's MouseDown, MouseUp and Paint
' handlers, marks the form as changed and in editing, and names the panel through NextControlName.
' It then sizes and places the panel, adds a label, small images and a preview control, and
' advances _nextTop. Finally it adds the panel to panelDesigner and passes it to ShowPropertiesBox
' and EnableDrag. A zero argument for left, width or height means the default is used, and a zero
' left also means the panel is stacked automatically.
Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    '#####################CONTROLS FOR DRAG N DROP###################################################################################        

    Private Function AddTextField(Optional ByVal ctlLeft As Integer = 0, Optional ByVal ctlTop As Integer = 0, Optional ByVal ctlWidth As Integer = 0, Optional ByVal ctlHeight As Integer = 0) As daltaDex.advPanel
        ' Builds a text field panel: a label on the left and a read-only single-line preview box
        ' from x=80 to near the right edge.
        Dim Title = New daltaDex.advPanel
        Dim txtData As New TextBox
        Dim lblTitle As New Label
        Dim picTitleImage As New PictureBox
        Dim ArrowPic As New PictureBox

        Try
            ' The same three handlers are attached to every panel type here, so selection, border
            ' drawing and click handling behave the same for each kind of field.
            AddHandler Title.MouseDown, AddressOf ShowHoverBorder
            AddHandler Title.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler Title.Paint, AddressOf DrawSelectionBorder
            ' These flags are set before any layout work, so they are already set even if a later
            ' step throws into the Catch.
            SetChanged(True)
            _isEditing = True

            ' ControlType must be assigned before FieldName, because FieldName is generated from
            ' it.
            Title.ControlType = StringTable.ReadString(3935760)
            Title.advName = NextControlName()
            Title.FieldName = NextControlName(Title.ControlType)
            Title.DefaultValue = ""
            Title.DataType = StringTable.ReadString(3940631)
            Title.Casing = StringTable.ReadString(12546)
            Title.MaxLength = 55
            Title.DisplayOnly = False

            ' _nextTop is re-read from GetNextControlTop on every call rather than trusted from
            ' the previous call.
            _nextTop = GetNextControlTop()
            ' Only ctlLeft decides whether the location counts as reset; ctlTop plays no part in
            ' this choice.
            If ctlLeft = 0 Then
                Title.LocationReset = True
            Else
                Title.LocationReset = False
            End If
            ' Only a default-width panel is anchored to the right so it stretches with the
            ' designer; an explicit width keeps the standard Top-Left anchor. For example, with
            ' panelDesigner 400 wide, the default width is 380.
            If ctlWidth = 0 Then
                Title.Width = panelDesigner.Width - 20
                Title.Anchor = CType(CType(AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles) Or AnchorStyles.Right, AnchorStyles)
            Else
                Title.Width = ctlWidth
            End If

            If ctlHeight = 0 Then Title.Height = 25 Else Title.Height = ctlHeight

            ' When ctlLeft is 0, ctlTop is ignored. For example, arguments (0, 120) still place
            ' the panel at _nextTop with Left 1.
            If ctlLeft = 0 Then
                Title.Top = _nextTop
                Title.Left = 1
            Else
                Title.Top = ctlTop
                Title.Left = ctlLeft
            End If
            ' A negative position, for example a drop above or left of the designer's origin, is
            ' clamped to 0. Because the value is non-zero, it still takes the explicit-position
            ' branch.
            If Title.Top < 0 Then Title.Top = 0
            If Title.Left < 0 Then Title.Left = 0

            picTitleImage.Image = ImageResources.edHandler
            picTitleImage.Width = 9
            picTitleImage.Height = 9
            picTitleImage.Left = 2
            picTitleImage.Top = 7
            picTitleImage.Enabled = False

            ' The label shows the generated FieldName, so the label and the property agree when
            ' the panel is created.
            lblTitle.Text = Title.FieldName
            lblTitle.TextAlign = ContentAlignment.MiddleLeft
            lblTitle.Width = 71
            lblTitle.Top = 3
            lblTitle.Left = 8
            lblTitle.Height = 21
            lblTitle.Name = StringTable.ReadString(3940010)

            ArrowPic.Image = ImageResources.tab_arrow_right_red
            ArrowPic.BackColor = Color.Transparent
            ArrowPic.Visible = False
            ArrowPic.Top = 9
            ArrowPic.Width = 9
            ArrowPic.Left = 71
            ArrowPic.Height = 10
            ArrowPic.AutoSize = False
            ArrowPic.Name = StringTable.ReadString(3940101)

            txtData.Top = 3
            txtData.Left = 80
            ' The preview's width follows the panel's width. For example, a panel 380 wide gives
            ' 298, so the box spans x=80 to 378 and leaves a 2 px margin.
            txtData.Width = Title.Width - 82
            txtData.BorderStyle = BorderStyle.FixedSingle
            txtData.ReadOnly = True
            txtData.Name = StringTable.ReadString(801509)
            ' DefaultValue was set to an empty string above, so on creation this always shows the
            ' placeholder string from the table.
            txtData.Text = If(Title.DefaultValue.Trim = "", StringTable.ReadString(3940035), Title.DefaultValue)
            txtData.Anchor = CType(CType(AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles) Or AnchorStyles.Right, AnchorStyles)
            Title.Controls.Add(lblTitle)
            Title.Controls.Add(ArrowPic)
            Title.Controls.Add(picTitleImage)
            Title.Controls.Add(txtData)
            ' The panel's own Top was fixed before this line, so the 5 px gap only affects the
            ' next auto-placed panel. For example, a Top of 60 and a height of 25 leave _nextTop
            ' at 90.
            _nextTop += Title.Height + 5
            panelDesigner.Controls.Add(Title)

            ' The panel is already a child of panelDesigner when it is passed on here. Of the four
            ' builders, only this text builder also calls ApplyRequiredStyle.
            ShowPropertiesBox(Title)
            ApplyRequiredStyle(Title)
            EnableDrag(Title)

            Return Title

        Catch ex As Exception
            ' On any exception, the partly configured panel is returned, and it may not have been
            ' added to panelDesigner yet.
            Return Title
        End Try
    End Function
    ''' <summary>
    ''' Builds a numeric field panel. The layout matches the text field, but the preview box is
    ''' right-aligned and disabled, and Decimals starts at 0.
    ''' </summary>
    Private Function AddNumericField(Optional ByVal ctlLeft As Integer = 0, Optional ByVal ctlTop As Integer = 0, Optional ByVal ctlWidth As Integer = 0, Optional ByVal ctlHeight As Integer = 0) As daltaDex.advPanel
        Dim Title = New daltaDex.advPanel
        Dim txtData As New TextBox
        Dim lblTitle As New Label
        Dim picTitleImage As New PictureBox
        Dim ArrowPic As New PictureBox

        Try
            AddHandler Title.MouseDown, AddressOf ShowHoverBorder
            AddHandler Title.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler Title.Paint, AddressOf DrawSelectionBorder
            SetChanged(True)
            _isEditing = True

            ' advName comes from the no-argument NextControlName call, so its position before
            ' ControlType does not matter. FieldName still needs ControlType first.
            Title.advName = NextControlName()
            Title.ControlType = StringTable.ReadString(3935775)
            Title.FieldName = NextControlName(Title.ControlType)
            Title.DefaultValue = ""
            Title.DataType = StringTable.ReadString(3940646)
            Title.MaxLength = 35
            Title.DisplayOnly = False

            _nextTop = GetNextControlTop()
            If ctlLeft = 0 Then
                Title.LocationReset = True
            Else
                Title.LocationReset = False
            End If
            If ctlWidth = 0 Then
                Title.Width = panelDesigner.Width - 20
                Title.Anchor = CType(CType(AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles) Or AnchorStyles.Right, AnchorStyles)
            Else
                Title.Width = ctlWidth
            End If

            If ctlHeight = 0 Then Title.Height = 25 Else Title.Height = ctlHeight

            If ctlLeft = 0 Then
                Title.Top = _nextTop
                Title.Left = 1
            Else
                Title.Top = ctlTop
                Title.Left = ctlLeft
            End If
            If Title.Top < 0 Then Title.Top = 0
            If Title.Left < 0 Then Title.Left = 0
            ' New numeric fields start with zero decimal places.
            Title.Decimals = 0

            picTitleImage.Image = ImageResources.edHandler
            picTitleImage.Width = 9
            picTitleImage.Height = 9
            picTitleImage.Left = 2
            picTitleImage.Top = 7
            picTitleImage.Enabled = False

            lblTitle.Text = Title.FieldName
            lblTitle.TextAlign = ContentAlignment.MiddleLeft
            lblTitle.Width = 71
            lblTitle.Top = 2
            lblTitle.Left = 8
            lblTitle.Height = 21
            lblTitle.Name = StringTable.ReadString(3940010)

            ArrowPic.Image = ImageResources.tab_arrow_right_red
            ArrowPic.BackColor = Color.Transparent
            ArrowPic.Visible = False
            ArrowPic.Top = 9
            ArrowPic.Width = 9
            ArrowPic.Left = 71
            ArrowPic.Height = 10
            ArrowPic.AutoSize = False
            ArrowPic.Name = StringTable.ReadString(3940101)

            txtData.Left = 80
            txtData.Top = 3
            txtData.Width = Title.Width - 82
            ' Unlike the text field, this preview is disabled as well as read-only, so it cannot
            ' take focus in the designer.
            txtData.Enabled = False
            txtData.ReadOnly = True
            txtData.BackColor = txtData.BackColor
            txtData.Name = StringTable.ReadString(801509)
            txtData.BorderStyle = BorderStyle.FixedSingle
            ' As in the text field, the empty DefaultValue means a placeholder string is shown,
            ' right-aligned to look like a number.
            txtData.Text = If(Title.DefaultValue.Trim = "", StringTable.ReadString(3940088), Title.DefaultValue)
            txtData.TextAlign = HorizontalAlignment.Right
            txtData.Anchor = CType(CType(AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles) Or AnchorStyles.Right, AnchorStyles)
            Title.Controls.Add(picTitleImage)
            Title.Controls.Add(lblTitle)
            Title.Controls.Add(ArrowPic)
            Title.Controls.Add(txtData)
            _nextTop += Title.Height + 5
            panelDesigner.Controls.Add(Title)

            ShowPropertiesBox(Title)
            EnableDrag(Title)

            Return Title

        Catch ex As Exception
            Return Title
        End Try
    End Function
    ''' <summary>
    ''' Builds a checkbox field. It refreshes _nextTop from GetNextControlTop, so a panel with no
    ''' given position stacks on the next free row.
    ''' </summary>
    Private Function AddCheckField(Optional ByVal ctlLeft As Integer = 0, Optional ByVal ctlTop As Integer = 0, Optional ByVal ctlWidth As Integer = 0, Optional ByVal ctlHeight As Integer = 0) As daltaDex.advPanel
        ' The checkbox caption is cleared so that only the label to its left carries the field
        ' name.
        Dim chckbxCheckbox As New CheckBox
        chckbxCheckbox.Text = ""
        Dim Title = New daltaDex.advPanel
        Dim ArrowPic As New PictureBox
        Try
            AddHandler Title.MouseDown, AddressOf ShowHoverBorder
            AddHandler Title.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler Title.Paint, AddressOf DrawSelectionBorder
            Title.advName = NextControlName()

            Dim lblTitle As New Label
            SetChanged(True)
            _isEditing = True
            ' ControlType must be assigned before FieldName, which is generated from it. There is
            ' no DefaultValue or Casing step for checkbox fields.
            Title.ControlType = StringTable.ReadString(3935796)
            Title.FieldName = NextControlName(Title.ControlType)
            Title.DataType = StringTable.ReadString(3940675)
            Title.MaxLength = 35
            Title.DisplayOnly = False

            _nextTop = GetNextControlTop()
            If ctlLeft = 0 Then
                Title.LocationReset = True
            Else
                Title.LocationReset = False
            End If

            If ctlWidth = 0 Then
                Title.Width = panelDesigner.Width - 20
                Title.Anchor = CType(CType(AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles) Or AnchorStyles.Right, AnchorStyles)
            Else
                Title.Width = ctlWidth
            End If
            ' Height defaults to 25, the same as the text and numeric rows, so mixed rows keep the
            ' same stacking rhythm.
            If ctlHeight = 0 Then Title.Height = 25 Else Title.Height = ctlHeight

            If ctlLeft = 0 Then
                Title.Top = _nextTop
                Title.Left = 1
            Else
                Title.Top = ctlTop
                Title.Left = ctlLeft
            End If
            If Title.Top < 0 Then Title.Top = 0
            If Title.Left < 0 Then Title.Left = 0

            ArrowPic.Image = ImageResources.edHandler
            ArrowPic.Width = 9
            ArrowPic.Height = 9
            ArrowPic.Left = 2
            ArrowPic.Top = 7
            ArrowPic.Enabled = False
            Title.Controls.Add(ArrowPic)

            lblTitle.Text = Title.FieldName
            lblTitle.TextAlign = ContentAlignment.MiddleLeft
            lblTitle.Width = 71
            lblTitle.Top = 2
            lblTitle.Left = 8
            lblTitle.Height = 21
            lblTitle.Name = StringTable.ReadString(3940010)

            Title.Controls.Add(lblTitle)

            chckbxCheckbox.Top = 3
            chckbxCheckbox.Left = 80
            chckbxCheckbox.Name = StringTable.ReadString(801509)

            Title.Controls.Add(chckbxCheckbox)

            _nextTop += Title.Height + 5
            ' The checkbox is disabled only after it has been added to the panel, so it appears in
            ' the designer but cannot be toggled.
            chckbxCheckbox.Enabled = False

            panelDesigner.Controls.Add(Title)

            ShowPropertiesBox(Title)
            EnableDrag(Title)

            Return Title

        Catch ex As Exception
            Return Title
        End Try
    End Function
    ''' <summary>
    ''' Builds a file field panel. It has a picture preview, a column of three buttons, and a hidden
    ''' fourth button. fieldFormat chooses between the default layout and a taller alternative.
    ''' </summary>
    Private Function AddFileField(Optional ByVal ctlLeft As Integer = 0, Optional ByVal ctlTop As Integer = 0, Optional ByVal ctlWidth As Integer = 0, Optional ByVal ctlHeight As Integer = 0, Optional ByVal fieldFormat As String = "Normal") As daltaDex.advPanel
        Dim Title = New daltaDex.advPanel
        Dim picTitleImage As New PictureBox
        Dim grpSecondary As New PictureBox
        Dim ArrowPic As New PictureBox
        Dim btnFolder As New Button
        Dim btnArrow As New Button
        Dim btnDelete As New Button
        Dim btnDownload As New Button
        Dim lblTitle As New Label

        Try
            AddHandler Title.MouseDown, AddressOf ShowHoverBorder
            AddHandler Title.MouseUp, AddressOf HandlePanelMouseDown
            AddHandler Title.Paint, AddressOf DrawSelectionBorder
            SetChanged(True)
            _isEditing = True
            Title.advName = NextControlName()
            Title.ControlType = StringTable.ReadString(822132)
            Title.FieldName = NextControlName(Title.ControlType)
            Title.DataType = StringTable.ReadString(12566)
            Title.DisplayOnly = False
            Title.Scanner = False
            ' Format is stored before layout, so the panel records the requested format even if
            ' layout later fails.
            Title.Format = fieldFormat

            _nextTop = GetNextControlTop()
            If ctlLeft = 0 Then
                Title.LocationReset = True
            Else
                Title.LocationReset = False
            End If
            If ctlWidth = 0 Then
                Title.Width = panelDesigner.Width - 20
                Title.Anchor = CType(CType(AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles) Or AnchorStyles.Right, AnchorStyles)
            Else
                Title.Width = ctlWidth
            End If

            ' The default file panel is 87 tall, much taller than the 25 px single-line fields, to
            ' fit the three stacked buttons.
            If ctlHeight = 0 Then Title.Height = 87 Else Title.Height = ctlHeight
            If ctlLeft = 0 Then
                Title.Top = _nextTop
                Title.Left = 1
            Else
                Title.Top = ctlTop
                Title.Left = ctlLeft
            End If
            If Title.Top < 0 Then Title.Top = 0
            If Title.Left < 0 Then Title.Left = 0

            picTitleImage.Image = ImageResources.edHandler
            picTitleImage.Width = 9
            picTitleImage.Height = 9
            picTitleImage.Left = 2
            picTitleImage.Top = 7
            picTitleImage.Enabled = False

            lblTitle.Text = Title.FieldName
            lblTitle.Name = StringTable.ReadString(3940010)
            lblTitle.Width = 45
            lblTitle.Height = 25
            lblTitle.Left = 10

            ArrowPic.Image = ImageResources.tab_arrow_right_red
            ArrowPic.BackColor = Color.Transparent
            ArrowPic.Visible = False
            ArrowPic.Top = 12
            ArrowPic.Width = 9
            ArrowPic.Left = 45
            ArrowPic.Height = 10
            ArrowPic.AutoSize = False
            ArrowPic.Name = StringTable.ReadString(3940101)

            ' The three visible buttons form a column at x=55, with tops at 15, 40 and 65, each 25
            ' apart.
            btnFolder.Left = 55
            btnFolder.Top = 15
            btnFolder.Width = 25
            btnFolder.Name = StringTable.ReadString(3940133)
            btnFolder.Image = ImageResources.tab_folder

            btnArrow.Left = 55
            btnArrow.Top = 40
            btnArrow.Width = 25
            btnArrow.Name = StringTable.ReadString(3940142)
            btnArrow.Image = ImageResources.tab_arrow_right

            btnDelete.Left = 55
            btnDelete.Top = 65
            btnDelete.Width = 25
            btnDelete.Name = StringTable.ReadString(3940151)
            btnDelete.Image = ImageResources.Toolbar_Delete

            ' This button starts hidden and sits at x=25, to the left of the column, at the same
            ' height as the middle button.
            btnDownload.Left = 25
            btnDownload.Top = 40
            btnDownload.Width = 25
            btnDownload.Name = StringTable.ReadString(3940160)
            btnDownload.Visible = False
            btnDownload.Image = ImageResources.tab_icon_download

            grpSecondary.Image = ImageResources.SanDiego
            grpSecondary.BorderStyle = BorderStyle.FixedSingle
            grpSecondary.SizeMode = PictureBoxSizeMode.StretchImage
            grpSecondary.Top = 15
            grpSecondary.Left = 80
            ' The preview's size is derived from the panel's size. A default panel of 87 by 380
            ' gives a 67 by 295 image starting at (80, 15). Anchoring on all four sides lets it
            ' grow with the panel.
            grpSecondary.Height = Title.Height - 20
            grpSecondary.Enabled = False
            grpSecondary.Width = Title.Width - 85
            ' The Name values set on the children above are the keys that the alternate layout
            ' below uses to find these controls again.
            grpSecondary.Name = StringTable.ReadString(801509)
            grpSecondary.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right, AnchorStyles)

            Title.Controls.Add(grpSecondary)
            Title.Controls.Add(lblTitle)
            Title.Controls.Add(picTitleImage)
            Title.Controls.Add(ArrowPic)
            Title.Controls.Add(btnFolder)
            Title.Controls.Add(btnArrow)
            Title.Controls.Add(btnDelete)
            Title.Controls.Add(btnDownload)

            ' The alternate layout applies only when fieldFormat equals this table string. Any
            ' other value, including the default "Normal", keeps the layout above.
            If fieldFormat = StringTable.ReadString(3940124) Then
                Title.Format = fieldFormat
                Title.Height = 180
                ' The width follows the same default rule as before. Height defaults to 205 here,
                ' replacing the 87 default.
                Title.Size = New Size(IIf(ctlWidth = 0, panelDesigner.Width - 20, ctlWidth), IIf(ctlHeight = 0, 205, ctlHeight))
                ' Children are looked up by Name. If a name did not match, Item would return
                ' Nothing, and the resulting exception would send the builder to the Catch.
                Title.Controls.Item(StringTable.ReadString(801509)).Top = 16
                Title.Controls.Item(StringTable.ReadString(801509)).Height = 180
                Title.Controls.Item(StringTable.ReadString(801509)).Left = 25
                Title.Controls.Item(StringTable.ReadString(801509)).Width = Title.Width - 20
                Title.Controls.Item(StringTable.ReadString(3940133)).Left = 28
                Title.Controls.Item(StringTable.ReadString(3940142)).Left = 28
                Title.Controls.Item(StringTable.ReadString(3940151)).Left = 28
                Title.Controls.Item(StringTable.ReadString(3940160)).Left = 5

                Title.Controls.Item(StringTable.ReadString(3940133)).Top = 15
                Title.Controls.Item(StringTable.ReadString(3940142)).Top = 40
                Title.Controls.Item(StringTable.ReadString(3940151)).Top = 65
                Title.Controls.Item(StringTable.ReadString(3940160)).Top = 90
                ' The label is widened to almost the designer's width and set 16 tall, so it works
                ' as a header row above the buttons and image.
                Title.Controls.Item(StringTable.ReadString(3940010)).Width = panelDesigner.Width - 20
                Title.Controls.Item(StringTable.ReadString(3940010)).Height = 16
                ' The preview's final height comes from the panel's height after resizing. A
                ' default of 205 gives 200, which overrides the 180 set a few lines above.
                Title.Controls.Item(StringTable.ReadString(801509)).Height = Title.Height - 5
            End If

            ' The advance uses the final height, so the alternate layout moves _nextTop by 210
            ' when its default height is used.
            _nextTop += Title.Height + 5
            panelDesigner.Controls.Add(Title)

            ShowPropertiesBox(Title)
            EnableDrag(Title)

            Return Title

        Catch ex As Exception
            ' Unlike the other three builders, this one returns Nothing on failure, so callers
            ' must check for a missing panel.
            Return Nothing
        End Try
    End Function
End Class
End Namespace
