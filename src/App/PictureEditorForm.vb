' Shows an image in GPPicture with buttons that cycle its display size mode, rotate it, write it
' to a file and close the form. The size-mode button's own caption holds the current step: each
' click reads it, sets the next mode and writes the next caption. The status label shows the mode
' after load and after each change. Rotation alters the bitmap itself, so a later save writes the
' rotated image.
Namespace App
Friend Class PictureEditorForm
    Dim boxRect As New Rectangle
    Dim startPnt As New Point
    Dim curPnt As New Point
    Dim zPanelOCR As New daltaDex.advPanel
    Dim zPanelTxt As daltaDex.advPanel
    Dim _uidImageId As String
    Dim _DataTable As String
    ' Image scroll
    Dim _bolImageFocus As Boolean = False
    Dim _ImageScrollY As Integer = 0

    Dim _MouseDown As Boolean = False
    Dim _CurrentTextBoxUid As String = ""
    Dim _bolFirstLoad As Boolean = True

    ' ID of image to be rotate
    Dim _rotateID As String = ""
    Dim _DataTableUID As String = ""

    ' Possible values for the current mode
    Const CurrentEditMode_Idle = 0
    Const CurrentEditMode_InsertRectangle = 1
    Const CurrentEditMode_SelectSafe = 2
    Const CurrentEditMode_SelectRisky = 3

    Private Sub btnPicMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPicMode.Click

        ' The caption drives the cycle Zoom, StretchImage, AutoSize, Normal, then back to Zoom;
        ' any other caption leaves both mode and caption unchanged.
        Select Case btnPicMode.Text
            Case "Zoom"
                GPPicture.SizeMode = PictureBoxSizeMode.StretchImage
                btnPicMode.Text = "StretchImage"
            Case "StretchImage"
                GPPicture.SizeMode = PictureBoxSizeMode.AutoSize
                btnPicMode.Text = "AutoSize"
            Case "AutoSize"
                GPPicture.SizeMode = PictureBoxSizeMode.Normal
                btnPicMode.Text = "Normal"
            Case "Normal"
                GPPicture.SizeMode = PictureBoxSizeMode.Zoom
                btnPicMode.Text = "Zoom"
        End Select
        ToolStripStatusLabel1.Text = GPPicture.SizeMode.ToString
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Me.Close()

    End Sub

    Private Sub btnPicToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPicToFile.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.InitialDirectory = "c:\"
        saveFileDialog1.Filter = "jpg files (*.jpg)|*.jpg|bmp files (*.bmp)|*.bmp|gif files (*.gif)|*.gif"
        ' FilterIndex counts from 1, so 2 preselects bmp.
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True

        Try
            If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The format follows the chosen filter, not the typed extension, so naming a file
                ' a.jpg while the bmp filter is selected writes BMP data.
                Select Case saveFileDialog1.FilterIndex
                    Case 1
                        GPPicture.Image.Save(saveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        GPPicture.Image.Save(saveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        GPPicture.Image.Save(saveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                End Select
            End If
        Catch ex As Exception
            Dim ret As DialogResult
            ret = MessageBox.Show("Error Writting Image to File: " & ex.Message, "Image Save Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try



    End Sub

    Private Sub frmOCR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Focus returns whether focus was taken; the result is kept only in this local.
        Dim pictureFocused As Boolean = GPPicture.Focus
        ToolStripStatusLabel1.Text = GPPicture.SizeMode.ToString

    End Sub

    Private Sub btnRotate_Click(sender As System.Object, e As System.EventArgs) Handles btnRotate.Click

        'Rotate the image view 90 degrees.
        Dim shownBitmap As Bitmap = CType(GPPicture.Image, Bitmap)
        ' RotateFlip turns the bitmap in place, swapping its size, so 800×600 becomes 600×800; the
        ' box is then given the same bitmap again.
        If shownBitmap IsNot Nothing Then
            shownBitmap.RotateFlip(RotateFlipType.Rotate90FlipNone)
            GPPicture.Image = shownBitmap
        End If
    End Sub


End Class
End Namespace
