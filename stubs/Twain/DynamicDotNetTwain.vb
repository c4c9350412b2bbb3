' Stand-in for the TWAIN scanner library (Dynamsoft.DotNet.TWAIN, the DynamicDotNetTwain control): the scanner is a
' device, so this is a plain stand-in. It reports one source, and AcquireImage hands back a blank page (a white image
' of Letter size at the set resolution). The image buffer, loading, saving, rotating, mirroring, flipping and cropping
' work on real bitmaps; the control shows the current image. Only the members the add-in calls, and those the scan
' window's page buttons need (RemoveImage, RemoveAllImages, Zoom, setting CurrentImageIndexInBuffer).
Imports System.Drawing.Imaging
Imports System.IO

Namespace Dynamsoft.DotNet.TWAIN

    Public Class DynamicDotNetTwain
        Inherits Control

        Private Const SourceName As String = "Stand-in scanner"

        Private ReadOnly _images As New List(Of Bitmap)
        Private _current As Short = -1
        Private _sourceIndex As Short = -1
        Private _sourceOpen As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            IfFitWindow = True
            PixelType = Enums.TWICapPixelType.TWPT_RGB
            BitDepth = 24
            Resolution = 100
            AnnotationPen = New Pen(Color.Black, 1)
            AnnotationFillColor = Color.Transparent
        End Sub

#Region "Settings"
        Public Property LicenseKeys As String
        Public Property IfAppendImage As Boolean = True
        Public Property IfShowUI As Boolean
        Public Property IfFeederEnabled As Boolean
        Public Property IfAutoFeed As Boolean
        Public Property IfDuplexEnabled As Boolean
        Public Property IfDisableSourceAfterAcquire As Boolean
        Public Property IfSaveAnnotations As Boolean
        Public Property PixelType As Enums.TWICapPixelType
        Public Property BitDepth As Short
        Public Property Resolution As Single
        Public Property MouseShape As Boolean
        Public Property AnnotationType As Enums.DWTAnnotationType
        Public Property AnnotationPen As Pen
        Public Property AnnotationFillColor As Color

        Private _fitWindow As Boolean
        Public Property IfFitWindow As Boolean
            Get
                Return _fitWindow
            End Get
            Set(value As Boolean)
                _fitWindow = value
                Invalidate()
            End Set
        End Property

        Private _zoom As Single = 1.0F
        Public Property Zoom As Single
            Get
                Return _zoom
            End Get
            Set(value As Single)
                If value > 0 Then _zoom = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Columns and rows of images shown at once; -1, -1 shows one image fitted to the control.</summary>
        Public Function SetViewMode(ByVal columns As Short, ByVal rows As Short) As Boolean
            Invalidate()
            Return True
        End Function
#End Region

