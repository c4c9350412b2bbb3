Imports System.Runtime.InteropServices


Namespace A
''' <summary>
''' Captures windows, the whole desktop or a region of it as GDI+ images through raw GDI and user32
''' calls.
''' </summary>
Public Class CO_advTitaniumGP_ScreenShot_ScreenCapture

    ''' <summary>
    ''' Private so the GDI declarations are reachable only from this class.
    ''' </summary>
    Private Class OS


        ' ======================
        ' DLL Import
        ' ======================
        Public Declare Function CO_BitBlt Lib "gdi32.dll" Alias "BitBlt" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer _
        , ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr _
        , ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Integer

        Public Declare Function CO_CreateCompatibleBitmap Lib "gdi32.dll" Alias "CreateCompatibleBitmap" (ByVal hdc As IntPtr, ByVal nWidth As Integer _
                                                      , ByVal nHeight As Integer) As IntPtr

        Public Declare Function CO_CreateCompatibleDC Lib "gdi32.dll" Alias "CreateCompatibleDC" (ByVal hdc As IntPtr) As IntPtr

        Public Declare Function CO_DeleteDC Lib "gdi32.dll" Alias "DeleteDC" (ByVal hdc As IntPtr) As Integer

        Public Declare Function CO_DeleteObject Lib "gdi32.dll" Alias "DeleteObject" (ByVal hObject As IntPtr) As Integer

        Public Declare Function CO_SelectObject Lib "gdi32.dll" Alias "SelectObject" (ByVal hdc As IntPtr, ByVal hgdiobj As IntPtr) As IntPtr

        ''' <summary>
        ''' Same raster code as rasterOp in CO_CaptureWindow: a straight copy of source pixels.
        ''' </summary>
        Public CO_SRCCOPY As Integer = &HCC0020
    End Class

    Public Class User


        ' ==================
        ' Structures
        ' ==================

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure RECT
            ''' <summary>
            ''' Field order and Integer width must match the Win32 RECT, since GetWindowRect fills
            ''' it by position.
            ''' </summary>
            Public CO_left As Integer
            Public CO_top As Integer
            Public CO_right As Integer
            Public CO_bottom As Integer
        End Structure

        ' =================
        ' DLL Imports
        ' =================

        Public Declare Function CO_GetDesktopWindow Lib "user32.dll" Alias "GetDesktopWindow" () As IntPtr

        Public Declare Function CO_GetWindowDC Lib "user32.dll" Alias "GetWindowDC" (ByVal hWnd As IntPtr) As IntPtr

        Public Declare Function CO_ReleaseDC Lib "user32.dll" Alias "ReleaseDC" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer

        Public Declare Function CO_GetWindowRect Lib "user32.dll" Alias "GetWindowRect" (ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Integer
    End Class

    ''' <summary>
    ''' Create an image of the whole desktop window.
    ''' </summary>
    ''' <returns>a valid image of the desktop</returns>
    Public Function CO_CaptureScreen() As Image
        Try

            ' The desktop window handle is passed, so the capture covers the desktop window's
            ' rectangle.
            Return CO_CaptureWindow(User.CO_GetDesktopWindow()) ' Create a screen image of the window 

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Create an image from a window on the screen.
    ''' </summary>
    ''' <param name="CO_hWnd">the pointer to the window to create the image of</param>
    ''' <returns>a valid image of the window</returns>
    Public Function CO_CaptureWindow(ByVal CO_hWnd As IntPtr) As Image

        Dim CO_hdcMemory As IntPtr                                                                  ' create a device context we can copy to
        Dim CO_hBitmap As IntPtr                                                                    ' create a bitmap we can copy it to,using GetDeviceCaps to get the width / height
        Dim CO_hdcWindow As IntPtr                                                                  ' Get a pointer to the window context
        Dim height As Integer
        Dim old_obj As IntPtr                                                                       ' store object
        Dim img As Image                                                                            ' bitmap in .net not img
        Dim rasterOp As Integer                                                                     ' raster operation used by BitBlt
        Dim width As Integer                                                                        ' used for width of screen
        Dim rect As User.RECT                                                                       ' used to get the rect of the window.

        Try

            ' SRCCOPY, so BitBlt copies source pixels unchanged.
            rasterOp = &HCC0020

            ' get a device context for the window
            CO_hdcWindow = User.CO_GetWindowDC(CO_hWnd)

            ' Get the x,y values through getwindowrect
            rect = New User.RECT()
            ' GetWindowRect gives screen coordinates of the whole window including its frame, the
            ' same area GetWindowDC covers. Example: left 100 and right 900 give a width of 800.
            User.CO_GetWindowRect(CO_hWnd, rect)                                                    ' get the size
            width = rect.CO_right - rect.CO_left
            height = rect.CO_bottom - rect.CO_top

            ' create a device context we can copy to
            CO_hdcMemory = OS.CO_CreateCompatibleDC(CO_hdcWindow)

            ' create a bitmap we can copy it to,using GetDeviceCaps to get the width/height
            CO_hBitmap = OS.CO_CreateCompatibleBitmap(CO_hdcWindow, width, height)

            ' select the bitmap object
            old_obj = OS.CO_SelectObject(CO_hdcMemory, CO_hBitmap)

            ' bitblt over
            OS.CO_BitBlt(CO_hdcMemory, 0, 0, width, height, CO_hdcWindow, 0, 0, rasterOp)

            ' restore the context
            OS.CO_SelectObject(CO_hdcMemory, old_obj)

            ' By now the bitmap has been selected back out of the memory DC, which must happen
            ' before the DC is deleted and before FromHbitmap reads the bitmap.
            OS.CO_DeleteDC(CO_hdcMemory)                                                            ' release the device context

            ' ReleaseDC must receive the same window handle that GetWindowDC was given.
            User.CO_ReleaseDC(CO_hWnd, CO_hdcWindow)                                                ' release the window's DC

            img = Bitmap.FromHbitmap(CO_hBitmap)                                                    ' create an image from the bitmap

            ' FromHbitmap made its own copy, so the GDI bitmap is deleted here; keeping it would
            ' leak one GDI handle per capture.
            OS.CO_DeleteObject(CO_hBitmap)                                                          ' don't forget to delete the bitmap

            Return img

        Catch ex As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Get an image from a specific window on the screen and save it to file
    ''' </summary>
    ''' <param name="CO_hWnd">the pointer to the window</param>
    ''' <param name="CO_fileName">the filename to save as</param>
    ''' <param name="CO_format">the ImageFormat to save as</param>
    Public Sub CO_CaptureWindowToFile(ByVal CO_hWnd As IntPtr, ByVal CO_fileName As String, ByVal CO_format As Imaging.ImageFormat)

        Dim img As Image

        Try

            img = CO_CaptureWindow(CO_hWnd)                                              ' Create a screen image of the window 
            ' The image is saved in format CO_format regardless of the extension in CO_fileName.
            img.Save(CO_fileName, CO_format)                                             ' Save the image to file

        Catch ex As Exception
            Throw
        Finally
            If img IsNot Nothing Then img.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Create an image from a window on the screen,and return it.
    ''' </summary>
    ''' <param name="CO_hWnd">the pointer to the window to create the image of</param>
    ''' <returns>a valid image of the window</returns>
    Public Function CO_CaptureWindowToImage(ByVal CO_hWnd As IntPtr) As Image

        Dim img As Image

        Try

            img = CO_CaptureWindow(CO_hWnd)
            Return img

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Create an image from the entire screen hopefully using the primairy screen.
    ''' then save it to file,in the selected format.
    ''' </summary>
    ''' <param name="CO_fileName">the filename to save as</param>
    ''' <param name="CO_format">ImageFormat to save the image as</param>
    Public Sub CO_CaptureScreenToFile(ByVal CO_fileName As String, ByVal CO_format As Imaging.ImageFormat)
        Dim img As Image                                                                            ' Create a screen image of the window 
        Try

            img = CO_CaptureScreen()                                                                ' Create a screen image of the window 
            ' Saved in format CO_format regardless of the file name's extension.
            img.Save(CO_fileName, CO_format)                                                        ' Save the image to file

        Catch ex As Exception
            Throw
        Finally
            If img IsNot Nothing Then img.Dispose()
        End Try
    End Sub



    ''' <summary>
    ''' Copies a CO_width by CO_height pixel block from a full desktop capture. Only the X and Y of
    ''' CO_sourceRectangle are used; its Width and Height are ignored. The caller owns the returned
    ''' bitmap.
    ''' </summary>
    Public Function CO_CaptureDeskTopRectangle(ByVal CO_sourceRectangle As Rectangle, ByVal CO_width As Integer, ByVal CO_height As Integer) As Bitmap
        Dim CO_tgpc_BitmapOnDesktop As Bitmap                                                       ' Create an Image object 
        Dim CO_tgpc_OriginalScreenShot As Bitmap                                                    ' Create an Image object    
        Dim CO_tgpc_GraphicThing As Graphics                                                        '  Gets the "Graphics" stuff from the ScreenShotImage 
        Dim CO_tgpc_Rectangle As Rectangle                                                          '  None so we create it 
        Dim CO_tgpc_SelectionRectangle As Rectangle                                                 ' Create the selection rectangle 
        Dim CO_tc_ScreenShot As CO_advTitaniumGP_ScreenShot_ScreenCapture                           ' Create a Class instance 

        Try

            CO_tc_ScreenShot = New CO_advTitaniumGP_ScreenShot_ScreenCapture                        ' Instatiate 
            Dim CO_tgpc_Capture As Image = CO_tc_ScreenShot.CO_CaptureScreen()
            CO_tgpc_OriginalScreenShot = New Bitmap(CO_tgpc_Capture)                                ' The One Larger Full Screen 
            CO_tgpc_Capture.Dispose()

            ' Keeps the result in the capture's pixel format.
            CO_tgpc_BitmapOnDesktop = New Bitmap(CO_width, CO_height, CO_tgpc_OriginalScreenShot.PixelFormat)  ' The smaller Bitmap 
            CO_tgpc_SelectionRectangle = New Rectangle(CO_sourceRectangle.X, CO_sourceRectangle.Y, CO_width, CO_height)  ' Define the selection rectangle 
            CO_tgpc_GraphicThing = Graphics.FromImage(CO_tgpc_BitmapOnDesktop)                      '  Gets the "Graphics" stuff from the ScreenShotImage 

            CO_tgpc_Rectangle = New Rectangle(0, 0, CO_width, CO_height)                            '  Create the Rectangle. Starts at 0,0. As the size was already matched 
            ' Example: CO_sourceRectangle at (50, 40) with CO_width = 200 and CO_height = 100 copies
            ' desktop pixels 50-249 across and 40-139 down into the result at (0, 0).
            CO_tgpc_GraphicThing.DrawImage(CO_tgpc_OriginalScreenShot, CO_tgpc_Rectangle, CO_tgpc_SelectionRectangle.X, CO_tgpc_SelectionRectangle.Y, CO_tgpc_SelectionRectangle.Width, CO_tgpc_SelectionRectangle.Height, GraphicsUnit.Pixel)
            CO_tgpc_GraphicThing.Dispose()
            CO_tgpc_OriginalScreenShot.Dispose()

            Return CO_tgpc_BitmapOnDesktop

        Catch
            Throw
        End Try

    End Function

End Class
End Namespace
