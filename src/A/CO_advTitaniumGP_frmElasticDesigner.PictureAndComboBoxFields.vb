' Builds design-time field widgets for the designer surface. Each function creates an advPanel
' container, fills it with child controls, places it on CO_panelDesigner and returns it. Both
' functions share CO_iLastTop as a running vertical cursor, so panels created without an explicit
' left coordinate stack downward with a 10-pixel gap. Each panel gets its names from
' CO_GetNewPanelName and the shared mouse and paint handlers, and is then passed to
' ShowPropertiesBox and CO_MakeDraggable. Children get fixed names so they can be reached later
' through Controls("...").
Imports daltaDex

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
  Inherits System.Windows.Forms.Form

#Region "Designer Controls"

  ''' <summary>
  ''' Optional Integer parameters defaulting to Nothing arrive as 0, so passing 0 explicitly behaves
  ''' the same as omitting the argument.
  ''' </summary>
  Private Function CO_AddPictureBox(Optional ByVal iLeft As Integer = Nothing, Optional ByVal iTop As Integer = Nothing, _
                                        Optional ByVal iWidth As Integer = Nothing, Optional ByVal iHeight As Integer = Nothing, _
                                        Optional ByVal sFormat As String = "Normal") As advPanel
    Try
      Dim oVisor As New advPanel
      Dim oPicture As New PictureBox
      Dim oBtnCalendar As New Button
      Dim oBtnExtend As New Button
      Dim oBtnExit As New Button
      Dim oBtnDownload As New Button
      Dim oLabel As New Label

      'Panel Control
      AddHandler CType(oVisor, advPanel).MouseDown, AddressOf CO_aPanelBorderDown
      AddHandler CType(oVisor, advPanel).MouseUp, AddressOf CO_aPanelBorderUp
      AddHandler CType(oVisor, advPanel).Paint, AddressOf CO_aPanelPaint
      oVisor.advName = CO_GetNewPanelName()
      oVisor.ControlType = "105003"
      oVisor.FieldName = CO_GetNewPanelName(oVisor.ControlType)
      oVisor.DataType = "3480762"
      oVisor.DisplayOnly = CBool(0)
      oVisor.Scanner = CBool(0)

      ' A zero iLeft is the signal for automatic placement; it also clears LocationReset.
      If iLeft = 0 Then
        oVisor.LocationReset = CBool(0)
      Else
        oVisor.LocationReset = CBool(1)
      End If

      If iWidth = 0 Then
        oVisor.Width = CO_panelDesigner.Width - 50
      Else
        oVisor.Width = iWidth
      End If

      If iHeight = 0 Then
        oVisor.Height = 293480762
      Else
        oVisor.Height = iHeight
      End If

      ' In automatic placement iTop is ignored even when it is given, and the panel goes at the
      ' shared cursor; for example, CO_iLastTop = 40 gives Top 40 and Left 10.
      If iLeft = 0 Then
        oVisor.Top = CO_iLastTop
        oVisor.Left = 10
      Else
        oVisor.Top = iTop
        oVisor.Left = iLeft
      End If

      'Check that top and left values
      If oVisor.Top < 0 Then
        oVisor.Top = 10
      End If

      If oVisor.Left < 0 Then
        oVisor.Left = 10
      End If

      oVisor.BackgroundImage = My.Resources.tab_arrow_right
      oVisor.BackgroundImageLayout = ImageLayout.Stretch

      ' The label shows the field name generated above, so it must be set after FieldName is
      ' assigned.
      oLabel.Text = oVisor.FieldName
      oLabel.Name = "Label"
      oLabel.Width = 102
      oLabel.Height = 17
      oLabel.Left = 30
      oVisor.Controls.Add(oLabel)

      oBtnCalendar.Left = 6
      oBtnCalendar.Top = 0
      oBtnCalendar.Width = 20
      oBtnCalendar.Name = "btnCalendar"
      oBtnCalendar.Image = My.Resources.tab_folder

      oBtnExtend.Left = 30
      oBtnExtend.Top = 0
      oBtnExtend.Width = 20
      oBtnExtend.Name = "btnExtend"
      oBtnExtend.Image = My.Resources.tab_arrow_right

      oBtnExit.Left = 53
      oBtnExit.Top = 0
      oBtnExit.Width = 20
      oBtnExit.Name = "btnExit"
      oBtnExit.Image = My.Resources.Toolbar_Delete

      oBtnDownload.Left = 76
      oBtnDownload.Top = 0
      oBtnDownload.Width = 20
      oBtnDownload.Name = "btnDownload"
      oBtnDownload.Visible = False
      oBtnDownload.Image = CType(My.Resources.tab_icon_download, System.Drawing.Bitmap)


      'Picture box
      oPicture.Image = My.Resources.SanDiego
      oPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      oPicture.SizeMode = PictureBoxSizeMode.StretchImage
      oPicture.Left = 5
      oPicture.Height = oVisor.Height - 6
      oPicture.Enabled = 0
      oPicture.Width = oVisor.Width - 10
      oPicture.Name = "PictureBox"
      oPicture.Anchor = AnchorStyles.Bottom

      ' The children must be added before the "Normal" block, because that block looks them up by
      ' name and Controls("...") would return Nothing for a child not yet added.
      oVisor.Controls.Add(oPicture)
      oVisor.Controls.Add(oBtnCalendar)
      oVisor.Controls.Add(oBtnExtend)
      oVisor.Controls.Add(oBtnExit)
      oVisor.Controls.Add(oBtnDownload)

      ' For "Normal" the panel is resized to a single 25-pixel row unless iHeight was given, and
      ' its width falls back to the designer width minus 10 instead of minus 50. The buttons are
      ' also moved to new horizontal positions.
      If sFormat = "Normal" Then
        oVisor.Format = sFormat
        oVisor.Height = 25
        oVisor.Size = New Size(IIf(iWidth = 0, CO_panelDesigner.Width - 10, iWidth), IIf(iHeight = 0, 25, iHeight))
        'Arrange position of controls of oVisor
        oVisor.Controls("PictureBox").Top = 15
        oVisor.Controls("PictureBox").Height = 19
        oVisor.Controls("PictureBox").Left = 5
        oVisor.Controls("PictureBox").Width = oVisor.Width - 10
        oVisor.Controls("btnCalendar").Left = 76
        oVisor.Controls("btnExtend").Left = 6
        oVisor.Controls("btnExit").Left = 30
        oVisor.Controls("btnDownload").Left = 53

        oVisor.Controls("btnCalendar").Top = 0
        oVisor.Controls("btnExtend").Top = 0
        oVisor.Controls("btnExit").Top = 0
        oVisor.Controls("btnDownload").Top = 0

        oVisor.Controls("Label").Width = CO_panelDesigner.Width - 20
        oVisor.Controls("Label").Height = 16
        ' Uses the final panel height, so with the default of 25 the picture height becomes 19.
        oVisor.Controls("PictureBox").Height = oVisor.Height - 6
      End If
      ' The cursor advances only after the final height is known; for example, a 25-pixel panel at
      ' Top 40 moves CO_iLastTop to 75.
      CO_iLastTop = CO_iLastTop + oVisor.Height + 10

      CO_panelDesigner.Controls.Add(oVisor)


      ShowPropertiesBox(oVisor)
      CO_MakeDraggable(oVisor)

      Return oVisor
    Catch ex As Exception
      ' A bare Throw rethrows the exception with its original stack trace, so callers see the
      ' failure unchanged.
      Throw
    End Try
  End Function

  ''' <summary>
  ''' Follows the same placement and registration steps as CO_AddPictureBox, but it has no format
  ''' option and defaults to a 25-pixel height.
  ''' </summary>
  Private Function CO_AddComboBox(Optional ByVal iLeft As Integer = Nothing, Optional ByVal iTop As Integer = Nothing, _
                                        Optional ByVal iWidth As Integer = Nothing, Optional ByVal iHeight As Integer = Nothing) As advPanel

    Try
      Dim oVisor As New advPanel
      Dim oButton As New Button
      Dim oCombo As New ComboBox
      Dim oPic As New PictureBox
      Dim oLabel As New Label

      'Panel Control
      AddHandler CType(oVisor, advPanel).MouseDown, AddressOf CO_aPanelBorderDown
      AddHandler CType(oVisor, advPanel).MouseUp, AddressOf CO_aPanelBorderUp
      AddHandler CType(oVisor, advPanel).Paint, AddressOf CO_aPanelPaint
      oVisor.advName = CO_GetNewPanelName()
      oVisor.ControlType = "70889"
      oVisor.FieldName = CO_GetNewPanelName(oVisor.ControlType)
      oVisor.DataType = "133191"
      oVisor.DisplayOnly = CBool(0)
      ' Sets empty starting values for the combo-specific properties, so a new field starts with
      ' no SQL script and no list values.
      oVisor.MaxLength = 0
      oVisor.SQLScript = ""

      oVisor.Extend = CBool(0)
      oVisor.PreviousExtend = CBool(0)
      oVisor.ComboValues = ""

      If iWidth = 0 Then
        oVisor.Width = CO_panelDesigner.Width - 50
      Else
        oVisor.Width = iWidth
      End If

      If iHeight = 0 Then
        oVisor.Height = 25
      Else
        oVisor.Height = iHeight
      End If

      If iLeft = 0 Then
        oVisor.LocationReset = CBool(0)
      Else
        oVisor.LocationReset = CBool(1)
      End If

      If iLeft = 0 Then
        oVisor.Top = CO_iLastTop
        oVisor.Left = 10
      Else
        oVisor.Top = iTop
        oVisor.Left = iLeft
      End If

      'Check that top and left values
      If oVisor.Top < 0 Then
        oVisor.Top = 10
      End If

      If oVisor.Left < 0 Then
        oVisor.Left = 10
      End If


      oPic.Image = My.Resources.edHandler
      oPic.Width = 16
      oPic.Height = 16
      oPic.Left = 5
      oPic.Top = 4
      oPic.Enabled = CBool(0)
      oVisor.Controls.Add(oPic)


      oLabel.Text = oVisor.FieldName
      oLabel.TextAlign = ContentAlignment.MiddleLeft
      oLabel.Width = 75
      oLabel.Top = 0
      oLabel.Left = 25
      oLabel.Height = 22
      oLabel.Enabled = CBool(0)
      oLabel.Name = "Label"
      oVisor.Controls.Add(oLabel)

      oCombo.Left = 5
      oCombo.Top = 26
      oCombo.Enabled = CBool(0)
      ' The combo's width follows the designer width and not the panel width, so an explicit
      ' iWidth does not resize it.
      oCombo.Width = CO_panelDesigner.Width - 60
      oCombo.Text = ""
      ' The combo is given the name "PictureBox", so Controls("PictureBox") on this panel returns
      ' the combo.
      oCombo.Name = "PictureBox"
      oCombo.Anchor = AnchorStyles.Bottom
      oVisor.Controls.Add(oCombo)

      oButton = New Button
      oButton.Top = 5
      ' The button is placed relative to the panel width; for example, a width of 300 puts it at
      ' Left 265.
      oButton.Left = oVisor.Width - 35
      oButton.Name = "btnCalendar"
      oButton.Image = CType(My.Resources.resultset_next, System.Drawing.Bitmap)
      oButton.FlatStyle = FlatStyle.Flat
      oButton.BackColor = Color.Transparent
      oButton.FlatAppearance.BorderSize = 0
      oVisor.Controls.Add(oButton)

      ' Advances the shared cursor with the same 10-pixel gap used by CO_AddPictureBox, so the two
      ' kinds of panel stack together.
      CO_iLastTop = CO_iLastTop + oVisor.Height + 10

      oCombo.Enabled = CBool(0)

      CO_panelDesigner.Controls.Add(oVisor)
      ShowPropertiesBox(oVisor)
      CO_MakeDraggable(oVisor)

      Return oVisor
    Catch ex As Exception
      Throw
    End Try
  End Function

#End Region

End Class
End Namespace
