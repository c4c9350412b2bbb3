' Loads stored document images from a database table into a strip of thumbnails, lets the user
' pick one into the editing picture box, and annotates it with freehand lines, rectangles or
' ellipses before it is copied to the clipboard. Mouse down records the start point, mouse move
' records the end point and repaints, and mouse up commits a shape. Freehand strokes are drawn
' into the image itself during Paint. The selected image is kept in _lastImage so Reset can
' restore it.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions


Namespace App
Friend Class AnnotationForm

    Dim BeginAt As Point
    Dim EndAt As Point

    Public _imageWidth As Integer
    Public _imageHeight As Integer

    Public _lastImage As Image


    ''' <summary>
    ''' Holds a value only between mouse down and mouse up, and gates both MouseMove and Paint, so
    ''' nothing is drawn unless a button is held.
    ''' </summary>
    Dim lineStart As Nullable(Of Point) = Nothing
    Private Sub pictureEdit_Paint(sender As Object, e As PaintEventArgs) Handles pictureEdit.Paint


        If pictureEdit.Image Is Nothing Then

            Exit Sub


        End If

        If rbDraw.Checked Then


            If lineStart.HasValue = False Then

                Exit Sub

            End If

            Dim pen = New Pen(MbColorPickerButton1.picker_Color, Convert.ToSingle(nudLineSize.Value))
            pen.StartCap = Drawing2D.LineCap.Round
            pen.EndCap = Drawing2D.LineCap.Round

            ' After a thumbnail is chosen, the editor shows the same object as _lastImage, so the
            ' first stroke swaps in a copy and leaves the image that Reset restores unmarked.
            If pictureEdit.Image Is _lastImage Then
                pictureEdit.Image = New Bitmap(_lastImage)
            End If

            Using gr = Graphics.FromImage(pictureEdit.Image)
                gr.SmoothingMode = SmoothingMode.HighQuality
                gr.DrawLine(pen, lineStart.Value, New Point(EndAt.X, EndAt.Y))

            End Using
            pen.Dispose()

            ' Moving the start point to the current end point makes each repaint add one short
            ' segment, and these segments chain into a continuous freehand stroke.
            lineStart = New Point(EndAt.X, EndAt.Y)

        Else

            If lineStart.HasValue = False Then

                Exit Sub

            End If

            Using pen = New Pen(MbColorPickerButton1.picker_Color, Convert.ToSingle(nudLineSize.Value))
                ' Taking the min and max of each axis lets a drag in any direction give a positive
                ' size; for example, a start of (50,40) and an end of (10,70) give left 10, top
                ' 40, right 50 and bottom 70. The shape goes to e.Graphics only, so it is a
                ' preview that is not stored in the image.
                Dim rect = Rectangle.FromLTRB(Math.Min(BeginAt.X, EndAt.X), Math.Min(BeginAt.Y, EndAt.Y), Math.Max(BeginAt.X, EndAt.X), Math.Max(BeginAt.Y, EndAt.Y))
                If rbEllipse.Checked Then
                    e.Graphics.DrawEllipse(pen, rect)
                Else
                    e.Graphics.DrawRectangle(pen, rect)
                End If

            End Using

        End If

    End Sub

    Private Sub brnReset_Click(sender As Object, e As EventArgs) Handles brnReset.Click
        ' Strokes and shapes are drawn on copies, so showing _lastImage again discards them.
        pictureEdit.Image = _lastImage
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        pictureEdit.Image = ImageResources.BlankPicture
        pictureEdit.BackColor = Color.Empty
        pictureEdit.Invalidate()
    End Sub
   

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click

        Try

            ' Any exception from the clipboard is caught and ignored, so a failed copy shows no
            ' message.
            Clipboard.SetImage(pictureEdit.Image)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub pictureEdit_MouseDown(sender As Object, e As MouseEventArgs) Handles pictureEdit.MouseDown

        BeginAt = e.Location

        lineStart = e.Location

    End Sub

    Private Sub pictureEdit_MouseUp(sender As Object, e As MouseEventArgs) Handles pictureEdit.MouseUp

        Dim mouseUpAt = e.Location

        If pictureEdit.Image Is Nothing Then

            Exit Sub

        End If

        ' The shape is drawn on a new bitmap copied from the current image, which keeps _lastImage
        ' and the thumbnails unchanged.
        If rbRectangle.Checked Or rbEllipse.Checked Then
            Dim pen = New Pen(MbColorPickerButton1.picker_Color, Convert.ToSingle(nudLineSize.Value))
            Dim rect = Rectangle.FromLTRB(Math.Min(BeginAt.X, mouseUpAt.X), Math.Min(BeginAt.Y, mouseUpAt.Y), Math.Max(BeginAt.X, mouseUpAt.X), Math.Max(BeginAt.Y, mouseUpAt.Y))
            Dim bmp = New Bitmap(pictureEdit.Image)

            Dim gr = Graphics.FromImage(bmp)
            If rbEllipse.Checked Then
                gr.DrawEllipse(pen, rect)
                pictureEdit.Image = bmp

            Else
                gr.DrawRectangle(pen, rect)
                pictureEdit.Image = bmp

            End If
            gr.Dispose()
            pen.Dispose()

        End If
        ' Ending the gesture here stops MouseMove from repainting until the next mouse down.
        lineStart = Nothing


    End Sub


    Private Sub pictureEdit_MouseMove(sender As Object, e As MouseEventArgs) Handles pictureEdit.MouseMove
        If lineStart.HasValue = False Then
            Exit Sub
        End If

        EndAt = e.Location
        pictureEdit.Invalidate()


    End Sub

    Private Sub btnLoadImages_Click(sender As Object, e As EventArgs) Handles btnLoadImages.Click

        Dim Reader As SqlDataReader = Nothing
        Dim Cmd As New SqlClient.SqlCommand

        Try

            DictionaryAddIn.EnsureConnected(False)



            If cmbDocumentType.SelectedItem Is Nothing = True Then

                Exit Sub

            End If

            If txtImagesTable.Text.Trim = "" Or cmbDocumentType.SelectedItem.ToString.Trim = "" Then
                Exit Sub
            End If

            ' The table name is joined into the command text rather than passed as a parameter, so
            ' only word characters, dots and square brackets are accepted; any other input ends
            ' the load without a message.
            If Not Regex.IsMatch(txtImagesTable.Text.Trim, "^[\w\.\[\]]+$") Then
                Exit Sub
            End If


            Cmd.CommandText = "SELECT Doc_Image FROM " & txtImagesTable.Text & " WHERE DOC_Type = @DocType"
            Cmd.Parameters.AddWithValue("@DocType", cmbDocumentType.SelectedItem.ToString)

            Cmd.Connection = DictionaryAddIn.Connection

            Reader = Cmd.ExecuteReader

            ' Old thumbnails are removed only after the query has run, so a query that throws
            ' leaves the previous set in place.
            flpImages.Controls.Clear()
            While Reader.Read

                Dim picture As New PictureBox() With {.Size = New Size(120, 120), .SizeMode = PictureBoxSizeMode.StretchImage, .BorderStyle = BorderStyle.FixedSingle}
                AddHandler picture.Click, AddressOf Me.ChangeImage

                picture.Image = LoadImage(CType(Reader("Doc_Image"), Byte()))
                flpImages.Controls.Add(picture)
                picture = Nothing

            End While

            Reader.Close()

        Catch ex As Exception
        Finally
            If Reader IsNot Nothing Then Reader.Close()
        End Try

    End Sub


    Public Function LoadImage(ByVal byteArrayIn As Byte()) As Image

        ' GDI+ reads the stream for as long as the image lives, so the stream is left open.
        Return Image.FromStream(New MemoryStream(byteArrayIn))
    End Function

    Private Sub ChangeImage(sender As Object, e As EventArgs)
        Try


            Dim selected = DirectCast(sender, PictureBox)

            ' The editor and _lastImage both reference the thumbnail's own image, which is why the
            ' drawing code copies it before changing it.
            pictureEdit.Image = selected.Image
            _lastImage = selected.Image
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pictureEdit_Click(sender As Object, e As EventArgs) Handles pictureEdit.Click

    End Sub
End Class
End Namespace
