' Sets up a scanning form around a TWAIN control: on load it reads two config values, fills the
' view-mode and resolution lists, builds a floating tip label and a hidden load-image picture box,
' then lists the scanner sources. Picture boxes act as tool buttons; they start disabled and are
' re-enabled as a group, with the four navigation boxes gated on the position in the image buffer.
' The mouse handlers share one tip label, showing a box's Tag on hover and hiding it on leave.
' CO_InitUI must run before CO_InitDefaultValueForTWAIN, because the latter selects entries in
' combo boxes that CO_InitUI fills.
Imports Microsoft.Dexterity.Applications
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A

    Partial Class CO_advTitaniumGP_frmScan
        Inherits Microsoft.Dexterity.Shell.DexUIForm

        Private CO_currentImageIndex As Integer
        Private CO_isToCrop As Boolean
        Private CO_infoLabel As Label  'tooltips for picboxes
        ''' <summary>
        ''' Created in CO_InitUI and hosted in CO_panelSource; it starts hidden with empty text.
        ''' </summary>
        Private CO_lbLoadImageInfo As Label
        ''' <summary>
        ''' WithEvents makes the Handles clauses below attach to whatever box is assigned here. So
        ''' the handlers only take effect once CO_InitUI creates the box.
        ''' </summary>
        Private WithEvents CO_picboxLoadImage As System.Windows.Forms.PictureBox

#Region "Form Load"
        Private Sub CO_DotNetTWAINDemo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' An exception at any step ends the whole sub without a message, and every later step
            ' is skipped. For example, if a config read throws, the UI lists are never built.
            Try
                CO_currentImageIndex = 0
                CO_isToCrop = False
                CO_DynamicDotNetTwain1.LicenseKeys = "<LICENSE_KEY>"
                ' Fills the subscription key and base URI fields that other code in the class
                ' reads.
                CO_subscriptionKey = CO_tgpCheckConfig("subscriptionKey", "Config/subscriptionKey", "", "", CO_isWriteLogError, True)
                CO_uriBase = CO_tgpCheckConfig("uriBase", "Config/uriBase", "", "", CO_isWriteLogError, True)
                CO_InitUI()
                CO_InitDefaultValueForTWAIN()
                CO_btnReturn.Height = 25
            Catch ex As Exception
            End Try
        End Sub

        Private Sub CO_InitUI()
            Try
                CO_DynamicDotNetTwain1.Visible = False
                ' All tool buttons begin disabled. CO_EnableAllFunctionButtons is the counterpart
                ' that turns them back on.
                CO_DisableAllFunctionButtons()
                CO_cbxViewMode.Items.Clear()
                ' Insert with explicit indexes fixes the order, so index 0 is Fit To Window.
                ' CO_InitDefaultValueForTWAIN selects that index later.
                CO_cbxViewMode.Items.Insert(0, "Fit To Window")
                CO_cbxViewMode.Items.Insert(1, "Fit To Width")
                CO_cbxViewMode.Items.Insert(2, "Fit To Height")
                CO_cbxViewMode.Items.Insert(3, "50%")
                CO_cbxViewMode.Items.Insert(4, "Image's True Size")
                ' Resolutions in dots per inch: the scan reads the chosen entry as a number.
                CO_cbxResolution.Items.Clear()
                ' Index 0, "100", is the default that CO_InitDefaultValueForTWAIN selects.
                CO_cbxResolution.Items.Insert(0, "100")
                CO_cbxResolution.Items.Insert(1, "150")
                CO_cbxResolution.Items.Insert(2, "200")
                CO_cbxResolution.Items.Insert(3, "300")
                ' Scan and save start disabled. Scan is re-enabled only when at least one TWAIN
                ' source is found; save is not enabled anywhere in this code.
                CO_DisableControls(CO_picBoxScan)
                CO_DisableControls(CO_picBoxSave)
                ' A single label serves every hover tip. AutoSize lets it grow to fit each Tag
                ' text.
                CO_infoLabel = New Label
                CO_infoLabel.Text = ""
                CO_infoLabel.Visible = False
                CO_infoLabel.AutoSize = True
                CO_infoLabel.Name = "CO_labelInfoCandidate"
                CO_infoLabel.BackColor = Color.White
                CO_infoLabel.BorderStyle = BorderStyle.FixedSingle
                CO_infoLabel.Font = New System.Drawing.Font(CO_tgpFonts, 10, System.Drawing.FontStyle.Regular,
                                    System.Drawing.GraphicsUnit.Point, CType(0, Byte))

                CO_infoLabel.BringToFront()
                ' The label belongs to the form itself rather than a panel, so its Location uses
                ' the same form-client coordinates that the hover handler computes with
                ' PointToClient.
                Me.Controls.Add(CO_infoLabel)

                CO_lbLoadImageInfo = New System.Windows.Forms.Label
                CO_lbLoadImageInfo.AutoSize = True
                CO_lbLoadImageInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(161, Byte), Integer))
                CO_lbLoadImageInfo.Font = New System.Drawing.Font(CO_tgpFonts, 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                CO_lbLoadImageInfo.Location = New System.Drawing.Point(140, 320)
                CO_lbLoadImageInfo.Name = "CO_lbLoadImageInfo"
                CO_lbLoadImageInfo.Size = New System.Drawing.Size(75, 13)
                CO_lbLoadImageInfo.TabIndex = 29
                CO_lbLoadImageInfo.Text = ""
                CO_lbLoadImageInfo.Visible = False

                ' Assigning the WithEvents field is what attaches the MouseDown, MouseEnter and
                ' MouseLeave handlers to this new box.
                Me.CO_picboxLoadImage = New System.Windows.Forms.PictureBox()
                CType(Me.CO_picboxLoadImage, System.ComponentModel.ISupportInitialize).BeginInit()
                Me.CO_picboxLoadImage.Image = Global.My.Resources.Resources.CO_scanner_icon_28307
                Me.CO_picboxLoadImage.Location = New System.Drawing.Point(111, 4)
                Me.CO_picboxLoadImage.Name = "CO_picboxLoadImage"
                Me.CO_picboxLoadImage.Size = New System.Drawing.Size(44, 30)
                Me.CO_picboxLoadImage.TabIndex = 28
                Me.CO_picboxLoadImage.TabStop = False
                Me.CO_picboxLoadImage.Tag = ""
                Me.CO_picboxLoadImage.Visible = False
                CType(Me.CO_picboxLoadImage, System.ComponentModel.ISupportInitialize).EndInit()

                ' Both controls are children of CO_panelSource, so the points (140, 320) and (111,
                ' 4) are measured from that panel's corner, not the form's.
                CO_panelSource.Controls.Add(CO_lbLoadImageInfo)
                CO_panelSource.Controls.Add(CO_picboxLoadImage)
            Catch ex As Exception
            End Try
        End Sub

        Private Sub CO_InitDefaultValueForTWAIN()
            Try
                CO_DynamicDotNetTwain1.IfFitWindow = True
                CO_DynamicDotNetTwain1.MouseShape = True
                CO_DynamicDotNetTwain1.SetViewMode(-1, -1)
                CO_cbxViewMode.SelectedIndex = 0

                Dim i As Integer
                ' This inner Try shows the error text in a message box. Failures in the view-mode
                ' lines above fall through to the silent outer catch instead.
                Try
                    ' With zero sources, the source list stays empty, the scan box stays disabled
                    ' from CO_InitUI, and no source is selected.
                    If CO_DynamicDotNetTwain1.SourceCount > 0 Then
                        For i = 0 To CO_DynamicDotNetTwain1.SourceCount - 1
                            ' Items are added in source-index order, so a combo index equals the
                            ' TWAIN source index used by SelectSourceByIndex below.
                            CO_cbxSource.Items.Add(CO_DynamicDotNetTwain1.SourceNameItems(CShort(i)))
                        Next
                        CO_cbxSource.Enabled = True
                        CO_chkShowUI.Enabled = True
                        CO_chkADF.Enabled = True
                        CO_chkDuplex.Enabled = True
                        CO_cbxResolution.Enabled = True
                        CO_EnableControls(CO_picBoxScan)
                        CO_cbxSource.SelectedIndex = 0
                        CO_rdbtnGray.Checked = True
                        CO_cbxResolution.SelectedIndex = 0
                        ' Selects the device that matches the first combo entry. The gray colour
                        ' mode and the first resolution are set just before this as defaults.
                        CO_DynamicDotNetTwain1.SelectSourceByIndex(CO_cbxSource.SelectedIndex)
                    End If
                Catch excp As Exception
                    Dim error_str As String = excp.Message
                    MessageBox.Show(error_str)
                    Exit Sub
                End Try
            Catch ex As Exception
            End Try
        End Sub
#End Region

#Region "Draw background image..."
        Private Sub CO_DrawBackground()
        End Sub
#End Region

#Region "User presses mouse to choose Buttons"
        ''' <summary>
        ''' Covers all 22 boxes, the four navigation boxes included.
        ''' </summary>
        Private Sub CO_DisableAllFunctionButtons()
            Try
                CO_DisableControls(CO_picboxHand)
                CO_DisableControls(CO_picboxPoint)
                CO_DisableControls(CO_picboxCrop)
                CO_DisableControls(CO_picboxRotate)
                CO_DisableControls(CO_picboxRotateRight)
                CO_DisableControls(CO_picboxRotateLeft)
                CO_DisableControls(CO_picboxMirror)
                CO_DisableControls(CO_picboxFlip)
                CO_DisableControls(CO_picboxLine)
                CO_DisableControls(CO_picboxEllipse)
                CO_DisableControls(CO_picboxRectangle)
                CO_DisableControls(CO_picboxText)
                CO_DisableControls(CO_picboxZoom)
                CO_DisableControls(CO_picboxResample)
                CO_DisableControls(CO_picboxZoomIn)
                CO_DisableControls(CO_picboxZoomOut)
                CO_DisableControls(CO_picboxDelete)
                CO_DisableControls(CO_picboxDeleteAll)
                CO_DisableControls(CO_picboxFirst)
                CO_DisableControls(CO_picboxPrevious)
                CO_DisableControls(CO_picboxNext)
                CO_DisableControls(CO_picboxLast)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The 18 editing boxes are always enabled. The four navigation boxes change state only
        ''' when the buffer holds images; with an empty buffer they keep their previous state.
        ''' </summary>
        Private Sub CO_EnableAllFunctionButtons()
            Try
                CO_EnableControls(CO_picboxHand)
                CO_EnableControls(CO_picboxPoint)
                CO_EnableControls(CO_picboxCrop)
                CO_EnableControls(CO_picboxRotate)
                CO_EnableControls(CO_picboxRotateRight)
                CO_EnableControls(CO_picboxRotateLeft)
                CO_EnableControls(CO_picboxMirror)
                CO_EnableControls(CO_picboxFlip)
                CO_EnableControls(CO_picboxLine)
                CO_EnableControls(CO_picboxEllipse)
                CO_EnableControls(CO_picboxRectangle)
                CO_EnableControls(CO_picboxText)
                CO_EnableControls(CO_picboxZoom)
                CO_EnableControls(CO_picboxResample)
                CO_EnableControls(CO_picboxZoomIn)
                CO_EnableControls(CO_picboxZoomOut)
                CO_EnableControls(CO_picboxDelete)
                CO_EnableControls(CO_picboxDeleteAll)
                If CO_DynamicDotNetTwain1.HowManyImagesInBuffer > 0 Then
                    CO_EnableControls(CO_picboxFirst)
                    CO_EnableControls(CO_picboxPrevious)
                    CO_EnableControls(CO_picboxNext)
                    CO_EnableControls(CO_picboxLast)
                    ' Worked example with 3 buffered images: at index 0, First and Previous are
                    ' disabled.
                    If CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer = 0 Then
                        CO_DisableControls(CO_picboxPrevious)
                        CO_DisableControls(CO_picboxFirst)
                    End If
                    ' Continuing that example, at index 2 the sum 2 + 1 equals 3, so Next and Last
                    ' are disabled. With one image, both checks hold and all four navigation boxes
                    ' end disabled.
                    If (CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer + 1) = CO_DynamicDotNetTwain1.HowManyImagesInBuffer Then
                        CO_DisableControls(CO_picboxNext)
                        CO_DisableControls(CO_picboxLast)
                    End If
                End If
                CO_checkZoom()
            Catch ex As Exception

            End Try
        End Sub

        Private Sub CO_picbox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles CO_picboxPrevious.MouseDown, CO_picboxNext.MouseDown, CO_picboxLast.MouseDown, CO_picboxFirst.MouseDown, _
                    CO_picboxDeleteAll.MouseDown, CO_picboxDelete.MouseDown, CO_picboxZoomOut.MouseDown, CO_picboxResample.MouseDown, _
                    CO_picboxZoomIn.MouseDown, CO_picboxZoom.MouseDown, CO_picboxFlip.MouseDown, CO_picboxRotateLeft.MouseDown, _
                    CO_picboxMirror.MouseDown, CO_picboxRotateRight.MouseDown, CO_picboxRotate.MouseDown, CO_picboxPoint.MouseDown, _
                    CO_picboxCrop.MouseDown, CO_picboxHand.MouseDown, CO_picboxLoadImage.MouseDown
            Dim pic As PictureBox
            Try
                ' DirectCast requires the sender to be a PictureBox; every box in the Handles list
                ' is one.
                pic = DirectCast(sender, PictureBox)
                If pic.Enabled = True Then
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub CO_picbox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles CO_picboxPrevious.MouseEnter, CO_picboxNext.MouseEnter, CO_picboxLast.MouseEnter, CO_picboxFirst.MouseEnter, _
                    CO_picboxDeleteAll.MouseEnter, CO_picboxDelete.MouseEnter, CO_picboxZoomOut.MouseEnter, CO_picboxResample.MouseEnter, _
                    CO_picboxZoomIn.MouseEnter, CO_picboxZoom.MouseEnter, CO_picboxFlip.MouseEnter, CO_picboxRotateLeft.MouseEnter, _
                    CO_picboxMirror.MouseEnter, CO_picboxRotateRight.MouseEnter, CO_picboxRotate.MouseEnter, CO_picboxPoint.MouseEnter, _
                    CO_picboxCrop.MouseEnter, CO_picboxHand.MouseEnter, CO_picboxLoadImage.MouseEnter
            Dim pic As PictureBox
            Try
                pic = DirectCast(sender, PictureBox)
                If pic.Enabled = True Then
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' CO_picboxLoadImage is absent from this list, so it never shows a tip. The Line, Ellipse,
        ''' Rectangle and Text boxes are absent from all four handler lists.
        ''' </summary>
        Private Sub CO_picbox_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles CO_picboxPrevious.MouseHover, CO_picboxNext.MouseHover, CO_picboxLast.MouseHover, CO_picboxFirst.MouseHover, _
                    CO_picboxDeleteAll.MouseHover, CO_picboxDelete.MouseHover, CO_picboxZoomOut.MouseHover, CO_picboxResample.MouseHover, _
                    CO_picboxZoomIn.MouseHover, CO_picboxZoom.MouseHover, CO_picboxFlip.MouseHover, CO_picboxRotateLeft.MouseHover, _
                    CO_picboxMirror.MouseHover, CO_picboxRotateRight.MouseHover, CO_picboxRotate.MouseHover, CO_picboxPoint.MouseHover, _
                    CO_picboxCrop.MouseHover, CO_picboxHand.MouseHover
            Dim pic As PictureBox
            Try
                pic = DirectCast(sender, PictureBox)
                ' Each box's Tag holds its tip text.
                CO_infoLabel.Text = CStr(pic.Tag)
                ' MousePosition is in screen coordinates, and PointToClient converts it to the
                ' form's client area, where the label lives. For example, a pointer at client
                ' point (200, 50) puts the label at (200, 66), 16 pixels below the pointer.
                CO_infoLabel.Location = New Point(MyBase.PointToClient(MousePosition).X, MyBase.PointToClient(MousePosition).Y + 16)
                CO_infoLabel.Visible = True
                ' Raising the label again on each hover keeps it above sibling controls added to
                ' the form after it.
                CO_infoLabel.BringToFront()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub CO_picbox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles CO_picboxPrevious.MouseLeave, CO_picboxNext.MouseLeave, CO_picboxLast.MouseLeave, CO_picboxFirst.MouseLeave, _
                    CO_picboxDeleteAll.MouseLeave, CO_picboxDelete.MouseLeave, CO_picboxZoomOut.MouseLeave, CO_picboxResample.MouseLeave, _
                    CO_picboxZoomIn.MouseLeave, CO_picboxZoom.MouseLeave, CO_picboxFlip.MouseLeave, CO_picboxRotateLeft.MouseLeave, _
                    CO_picboxMirror.MouseLeave, CO_picboxRotateRight.MouseLeave, CO_picboxRotate.MouseLeave, CO_picboxPoint.MouseLeave, _
                    CO_picboxCrop.MouseLeave, CO_picboxHand.MouseLeave, CO_picboxLoadImage.MouseLeave
            Dim pic As PictureBox
            Try
                pic = DirectCast(sender, PictureBox)
                If pic.Enabled = True Then
                End If
                ' The tip is cleared and hidden on leave whatever the box's Enabled state.
                CO_infoLabel.Text = ""
                CO_infoLabel.Visible = False
            Catch ex As Exception
            End Try
        End Sub
#End Region

    End Class
End Namespace
