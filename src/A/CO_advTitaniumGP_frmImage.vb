' Lets the user draw on an image in a picture box, either freehand or as rectangles and ellipses
' dragged out with the mouse, using the picked color and line width. Mouse down records the drag
' start and sets CO__Previous, whose having a value marks a drag in progress. Mouse move stores
' the current point and invalidates, so Paint does the drawing: freehand segments go into the
' image itself, while shapes are only previewed on screen. Mouse up commits a shape into a new
' bitmap and clears CO__Previous. Drawing works on copies, so reset can restore CO_OrigPic.
Namespace A
Public Class CO_advTitaniumGP_frmImage

    Private CO_initialMousePos, CO_currentMousePos As Point
    ''' <summary>
    ''' Has a value only between mouse down and mouse up; in freehand mode it holds the end of the
    ''' last drawn segment.
    ''' </summary>
    Private CO__Previous As Nullable(Of Point) = Nothing
    Public CO_PicArrayIndex As Integer
    Public CO_ImgListIndex As Integer
    Public CO_OrigPic As Image

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_pictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_PictureBox1.MouseDown


        ' Both are set so that move and paint know a drag has begun and where it started.
        CO_initialMousePos = e.Location
        CO__Previous = e.Location

    End Sub


    Private Sub CO_pictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_PictureBox1.MouseUp


        Dim CO_mousePos As Point = e.Location

        ' Only shapes are committed here, since freehand strokes were already drawn into the image
        ' during Paint.
        If (CO_rbRectangle.Checked = True Or CO_rbEllipse.Checked = True) Then


            Dim CO_p As New Pen(CO_MbColorPickerButton1.CO_PickedColor, CO_nudLineSize.Value)
            ' The corners are ordered so that width and height stay positive when the drag ends
            ' above or left of where it started, e.g. start (100,50) to end (40,80) gives X 40 and Width 60.
            Dim CO_rectangle As Rectangle = Rectangle.FromLTRB(Math.Min(Me.CO_initialMousePos.X, CO_mousePos.X), Math.Min(Me.CO_initialMousePos.Y, CO_mousePos.Y), Math.Max(Me.CO_initialMousePos.X, CO_mousePos.X), Math.Max(Me.CO_initialMousePos.Y, CO_mousePos.Y))
            ' Drawing onto a copy leaves the current image object, which may be CO_OrigPic,
            ' untouched.
            Dim CO_bitmap As New Bitmap(CO_PictureBox1.Image)
            Dim CO_graphics As Graphics = Graphics.FromImage(CO_bitmap)

            If CO_rbEllipse.Checked Then

                CO_graphics.DrawEllipse(CO_p, CO_rectangle)
            Else

                CO_graphics.DrawRectangle(CO_p, CO_rectangle)

            End If

            CO_graphics.Dispose()
            CO_p.Dispose()
            ' The new image holds the final shape, replacing the screen-only preview drawn in
            ' Paint.
            CO_PictureBox1.Image = CO_bitmap


        End If

        'stop drawing
        CO__Previous = Nothing

    End Sub


    Private Sub CO_pictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_PictureBox1.MouseMove

        ' Moves without a drag in progress are ignored.
        If CO__Previous.HasValue Then

            CO_currentMousePos = e.Location
            ' Invalidate raises Paint, which does the actual drawing for both modes.
            CO_PictureBox1.Invalidate()

        End If

    End Sub

    Private Sub CO_pictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CO_PictureBox1.Paint


        If CO_rbDraw.Checked = True Then

            If CO__Previous.HasValue Then

                Dim p As New Pen(Me.CO_MbColorPickerButton1.CO_PickedColor, CO_nudLineSize.Value)

                ' Round caps hide the joints between the short chained segments of a stroke.
                p.StartCap = Drawing2D.LineCap.Round
                p.EndCap = Drawing2D.LineCap.Round

                ' On the first stroke after loading or reset, the original is copied so strokes
                ' never mark it and reset still works.
                If CO_PictureBox1.Image Is CO_OrigPic Then
                    CO_PictureBox1.Image = New Bitmap(CO_OrigPic)
                End If

                Using CO_graphics As Graphics = Graphics.FromImage(CO_PictureBox1.Image)
                    CO_graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    CO_graphics.DrawLine(p, CO__Previous.Value, New Point(CO_currentMousePos.X, CO_currentMousePos.Y))
                End Using
                p.Dispose()

                ' Moving the start point forward chains each segment onto the last, e.g. points
                ' (10,10), (12,11), (15,13) give two joined segments.
                CO__Previous = New Point(CO_currentMousePos.X, CO_currentMousePos.Y)

            End If

        Else

            ' The shape is drawn on the paint surface only, so it is redrawn at each drag position
            ' and nothing is saved until mouse up.
            If CO__Previous.HasValue Then

                Using p As New Pen(Me.CO_MbColorPickerButton1.CO_PickedColor, CO_nudLineSize.Value)

                    Dim CO_rectangle As Rectangle = Rectangle.FromLTRB(Math.Min(Me.CO_initialMousePos.X, Me.CO_currentMousePos.X), Math.Min(Me.CO_initialMousePos.Y, Me.CO_currentMousePos.Y), Math.Max(Me.CO_initialMousePos.X, Me.CO_currentMousePos.X), Math.Max(Me.CO_initialMousePos.Y, Me.CO_currentMousePos.Y))

                    If CO_rbEllipse.Checked Then

                        e.Graphics.DrawEllipse(p, CO_rectangle)
                    Else

                        e.Graphics.DrawRectangle(p, CO_rectangle)

                    End If
                End Using

            End If

        End If

    End Sub

    Private Sub CO_brnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_brnReset.Click

        CO_PictureBox1.Image = CO_OrigPic


    End Sub

    Private Sub CO_Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_Button1.Click
        Dim CO_Color As System.Drawing.Color
        ' Replaces the image with the blank resource and resets the back color, discarding all
        ' strokes.
        CO_PictureBox1.Image = My.Resources.BlankPicture
        CO_PictureBox1.BackColor = CO_Color.Empty
        CO_PictureBox1.Invalidate()
    End Sub

    Private Sub CO_btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCopy.Click

        ' Copies the image as currently shown, including committed strokes and shapes.
        Clipboard.SetImage(CO_PictureBox1.Image)


    End Sub

End Class
End Namespace