#Region "Sources"
        Public ReadOnly Property SourceCount As Short
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property SourceNameItems(ByVal index As Short) As String
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return SourceName
            End Get
        End Property

        Public Function SelectSourceByIndex(ByVal index As Short) As Boolean
            If index < 0 OrElse index >= SourceCount Then Return False
            _sourceIndex = index
            Return True
        End Function

        Public Function OpenSource() As Boolean
            If _sourceIndex < 0 Then Return False
            _sourceOpen = True
            Return True
        End Function

        ''' <summary>Scans one blank page into the buffer (two with duplex on) and makes it current.</summary>
        Public Function AcquireImage() As Boolean
            If Not _sourceOpen Then
                If Not SelectSourceByIndex(If(_sourceIndex < 0, 0S, _sourceIndex)) OrElse Not OpenSource() Then Return False
            End If
            Dim pages As Integer = If(IfDuplexEnabled, 2, 1)
            If Not IfAppendImage Then ClearBuffer()
            For p As Integer = 1 To pages
                AddImage(BlankPage())
            Next
            If IfDisableSourceAfterAcquire Then _sourceOpen = False
            Return True
        End Function

        Private Function BlankPage() As Bitmap
            Dim dpi As Single = If(Resolution > 0, Resolution, 100)
            Dim page As New Bitmap(CInt(8.5F * dpi), CInt(11.0F * dpi), PixelFormat.Format24bppRgb)
            page.SetResolution(dpi, dpi)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
            End Using
            Return page
        End Function
#End Region

#Region "Buffer"
        Public ReadOnly Property HowManyImagesInBuffer As Short
            Get
                Return CShort(_images.Count)
            End Get
        End Property

        Public Property CurrentImageIndexInBuffer As Short
            Get
                Return _current
            End Get
            Set(value As Short)
                If value < 0 OrElse value >= _images.Count Then Throw New ArgumentOutOfRangeException(NameOf(value))
                _current = value
                Invalidate()
            End Set
        End Property

        Public Function LoadImage(ByVal fileName As String) As Boolean
            If Not File.Exists(fileName) Then Return False
            If Not IfAppendImage Then ClearBuffer()
            Using source As Image = Image.FromFile(fileName)
                Dim frames As Integer = 1
                Try
                    frames = source.GetFrameCount(FrameDimension.Page)
                Catch ex As Exception
                End Try
                For i As Integer = 0 To frames - 1
                    If frames > 1 Then source.SelectActiveFrame(FrameDimension.Page, i)
                    AddImage(New Bitmap(source))
                Next
            End Using
            Return True
        End Function

        Public Function RemoveImage(ByVal index As Short) As Boolean
            If Not IsIndex(index) Then Return False
            _images(index).Dispose()
            _images.RemoveAt(index)
            If _current >= _images.Count Then _current = CShort(_images.Count - 1)
            Invalidate()
            Return True
        End Function

        Public Function RemoveAllImages() As Boolean
            ClearBuffer()
            Return True
        End Function

        Private Sub AddImage(ByVal image As Bitmap)
            _images.Add(image)
            _current = CShort(_images.Count - 1)
            Invalidate()
        End Sub

        Private Sub ClearBuffer()
            For Each b As Bitmap In _images
                b.Dispose()
            Next
            _images.Clear()
            _current = -1
            Invalidate()
        End Sub

        Private Function IsIndex(ByVal index As Integer) As Boolean
            Return index >= 0 AndAlso index < _images.Count
        End Function
#End Region

#Region "Editing"
        Private _selection As Rectangle = Rectangle.Empty

        ''' <summary>The rectangle the user dragged on the image (in image pixels); empty when there is none.</summary>
        Public Function GetSelectionRect(ByVal index As Short) As Rectangle
            If Not IsIndex(index) OrElse index <> _current Then Return Rectangle.Empty
            Return _selection
        End Function

        Public Function Crop(ByVal index As Short, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer) As Boolean
            If Not IsIndex(index) Then Return False
            Dim area As Rectangle = Rectangle.Intersect(Rectangle.FromLTRB(left, top, right, bottom), New Rectangle(Point.Empty, _images(index).Size))
            If area.Width <= 0 OrElse area.Height <= 0 Then Return False
            Dim cut As Bitmap = _images(index).Clone(area, _images(index).PixelFormat)
            Replace(index, cut)
            _selection = Rectangle.Empty
            Return True
        End Function

        Public Function RotateLeft(ByVal index As Short) As Boolean
            Return Transform(index, RotateFlipType.Rotate270FlipNone)
        End Function

        Public Function RotateRight(ByVal index As Short) As Boolean
            Return Transform(index, RotateFlipType.Rotate90FlipNone)
        End Function

        Public Function Mirror(ByVal index As Short) As Boolean
            Return Transform(index, RotateFlipType.RotateNoneFlipX)
        End Function

        Public Function Flip(ByVal index As Short) As Boolean
            Return Transform(index, RotateFlipType.RotateNoneFlipY)
        End Function

        Private Function Transform(ByVal index As Short, ByVal how As RotateFlipType) As Boolean
            If Not IsIndex(index) Then Return False
            _images(index).RotateFlip(how)
            Invalidate()
            Return True
        End Function

        Private Sub Replace(ByVal index As Integer, ByVal image As Bitmap)
            _images(index).Dispose()
            _images(index) = image
            Invalidate()
        End Sub
#End Region

