' Captures screen images through Win32 GDI calls. CaptureWindow does the core work: it copies a
' window's pixels from its device context into a GDI bitmap, converts that into a managed Bitmap,
' and frees the native handles it opened. The save and get methods all route through it, the
' desktop ones passing the handle from GetDesktopWindow. CropDesktop then cuts a fixed-size region
' out of a full desktop capture.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Imaging
Namespace App


    Friend Class WindowCapture

        Friend Class UserNative
            Public Declare Function GetDesktopWindow Lib "user32.dll" () As IntPtr

            Public Declare Function GetWindowDC Lib "user32.dll" (ByVal Handle As IntPtr) As IntPtr

            Public Declare Function ReleaseDC Lib "user32.dll" (ByVal Handle As IntPtr, ByVal hDC As IntPtr) As Integer

            Public Declare Function GetWindowRect Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef rect As WindowRect) As Integer

            ''' <summary>
            ''' Sequential layout keeps the four fields in the order of the native RECT, so
            ''' GetWindowRect can fill the structure through its ByRef argument.
            ''' </summary>
            <StructLayout(LayoutKind.Sequential)>
            Public Structure WindowRect

                Public Left As Integer

                Public Top As Integer

                Public Right As Integer

                Public Bottom As Integer

            End Structure
        End Class

        Public Function CaptureWindow(ByVal hWnd As IntPtr) As Image
            ' GetWindowDC covers the whole window, including title bar and borders, which matches
            ' the full rectangle that GetWindowRect reports.
            Dim hDC As IntPtr = UserNative.GetWindowDC(hWnd)

            ' &HCC0020 is the Win32 SRCCOPY code, a straight copy of the source pixels.
            Dim rasterOperation As Int32 = &HCC0020

            Dim windowRectangle As New UserNative.WindowRect()

            Call UserNative.GetWindowRect(hWnd, windowRectangle)

            ' GetWindowRect gives screen coordinates, so the size comes from the differences; for
            ' Left 100 and Right 740 the width is 640.
            Dim width As Integer = windowRectangle.Right - windowRectangle.Left

            Dim height As Integer = windowRectangle.Bottom - windowRectangle.Top

            Dim hDestDC As IntPtr = GdiNative.CreateCompatibleDC(hDC)

            ' The bitmap is made compatible with the window DC rather than the new memory DC,
            ' which starts with only a one-pixel monochrome bitmap.
            Dim hBitmap As IntPtr = GdiNative.CreateCompatibleBitmap(hDC, width, height)

            Dim hOld As IntPtr = GdiNative.SelectObject(hDestDC, hBitmap)

            Dim r As Integer = GdiNative.BitBlt(hDestDC, 0, 0, width, height, hDC, 0, 0, rasterOperation)

            ' The original object is selected back before DeleteDC, so the bitmap is no longer
            ' held by the memory DC when it is later converted and deleted.
            Dim hPrevious As IntPtr = GdiNative.SelectObject(hDestDC, hOld)

            GdiNative.DeleteDC(hDestDC)

            Call UserNative.ReleaseDC(hWnd, hDC)

            ' FromHbitmap copies the pixels into a managed Bitmap, which is why the GDI bitmap can
            ' be deleted right after.
            Dim bmp As Bitmap = Image.FromHbitmap(hBitmap)

            GdiNative.DeleteObject(hBitmap)

            Return bmp

        End Function

        ''' <summary>
        ''' The Using block disposes the captured image once it has been written to the path.
        ''' </summary>
        Public Sub SaveWindow(ByVal handle As IntPtr, ByVal path As String, ByVal format As ImageFormat)

            Using bmp As Image = CaptureWindow(handle)

                bmp.Save(path, format)

            End Using

        End Sub

        Public Function GetWindowImage(ByVal handle As IntPtr) As Image

            Return CaptureWindow(handle)


        End Function

        Public Sub SaveDesktop(ByVal path As String, ByVal format As ImageFormat)

            Using img As Image = GetDesktopImage()

                img.Save(path, format)

            End Using

        End Sub

        Public Function GetDesktopImage() As Image
            Return CaptureWindow(UserNative.GetDesktopWindow())
        End Function

        ''' <summary>
        ''' Only rectFrom's X and Y are used, and the copied region is intWidth by intHeight from
        ''' that point; with X 50 and intWidth 200, the source columns run from 50 to 249. The
        ''' returned bitmap is not disposed here, so the caller owns it.
        ''' </summary>
        Public Function CropDesktop(ByVal rectFrom As Rectangle, ByVal intWidth As Integer, ByVal intHeight As Integer) As Bitmap
            Dim capture As New WindowCapture
            Using desktop As Image = capture.GetDesktopImage(), bmpFrom As Bitmap = New Bitmap(desktop)
                Dim bmpTo As Bitmap = New Bitmap(intWidth, intHeight, bmpFrom.PixelFormat)
                Dim rectTo As Rectangle = New Rectangle(rectFrom.X, rectFrom.Y, intWidth, intHeight)
                Using gh As Graphics = Graphics.FromImage(bmpTo)
                    Dim destRect As Rectangle = New Rectangle(0, 0, intWidth, intHeight)
                    gh.DrawImage(bmpFrom, destRect, rectTo.X, rectTo.Y, rectTo.Width, rectTo.Height, GraphicsUnit.Pixel)
                End Using
                Return bmpTo
            End Using
        End Function

        ''' <summary>
        ''' Private GDI declarations called by CaptureWindow for the memory DC, the bitmap and the
        ''' pixel copy.
        ''' </summary>
        Private Class GdiNative
            Public RasterOperation As Integer = &HCC0020

            Public Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal xDest As Integer, ByVal yDest As Integer, ByVal wDest As Integer, ByVal hDest As Integer, ByVal hdcSource As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal RasterOp As Int32) As Integer

            Public Declare Function CreateCompatibleBitmap Lib "gdi32.dll" (ByVal hDC As IntPtr, ByVal width As Integer, ByVal height As Integer) As IntPtr

            Public Declare Function CreateCompatibleDC Lib "gdi32.dll" (ByVal hDC As IntPtr) As IntPtr

            Public Declare Function DeleteDC Lib "gdi32.dll" (ByVal hDC As IntPtr) As Integer

            Public Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Integer

            Public Declare Function SelectObject Lib "gdi32.dll" (ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
        End Class
    End Class

End Namespace
