' Drives the scanning form's image work: it acquires pages from a TWAIN source or loads files into
' the TWAIN control, edits the current page, sets annotation modes, and saves one page or all
' pages in a chosen format. Almost every action targets the control's buffer, using
' CurrentImageIndexInBuffer as the shared notion of "the current page". The scan and load paths
' both finish with CO_checkImageCount. Window dragging reads CO_mouse_offset, which is applied on
' each mouse move. Each handler's outer Catch rethrows unchanged, so errors still reach the
' caller.
Imports System.ComponentModel

Namespace A
Partial Public Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Added to the screen cursor position while dragging, so the form keeps the same distance from
    ''' the pointer it had when the drag began.
    ''' </summary>
    Private CO_mouse_offset As Point

    ''' <summary>
    ''' Shared MouseUp handler for the toolbar picture boxes; it casts the sender, and an invalid
    ''' cast is swallowed by the inner Catch.
    ''' </summary>
    Private Sub CO_picbox_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
    CO_picboxLoadImage.MouseUp, _
    CO_picboxFirst.MouseUp, _
    CO_picboxPrevious.MouseUp, _
    CO_picboxNext.MouseUp, _
    CO_picboxLast.MouseUp, _
    CO_picboxDelete.MouseUp, _
    CO_picboxDeleteAll.MouseUp, _
    CO_picboxZoomOut.MouseUp, _
    CO_picboxZoom.MouseUp, _
    CO_picboxZoomIn.MouseUp, _
    CO_picboxResample.MouseUp, _
    CO_picboxFlip.MouseUp, _
    CO_picboxMirror.MouseUp, _
    CO_picboxRotateLeft.MouseUp, _
    CO_picboxRotateRight.MouseUp, _
    CO_picboxRotate.MouseUp, _
    CO_picboxCrop.MouseUp, _
    CO_picboxPoint.MouseUp, _
    CO_picboxHand.MouseUp
        Try
            Dim cc As PictureBox
            Dim ex As Exception
            Try
                cc = CType(sender, PictureBox)
                If cc.Enabled Then
                End If
            Catch ex
            End Try
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Tries the PictureBox cast first and falls back to a plain Control cast. A sender that is
    ''' neither makes the fallback throw, and that exception is rethrown.
    ''' </summary>
    Private Sub CO_DisableControls(ByVal CO_sender As Object)
        Try
            Dim cc As PictureBox
            Dim ex As Exception
            Try
                cc = CType(CO_sender, PictureBox)
                cc.Enabled = False
            Catch ex
                ' The fallback covers any non-PictureBox control, such as a button or combo box.
                CType(CO_sender, Control).Enabled = False
            End Try
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors CO_DisableControls with the same cast-then-fallback order, so a non-Control sender
    ''' also ends in an exception here.
    ''' </summary>
    Private Sub CO_EnableControls(ByVal CO_sender As Object)
        Try
            Dim cc As PictureBox
            Dim ex As Exception
            Try
                cc = CType(CO_sender, PictureBox)
                cc.Enabled = True
            Catch ex
                CType(CO_sender, Control).Enabled = True
            End Try
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_lbMoveBar_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            ' The whole Button value is compared, so the form moves only while the left button is
            ' the only one held. With left and right held together, the value differs and nothing
            ' moves.
            If CType(e.Button, Int32) = MouseButtons.Left Then
                Dim p As Point
                p = Control.MousePosition
                ' Example: cursor at (500, 300) and offset (-40, -10) place the form at (460,
                ' 290).
                p.Offset(CO_mouse_offset.X, CO_mouse_offset.Y)
                Me.Location = p
            End If
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_picboxClose_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' Closes only this window and leaves the rest of the application running.
            Me.Close()
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_picboxMin_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.WindowState = FormWindowState.Minimized
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Opens one file and replaces the buffer contents instead of adding to them. The image count
    ''' is rechecked even when the dialog is cancelled.
    ''' </summary>
    Private Sub CO_picboxLoadImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxLoadImage.Click
        Try
            CO_OpenFileDialog1.Filter = "Image Files|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.tif;*.tiff|All Files|*.*"
            ' FilterIndex is 1-based, so this selects the "Image Files" entry.
            CO_OpenFileDialog1.FilterIndex = 1
            CO_OpenFileDialog1.Multiselect = False
            CO_DynamicDotNetTwain1.IfAppendImage = False
            If CO_OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim loadresult As Boolean
                loadresult = CO_DynamicDotNetTwain1.LoadImage(CO_OpenFileDialog1.FileName)
                CO_DynamicDotNetTwain1.Visible = True
            End If
            CO_checkImageCount()
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_picBoxScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picBoxScan.Click
        Try
            ' SelectedIndex is -1 when no source is chosen, so scanning is blocked until one is
            ' picked.
            If CO_cbxSource.SelectedIndex < 0 Then
                Dim dr As DialogResult
                dr = MessageBox.Show(Me, "Please select the source first. If you don't have a scan device available on the network, please try to re-install the Dynamic DotNet TWAIN for .NET SDK and select the TWAIN Driver component.", "Error")
            Else
                CO_AcquireImage()
                CO_checkImageCount()
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Order matters. The source is selected by its combo index and opened first, then capabilities
    ''' are set on the open source, and only then is acquisition started. Any exception from these
    ''' steps, including a bad resolution value, is shown in a message box and not rethrown.
    ''' </summary>
    Private Sub CO_AcquireImage()
        Try
            Dim ex As Exception
            Try
                CO_picScanBknd.Visible = True
                Dim selresult As Boolean
                ' The combo's index is passed directly as the source index, so the combo items
                ' must keep the control's source order.
                selresult = CO_DynamicDotNetTwain1.SelectSourceByIndex(CO_cbxSource.SelectedIndex)
                Dim openresult As Boolean
                openresult = CO_DynamicDotNetTwain1.OpenSource()
                CO_DynamicDotNetTwain1.IfShowUI = CO_chkShowUI.Checked
                CO_DynamicDotNetTwain1.IfFeederEnabled = CO_chkADF.Checked
                CO_DynamicDotNetTwain1.IfAutoFeed = CO_chkADF.Checked
                CO_DynamicDotNetTwain1.IfDuplexEnabled = CO_chkDuplex.Checked
                ' The source is closed once acquisition finishes, so each scan reopens it.
                CO_DynamicDotNetTwain1.IfDisableSourceAfterAcquire = True
                ' Colour mode maps to pixel type and bit depth: black-and-white gives 1 bit, gray
                ' gives 8, and anything else falls to RGB at 24.
                If CO_rdbtnBW.Checked Then
                    CO_DynamicDotNetTwain1.PixelType = Dynamsoft.DotNet.TWAIN.Enums.TWICapPixelType.TWPT_BW
                    CO_DynamicDotNetTwain1.BitDepth = 1
                ElseIf CO_rdbtnGray.Checked Then
                    CO_DynamicDotNetTwain1.PixelType = Dynamsoft.DotNet.TWAIN.Enums.TWICapPixelType.TWPT_GRAY
                    CO_DynamicDotNetTwain1.BitDepth = 8
                Else
                    CO_DynamicDotNetTwain1.PixelType = Dynamsoft.DotNet.TWAIN.Enums.TWICapPixelType.TWPT_RGB
                    CO_DynamicDotNetTwain1.BitDepth = 24
                End If
                ' Int32.Parse throws on text such as "300dpi" or an empty box. The inner Catch
                ' reports that like any control error.
                CO_DynamicDotNetTwain1.Resolution = Int32.Parse(CO_cbxResolution.Text)
                Dim acquireresult As Boolean
                acquireresult = CO_DynamicDotNetTwain1.AcquireImage()
            Catch ex
                MessageBox.Show("An exception was thrown by the Dynamsoft TWAIN control. " & ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' When the multi-page option becomes checked, the multi-page box is enabled and ticked.
    ''' Unchecking does nothing, because the sibling handler sets the box for the other choice.
    ''' </summary>
    Private Sub CO_rdbtnMultiPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim cc As RadioButton
            Dim ex As Exception
            Try
                cc = CType(sender, RadioButton)
                If cc.Checked Then
                    CO_chkMultiPage.Enabled = True
                    CO_chkMultiPage.Checked = True
                End If
            Catch ex
            End Try
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of the multi-page handler: the box stays enabled but is cleared, so TIFF and PDF
    ''' saves write only the current page.
    ''' </summary>
    Private Sub CO_rdbtnSinglePage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim cc As RadioButton
            Dim ex As Exception
            Try
                cc = CType(sender, RadioButton)
                If cc.Checked Then
                    CO_chkMultiPage.Enabled = True
                    CO_chkMultiPage.Checked = False
                End If
            Catch ex
            End Try
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns False at the first character that is neither a letter, a digit nor an underscore.
    ''' For example, "scan_01" passes and "scan-01" fails at the hyphen. An empty name never enters
    ''' the loop and returns True.
    ''' </summary>
    Private Function CO_VerifyFileName(ByVal CO_Filename As String) As Boolean
        Try
            Dim i As Int32
            For i = 0 To CO_Filename.Length - 1
                If Char.IsLetterOrDigit(CO_Filename.Chars(i)) = False And CO_Filename.Chars(i) = "_" = False And CO_Filename.Chars(i) = "" = False Then
                    Return False
                End If
            Next i
            Return True
        Catch
            Throw
        End Try
    End Function

    Private Sub CO_btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            Dim fname As String
            fname = CO_tbxSaveFileName.Text.Trim
            Dim namecheck As Boolean
            ' The check runs on the trimmed text, but the dialog below is seeded with the
            ' untrimmed text.
            namecheck = CO_VerifyFileName(fname)

            If namecheck Then
                CO_SaveFileDialog1.FileName = CO_tbxSaveFileName.Text

                ' Each format has its own If, and the combo text must match exactly. Only the
                ' matching branch runs, and text matching none of them saves nothing.
                If CO_cmbSaveType.Text = "JPG" Then
                    CO_SaveFileDialog1.Filter = "JPG(*.jpg)|*.jpg;*.jpeg|All files(*.*)|*.*"
                    CO_SaveFileDialog1.DefaultExt = "jpg"
                    If CO_SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        CO_DynamicDotNetTwain1.SaveAsJPEG(CO_SaveFileDialog1.FileName, CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
                    End If
                End If

                If CO_cmbSaveType.Text = "BMP" Then
                    CO_SaveFileDialog1.Filter = "BMP(*.bmp)|*.bmp|All files(*.*)|*.*"
                    CO_SaveFileDialog1.DefaultExt = "bmp"
                    If CO_SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim saveresult As Boolean
                        saveresult = CO_DynamicDotNetTwain1.SaveAsBMP(CO_SaveFileDialog1.FileName, CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
                    End If
                End If

                If CO_cmbSaveType.Text = "PNG" Then
                    CO_SaveFileDialog1.Filter = "PNG(*.png)|*.png|All files(*.*)|*.*"
                    CO_SaveFileDialog1.DefaultExt = "png"
                    If CO_SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim saveresult As Boolean
                        saveresult = CO_DynamicDotNetTwain1.SaveAsPNG(CO_SaveFileDialog1.FileName, CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
                    End If
                End If

                If CO_cmbSaveType.Text = "TIFF" Then
                    CO_SaveFileDialog1.Filter = "TIFF(*.tif)|*.tif;*.tiff|All files(*.*)|*.*"
                    CO_SaveFileDialog1.DefaultExt = "tif"
                    If CO_SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Only the TIFF and PDF branches honour the multi-page box. JPG, BMP and
                        ' PNG always save the current page alone.
                        If CO_chkMultiPage.Checked Then
                            Dim saveresult As Boolean
                            saveresult = CO_DynamicDotNetTwain1.SaveAllAsMultiPageTIFF(CO_SaveFileDialog1.FileName)
                        Else
                            Dim saveresult As Boolean
                            saveresult = CO_DynamicDotNetTwain1.SaveAsTIFF(CO_SaveFileDialog1.FileName, CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
                        End If
                    End If
                End If

                If CO_cmbSaveType.Text = "PDF" Then
                    CO_SaveFileDialog1.Filter = "PDF(*.pdf)|*.pdf|All files(*.*)|*.*"
                    CO_SaveFileDialog1.DefaultExt = "pdf"
                    If CO_SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Annotations are switched off just before a PDF save, so drawn shapes are
                        ' left out of the file.
                        CO_DynamicDotNetTwain1.IfSaveAnnotations = False
                        If CO_chkMultiPage.Checked Then
                            Dim saveresult As Boolean
                            saveresult = CO_DynamicDotNetTwain1.SaveAllAsPDF(CO_SaveFileDialog1.FileName)
                        Else
                            Dim saveresult As Boolean
                            saveresult = CO_DynamicDotNetTwain1.SaveAsPDF(CO_SaveFileDialog1.FileName, CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
                        End If
                    End If
                End If
            Else
                CO_tbxSaveFileName.Focus()
            End If
        Catch
            Throw
        End Try
    End Sub
    Private Sub CO_picboxPoint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxPoint.Click
        Try
            ' Pointer turns hand mode off so a selection can be drawn. Turning the annotation type
            ' off stops mouse drags from drawing shapes.
            CO_DynamicDotNetTwain1.MouseShape = False
            CO_DynamicDotNetTwain1.AnnotationType = Dynamsoft.DotNet.TWAIN.Enums.DWTAnnotationType.TWAT_NONE
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Hand mode: MouseShape is on, and with no annotation type set, drags do not draw shapes.
    ''' </summary>
    Private Sub CO_picboxHand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxHand.Click
        Try
            CO_DynamicDotNetTwain1.MouseShape = True
            CO_DynamicDotNetTwain1.AnnotationType = Dynamsoft.DotNet.TWAIN.Enums.DWTAnnotationType.TWAT_NONE
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Forces pointer mode first so the selection rectangle is read in the same mode that draws it.
    ''' Then the current page is cropped to that rectangle, or the user is told there is none.
    ''' </summary>
    Private Sub CO_picboxCrop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxCrop.Click
        Try
            CO_picboxPoint_Click(sender, Nothing)
            Dim r As Rectangle
            r = CO_DynamicDotNetTwain1.GetSelectionRect(Me.CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
            ' An empty rectangle means nothing is selected, and the page is left unchanged.
            If r.IsEmpty Then
                Dim dr As DialogResult
                dr = MessageBox.Show("There is no selection on the document image.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Me.CO_cropPicture(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer, r)
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Converts the rectangle to left, top, right and bottom edges. For example, X=10, Y=20,
    ''' Width=100, Height=50 becomes (10, 20, 110, 70).
    ''' </summary>
    Private Sub CO_cropPicture(ByVal CO_PageNo As Integer, ByVal CO_r As Rectangle)
        Try
            Dim cropresult As Boolean
            ' A page index above Int16.MaxValue (32767) makes the CType conversion throw an
            ' OverflowException.
            cropresult = CO_DynamicDotNetTwain1.Crop(CType(CO_PageNo, Int16), CO_r.X, CO_r.Y, CO_r.X + CO_r.Width, CO_r.Y + CO_r.Height)
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Like the other transform handlers, this acts only on the current buffer page and ignores the
    ''' returned success flag.
    ''' </summary>
    Private Sub CO_picboxRotateLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxRotateLeft.Click
        Try
            CO_DynamicDotNetTwain1.RotateLeft(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_picboxRotateRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxRotateRight.Click
        Try
            Dim rotateresult As Boolean
            rotateresult = CO_DynamicDotNetTwain1.RotateRight(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_picboxMirror_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxMirror.Click
        Try
            Dim mirrorresult As Boolean
            mirrorresult = CO_DynamicDotNetTwain1.Mirror(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
        Catch
            Throw
        End Try
    End Sub

    Private Sub CO_picboxFlip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxFlip.Click
        Try
            Dim flipresult As Boolean
            flipresult = CO_DynamicDotNetTwain1.Flip(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets the line tool with a blue 2-pixel pen. The pen must be set before the annotation type
    ''' so the first line drawn uses it.
    ''' </summary>
    Private Sub CO_picboxLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxLine.Click
        Try
            CO_DynamicDotNetTwain1.MouseShape = True
            CO_DynamicDotNetTwain1.AnnotationPen = New Pen(Color.Blue, 2)
            CO_DynamicDotNetTwain1.AnnotationType = Dynamsoft.DotNet.TWAIN.Enums.DWTAnnotationType.TWAT_LINE
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Ellipses get a black 2-pixel outline and a blue fill, both set before the tool is selected.
    ''' </summary>
    Private Sub CO_picboxEllipse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxEllipse.Click
        Try
            CO_DynamicDotNetTwain1.MouseShape = True
            CO_DynamicDotNetTwain1.AnnotationPen = New Pen(Color.Black, 2)
            CO_DynamicDotNetTwain1.AnnotationFillColor = Color.Blue
            CO_DynamicDotNetTwain1.AnnotationType = Dynamsoft.DotNet.TWAIN.Enums.DWTAnnotationType.TWAT_ELLIPSE
        Catch
            Throw
        End Try
    End Sub

End Class
End Namespace
