' Builds the field panels the form designer offers: a multiline comments box, a "ComboBox"
' list-of-values panel, a date picker and a file/link picture area. Each one is wrapped in a
' daltaDex.advPanel. Every builder follows the same path: attach the shared mouse and paint
' handlers, name the panel through CO_GetNewPanelName, size and place it, add its child controls,
' then add it to CO_panelDesigner and pass it to ShowPropertiesBox and CO_MakeDraggable. The
' builders share CO_iLastTop, the running vertical position used to stack panels one below
' another, and each call moves it down by the new panel's height plus a gap.
Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a multiline comment field panel. The value 999999 in iLeft, iWidth or iHeight asks for a default;
    ''' any other value is used as given. Omitted arguments are 0, not 999999, so a call with no
    ''' arguments gives a zero-sized panel at 0,0.
    ''' </summary>
    Private Function CO_AddComments(Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0, Optional ByVal iHeight As Integer = 0) As daltaDex.advPanel
        ' The Catch only rethrows, so any exception reaches the caller with its stack trace
        ' intact. A failure before Controls.Add leaves no new panel in the designer, but
        ' CO_iLastTop may already have been advanced.
        Try
            Dim aPanel As New daltaDex.advPanel
            Dim aTextBox As New TextBox
            Dim aButton As New Button
            Dim aLabel As New Label

            ' All four builders attach these same three handlers, so border mouse handling and
            ' painting behave the same for every field type.
            AddHandler aPanel.MouseDown, New MouseEventHandler(AddressOf CO_aPanelBorderDown)
            AddHandler aPanel.MouseUp, New MouseEventHandler(AddressOf CO_aPanelBorderUp)
            AddHandler aPanel.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf CO_aPanelPaint)

            ' CO_GetNewPanelName is called twice: once without an argument for advName, and once
            ' with the control type for FieldName. ControlType must therefore be set before the
            ' FieldName call.
            aPanel.advName = CO_GetNewPanelName()
            aPanel.ControlType = "Comments"
            aPanel.FieldName = CO_GetNewPanelName(aPanel.ControlType)
            aPanel.Format = "Text box"
            aPanel.DataType = "Data"
            aPanel.DisplayOnly = False

            ' The default width follows the designer: a 500-pixel-wide CO_panelDesigner gives a
            ' 480-pixel panel.
            If iWidth = 999999 Then
                aPanel.Width = CO_panelDesigner.Width - 20
            Else
                aPanel.Width = iWidth
            End If

            If iHeight = 999999 Then
                aPanel.Height = 300
            Else
                aPanel.Height = iHeight
            End If

            ' Only iLeft controls reset and stacking. When iLeft is 999999, iTop is ignored and the panel
            ' goes to the running top at left 10.
            If iLeft = 999999 Then
                aPanel.LocationReset = False
            Else
                aPanel.LocationReset = True
            End If


            If iLeft = 999999 Then
                aPanel.Top = CO_iLastTop
                aPanel.Left = 10
            Else
                aPanel.Top = iTop
                aPanel.Left = iLeft
            End If

            ' Negative coordinates are pulled to 10, so an iTop of -5 becomes 10. Zero is kept as
            ' 0.
            If aPanel.Top < 0 Then
                aPanel.Top = 10
            End If

            If aPanel.Left < 0 Then
                aPanel.Left = 10
            End If

            aPanel.BackgroundImage = My.Resources.tab_arrow_right
            aPanel.BackgroundImageLayout = ImageLayout.Stretch

            ' The title label shows FieldName, so this line must come after FieldName is assigned.
            aLabel.Text = aPanel.FieldName
            aLabel.Name = "lblTitle"
            aLabel.Height = 20
            aLabel.Width = CO_panelDesigner.Width - 20
            aLabel.Left = 0
            aPanel.Controls.Add(aLabel)

            aTextBox.Left = 5
            aTextBox.Top = 30
            ' The width is taken from the designer rather than the panel, so with a small explicit
            ' iWidth the text box can be wider than its panel.
            aTextBox.Width = CO_panelDesigner.Width - 10
            aTextBox.Text = ""
            aTextBox.Multiline = True
            ' The height leaves 30 pixels above for the title and 30 below. With the default 300,
            ' the box is 240 high, from y 30 to 270.
            aTextBox.Height = aPanel.Height - 60
            aTextBox.Enabled = True
            aTextBox.Name = "fieldArea"
            ' Anchoring on all four sides makes the text box grow and shrink with the panel when
            ' the panel is resized later.
            aTextBox.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            aPanel.Controls.Add(aTextBox)

            aButton.Left = 0
            aButton.Top = 2
            aButton.Width = 15
            aButton.Image = My.Resources.tab_page_edit
            aPanel.Controls.Add(aButton)

            ' CO_iLastTop moves down even when explicit coordinates were given, so the next
            ' stacked panel still lands below. For example, a running top of 10 plus a default
            ' height of 300 and a 5-pixel gap puts the next panel at 315.
            CO_iLastTop += aPanel.Height + 5

            ' The text box stays enabled but read-only, so in the designer its text can be
            ' selected but not typed into.
            aTextBox.ReadOnly = True

            Me.CO_panelDesigner.Controls.Add(aPanel)

            ' The panel is already parented to CO_panelDesigner before it reaches the properties
            ' box and the drag setup.
            ShowPropertiesBox(aPanel)
            CO_MakeDraggable(aPanel)
            Return aPanel
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Builds a panel whose ControlType is "ComboBox" and whose DataType is "List of Values". It
    ''' holds only an icon and a title label. The default height is 80, and it uses the same 999999
    ''' and placement rules as CO_AddComments.
    ''' </summary>
    Private Function CO_AddLabel(Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0, Optional ByVal iHeight As Integer = 0) As daltaDex.advPanel
        Try
            Dim aPanel As New daltaDex.advPanel
            Dim aLabel As New Label
            Dim aIcon As New PictureBox

            AddHandler aPanel.MouseDown, New MouseEventHandler(AddressOf CO_aPanelBorderDown)
            AddHandler aPanel.MouseUp, New MouseEventHandler(AddressOf CO_aPanelBorderUp)
            AddHandler aPanel.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf CO_aPanelPaint)

            aPanel.advName = CO_GetNewPanelName()
            aPanel.ControlType = "ComboBox"
            aPanel.FieldName = CO_GetNewPanelName(aPanel.ControlType)
            aPanel.DataType = "List of Values"
            aPanel.DisplayOnly = False
            ' MaxLength is set to 0 here. None of the other builders set it.
            aPanel.MaxLength = 0

            If iWidth = 999999 Then
                aPanel.Width = CO_panelDesigner.Width - 20
            Else
                aPanel.Width = iWidth
            End If

            If iHeight = 999999 Then
                aPanel.Height = 80
            Else
                aPanel.Height = iHeight
            End If

            ' As in the other builders, only iLeft chooses between explicit placement
            ' (LocationReset True) and stacking at CO_iLastTop (LocationReset False).
            If iLeft = 999999 Then
                aPanel.LocationReset = False
            Else
                aPanel.LocationReset = True
            End If

            If iLeft = 999999 Then
                aPanel.Top = CO_iLastTop
                aPanel.Left = 10
            Else
                aPanel.Top = iTop
                aPanel.Left = iLeft
            End If

            If aPanel.Top < 0 Then
                aPanel.Top = 10
            End If

            If aPanel.Left < 0 Then
                aPanel.Left = 10
            End If

            ' The 10-by-10 icon sits at x 3, just left of the title label, which starts at x 15.
            aIcon.Image = My.Resources.edHandler
            aIcon.Width = 10
            aIcon.Height = 10
            aIcon.Left = 3
            aIcon.Top = 5
            aIcon.Enabled = True
            aPanel.Controls.Add(aIcon)

            aLabel.Text = aPanel.FieldName
            aLabel.TextAlign = ContentAlignment.MiddleLeft
            aLabel.Width = CO_panelDesigner.Width - 20
            aLabel.Top = 0
            aLabel.Left = 15
            aLabel.Height = 20
            aLabel.Enabled = True
            aLabel.Name = "lblTitle"
            ' This is the only builder that gives its title an explicit font.
            aLabel.Font = New Font(FontFamily.GenericSansSerif, 8.5, FontStyle.Regular)
            aLabel.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

            aPanel.Controls.Add(aLabel)
            ' Adds the height plus a 5-pixel gap. The default 80-pixel panel moves the running top
            ' by 85.
            CO_iLastTop += aPanel.Height + 5

            Me.CO_panelDesigner.Controls.Add(aPanel)
            ShowPropertiesBox(aPanel)
            CO_MakeDraggable(aPanel)
            Return aPanel
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Builds a date field panel with a default height of 55: a title row above and a long-format
    ''' DateTimePicker at y 30.
    ''' </summary>
    Private Function CO_AddDate(Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0, Optional ByVal iHeight As Integer = 0) As daltaDex.advPanel
        Try
            Dim aPanel As New daltaDex.advPanel
            Dim aDatePicker As New DateTimePicker
            Dim aLabel As New Label
            Dim aIcon As New PictureBox

            AddHandler aPanel.MouseDown, New MouseEventHandler(AddressOf CO_aPanelBorderDown)
            AddHandler aPanel.MouseUp, New MouseEventHandler(AddressOf CO_aPanelBorderUp)
            AddHandler aPanel.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf CO_aPanelPaint)

            ' Unlike the other builders, this one sets ControlType and FieldName before advName.
            ' Both still come from CO_GetNewPanelName.
            aPanel.ControlType = "DateBox"
            aPanel.FieldName = CO_GetNewPanelName(aPanel.ControlType)
            aPanel.DataType = "Date"
            ' DefaultValue is set to an empty string here because the picker's starting value is
            ' read from it below, and Trim is called on it there.
            aPanel.DefaultValue = ""
            aPanel.DisplayOnly = False
            aPanel.advName = CO_GetNewPanelName()

            If iWidth = 999999 Then
                aPanel.Width = CO_panelDesigner.Width - 20
            Else
                aPanel.Width = iWidth
            End If

            If iHeight = 999999 Then
                aPanel.Height = 55
            Else
                aPanel.Height = iHeight
            End If

            If iLeft = 999999 Then
                aPanel.LocationReset = False
            Else
                aPanel.LocationReset = True
            End If

            If iLeft = 999999 Then
                aPanel.Top = CO_iLastTop
                aPanel.Left = 10
            Else
                aPanel.Top = iTop
                aPanel.Left = iLeft
            End If

            If aPanel.Top < 0 Then
                aPanel.Top = 10
            End If

            If aPanel.Left < 0 Then
                aPanel.Left = 10
            End If

            ' Decimals is 0 for a date field.
            aPanel.Decimals = 0

            aIcon.Image = My.Resources.edHandler
            aIcon.Width = 10
            aIcon.Height = 10
            aIcon.Left = 3
            aIcon.Top = 5
            aIcon.Enabled = True
            aPanel.Controls.Add(aIcon)

            aLabel.Text = aPanel.FieldName
            aLabel.TextAlign = ContentAlignment.MiddleLeft
            aLabel.Width = 20
            aLabel.Top = 0
            aLabel.Left = 15
            aLabel.Height = 20
            aLabel.Enabled = True
            aLabel.Name = "lblTitle"
            aPanel.Controls.Add(aLabel)

            aDatePicker.Left = 5
            aDatePicker.Top = 30
            aDatePicker.Format = DateTimePickerFormat.Long
            ' The picker width follows the panel, not the designer: a 480-pixel panel gives a
            ' 470-pixel picker.
            aDatePicker.Width = aPanel.Width - 10
            aDatePicker.Enabled = True
            ' With no default value, the picker starts at today's date.
            aDatePicker.Value = CDate(If(aPanel.DefaultValue.Trim = String.Empty, FormatDateTime(Today.Date, DateFormat.ShortDate), aPanel.DefaultValue))
            aDatePicker.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            aDatePicker.Name = "fieldArea"
            aPanel.Controls.Add(aDatePicker)
            ' With the default height of 55, the running top moves by 60.
            CO_iLastTop += aPanel.Height + 5
            aDatePicker.Enabled = True
            Me.CO_panelDesigner.Controls.Add(aPanel)

            ShowPropertiesBox(aPanel)
            CO_MakeDraggable(aPanel)
            Return aPanel
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Builds a panel whose ControlType is "Link". It shows a centred picture in a 240-pixel-high
    ''' area under a title and a folder button. The default height is 300, and unlike the other
    ''' builders it sets no DataType or DisplayOnly.
    ''' </summary>
    Private Function CO_AddFiles(Optional ByVal iLeft As Integer = 0, Optional ByVal iTop As Integer = 0, Optional ByVal iWidth As Integer = 0, Optional ByVal iHeight As Integer = 0) As daltaDex.advPanel
        Try
            Dim aPanel As New daltaDex.advPanel
            Dim aPicture As New PictureBox
            Dim aButton As New Button
            Dim aLabel As New Label

            AddHandler aPanel.MouseDown, New MouseEventHandler(AddressOf CO_aPanelBorderDown)
            AddHandler aPanel.MouseUp, New MouseEventHandler(AddressOf CO_aPanelBorderUp)
            AddHandler aPanel.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf CO_aPanelPaint)

            aPanel.advName = CO_GetNewPanelName()
            aPanel.ControlType = "Link"
            aPanel.FieldName = CO_GetNewPanelName(aPanel.ControlType)

            If iWidth = 999999 Then
                aPanel.Width = CO_panelDesigner.Width - 20
            Else
                aPanel.Width = iWidth
            End If

            If iHeight = 999999 Then
                aPanel.Height = 300
            Else
                aPanel.Height = iHeight
            End If


            If iLeft = 999999 Then
                aPanel.LocationReset = False
            Else
                aPanel.LocationReset = True
            End If


            If iLeft = 999999 Then
                aPanel.Top = CO_iLastTop
                aPanel.Left = 10
            Else
                aPanel.Top = iTop
                aPanel.Left = iLeft
            End If

            If aPanel.Top < 0 Then
                aPanel.Top = 10
            End If

            If aPanel.Left < 0 Then
                aPanel.Left = 10
            End If

            aPanel.BackgroundImage = My.Resources.tab_arrow_right
            aPanel.BackgroundImageLayout = ImageLayout.Stretch

            aLabel.Text = aPanel.FieldName
            aLabel.Name = "lblTitle"
            aLabel.Height = 20
            aLabel.Width = 20
            aLabel.Left = 3
            aPanel.Controls.Add(aLabel)

            aPicture.Left = 7
            aPicture.Top = 32
            ' The picture area's width comes from the panel width minus 10, so it matches custom
            ' widths.
            aPicture.Width = aPanel.Width - 10
            aPicture.Image = My.Resources.Files
            ' The height is fixed at 240 and the picture is not anchored to the bottom, so it
            ' widens with the panel but does not grow taller. From y 32 it reaches y 272, inside
            ' the default 300.
            aPicture.Height = 240
            aPicture.Enabled = True
            aPicture.SizeMode = PictureBoxSizeMode.CenterImage
            aPicture.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            aPicture.Name = "fieldArea"
            aPanel.Controls.Add(aPicture)

            aButton.Left = 0
            aButton.Top = 0
            aButton.Width = 20
            aButton.Image = My.Resources.Tab_Folder1
            aPanel.Controls.Add(aButton)

            ' This builder uses a 7-pixel gap instead of 5, so a default file panel moves the
            ' running top by 307.
            CO_iLastTop += aPanel.Height + 7

            Me.CO_panelDesigner.Controls.Add(aPanel)

            ShowPropertiesBox(aPanel)
            CO_MakeDraggable(aPanel)
            Return aPanel
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
End Namespace