#Region "Saving"
        Public Function SaveAsJPEG(ByVal fileName As String, ByVal index As Short) As Boolean
            Return SaveOne(fileName, index, ImageFormat.Jpeg)
        End Function

        Public Function SaveAsBMP(ByVal fileName As String, ByVal index As Short) As Boolean
            Return SaveOne(fileName, index, ImageFormat.Bmp)
        End Function

        Public Function SaveAsPNG(ByVal fileName As String, ByVal index As Short) As Boolean
            Return SaveOne(fileName, index, ImageFormat.Png)
        End Function

        Public Function SaveAsTIFF(ByVal fileName As String, ByVal index As Short) As Boolean
            Return SaveOne(fileName, index, ImageFormat.Tiff)
        End Function

        ''' <summary>Writes every page of the buffer into one TIFF file.</summary>
        Public Function SaveAllAsMultiPageTIFF(ByVal fileName As String) As Boolean
            If _images.Count = 0 Then Return False
            Dim codec As ImageCodecInfo = Array.Find(ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = ImageFormat.Tiff.Guid)
            If codec Is Nothing OrElse _images.Count = 1 Then Return SaveOne(fileName, 0, ImageFormat.Tiff)
            Using args As New EncoderParameters(1)
                args.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.MultiFrame))
                Dim first As Bitmap = _images(0)
                first.Save(fileName, codec, args)
                args.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.FrameDimensionPage))
                For i As Integer = 1 To _images.Count - 1
                    first.SaveAdd(_images(i), args)
                Next
                args.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.Flush))
                first.SaveAdd(args)
            End Using
            Return True
        End Function

        Public Function SaveAsPDF(ByVal fileName As String, ByVal index As Short) As Boolean
            If Not IsIndex(index) Then Return False
            WritePdf(fileName, New List(Of Bitmap) From {_images(index)})
            Return True
        End Function

        Public Function SaveAllAsPDF(ByVal fileName As String) As Boolean
            If _images.Count = 0 Then Return False
            WritePdf(fileName, _images)
            Return True
        End Function

        Private Function SaveOne(ByVal fileName As String, ByVal index As Short, ByVal format As ImageFormat) As Boolean
            If Not IsIndex(index) Then Return False
            _images(index).Save(fileName, format)
            Return True
        End Function

        ''' <summary>A plain PDF with one page per image, each image embedded as a JPEG (DCTDecode) stream.</summary>
        Private Shared Sub WritePdf(ByVal fileName As String, ByVal pages As IList(Of Bitmap))
            Dim offsets As New List(Of Long)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Dim write = Sub(s As String)
                                Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(s)
                                fs.Write(bytes, 0, bytes.Length)
                            End Sub
                Dim startObject = Sub()
                                      offsets.Add(fs.Position)
                                  End Sub
                write("%PDF-1.4" & vbLf)
                Dim n As Integer = pages.Count
                ' Objects: 1 catalog, 2 page tree, then per page: page, image, content.
                startObject() : write("1 0 obj << /Type /Catalog /Pages 2 0 R >> endobj" & vbLf)
                Dim kids As New Text.StringBuilder
                For i As Integer = 0 To n - 1
                    kids.Append(3 + i * 3).Append(" 0 R ")
                Next
                startObject() : write("2 0 obj << /Type /Pages /Kids [" & kids.ToString() & "] /Count " & n & " >> endobj" & vbLf)
                For i As Integer = 0 To n - 1
                    Dim bmp As Bitmap = pages(i)
                    Dim w As Single = bmp.Width * 72.0F / If(bmp.HorizontalResolution > 0, bmp.HorizontalResolution, 96)
                    Dim h As Single = bmp.Height * 72.0F / If(bmp.VerticalResolution > 0, bmp.VerticalResolution, 96)
                    Dim jpeg As Byte()
                    Using ms As New MemoryStream
                        bmp.Save(ms, ImageFormat.Jpeg)
                        jpeg = ms.ToArray()
                    End Using
                    Dim pageObj As Integer = 3 + i * 3
                    Dim inv = Globalization.CultureInfo.InvariantCulture
                    startObject()
                    write(pageObj & " 0 obj << /Type /Page /Parent 2 0 R /MediaBox [0 0 " & w.ToString("0.##", inv) & " " & h.ToString("0.##", inv) &
                          "] /Resources << /XObject << /Im0 " & (pageObj + 1) & " 0 R >> >> /Contents " & (pageObj + 2) & " 0 R >> endobj" & vbLf)
                    startObject()
                    write((pageObj + 1) & " 0 obj << /Type /XObject /Subtype /Image /Width " & bmp.Width & " /Height " & bmp.Height &
                          " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpeg.Length & " >> stream" & vbLf)
                    fs.Write(jpeg, 0, jpeg.Length)
                    write(vbLf & "endstream endobj" & vbLf)
                    Dim content As String = "q " & w.ToString("0.##", inv) & " 0 0 " & h.ToString("0.##", inv) & " 0 0 cm /Im0 Do Q"
                    startObject()
                    write((pageObj + 2) & " 0 obj << /Length " & content.Length & " >> stream" & vbLf & content & vbLf & "endstream endobj" & vbLf)
                Next
                Dim xref As Long = fs.Position
                write("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o As Long In offsets
                    write(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                write("trailer << /Size " & (offsets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            End Using
        End Sub
#End Region

#Region "Display"
        Private _dragStart As Point?

        Private Function ImageBounds() As Rectangle
            If Not IsIndex(_current) Then Return Rectangle.Empty
            Dim img As Bitmap = _images(_current)
            Dim scale As Single = _zoom
            If _fitWindow AndAlso img.Width > 0 AndAlso img.Height > 0 Then
                scale = Math.Min(ClientSize.Width / CSng(img.Width), ClientSize.Height / CSng(img.Height))
            End If
            Dim w As Integer = CInt(img.Width * scale), h As Integer = CInt(img.Height * scale)
            Return New Rectangle(Math.Max(0, (ClientSize.Width - w) \ 2), Math.Max(0, (ClientSize.Height - h) \ 2), w, h)
        End Function

        Private Function ToImage(ByVal p As Point) As Point
            Dim b As Rectangle = ImageBounds()
            If b.Width = 0 OrElse b.Height = 0 Then Return Point.Empty
            Dim img As Bitmap = _images(_current)
            Return New Point(CInt((p.X - b.X) * img.Width / CDbl(b.Width)), CInt((p.Y - b.Y) * img.Height / CDbl(b.Height)))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not IsIndex(_current) Then Return
            Dim b As Rectangle = ImageBounds()
            e.Graphics.DrawImage(_images(_current), b)
            If Not _selection.IsEmpty Then
                Dim img As Bitmap = _images(_current)
                Dim sx As Double = b.Width / CDbl(img.Width), sy As Double = b.Height / CDbl(img.Height)
                Using p As New Pen(Color.Blue) With {.DashStyle = Drawing2D.DashStyle.Dash}
                    e.Graphics.DrawRectangle(p, CInt(b.X + _selection.X * sx), CInt(b.Y + _selection.Y * sy), CInt(_selection.Width * sx), CInt(_selection.Height * sy))
                End Using
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso IsIndex(_current) Then _dragStart = ToImage(e.Location)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Not _dragStart.HasValue Then Return
            Dim a As Point = _dragStart.Value, b As Point = ToImage(e.Location)
            _dragStart = Nothing
            _selection = Rectangle.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
            If IsIndex(_current) Then _selection.Intersect(New Rectangle(Point.Empty, _images(_current).Size))
            If _selection.Width = 0 OrElse _selection.Height = 0 Then _selection = Rectangle.Empty
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then ClearBuffer()
            MyBase.Dispose(disposing)
        End Sub
#End Region

    End Class

End Namespace

Namespace Dynamsoft.DotNet.TWAIN.Enums

    Public Enum TWICapPixelType As Short
        TWPT_BW = 0
        TWPT_GRAY = 1
        TWPT_RGB = 2
    End Enum

    Public Enum DWTAnnotationType
        TWAT_NONE = 0
        TWAT_LINE = 1
        TWAT_ELLIPSE = 2
    End Enum

End Namespace
