Imports System.IO

Namespace A
Partial Public Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>Font family of the hint labels that CO_InitUI creates.</summary>
    Private Const CO_tgpFonts As String = "Microsoft Sans Serif"
    ''' <summary>The scan window's own settings are optional, so a missing one is not logged.</summary>
    Private CO_isWriteLogError As Boolean = False

    ''' <summary>Zoom steps of the zoom icons, and the limits at which each icon turns off.</summary>
    Private Const CO_ZoomStep As Single = 1.2F
    Private Const CO_ZoomMax As Single = 65.0F
    Private Const CO_ZoomMin As Single = 0.02F

    ''' <summary>
    ''' Shows the page counter (1-based current page over the total) and sets the icons to what
    ''' the buffer now holds: with no image every function icon and Save are off.
    ''' </summary>
    Private Sub CO_checkImageCount()
        Dim count As Integer = CO_DynamicDotNetTwain1.HowManyImagesInBuffer
        CO_currentImageIndex = CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer
        CO_tbxTotalImageNum.Text = count.ToString
        CO_tbxCurrentImageIndex.Text = If(count > 0, (CO_currentImageIndex + 1).ToString, "0")
        If count > 0 Then
            CO_DynamicDotNetTwain1.Visible = True
            CO_EnableAllFunctionButtons()
            CO_EnableControls(CO_picBoxSave)
        Else
            CO_DisableAllFunctionButtons()
            CO_DisableControls(CO_picBoxSave)
        End If
    End Sub

    ''' <summary>Zoom in stops at the largest zoom, zoom out at the smallest; both need an image.</summary>
    Private Sub CO_checkZoom()
        If CO_DynamicDotNetTwain1.HowManyImagesInBuffer = 0 Then
            CO_DisableControls(CO_picboxZoomIn)
            CO_DisableControls(CO_picboxZoomOut)
            Exit Sub
        End If
        If CO_DynamicDotNetTwain1.Zoom * CO_ZoomStep > CO_ZoomMax Then CO_DisableControls(CO_picboxZoomIn) Else CO_EnableControls(CO_picboxZoomIn)
        If CO_DynamicDotNetTwain1.Zoom / CO_ZoomStep < CO_ZoomMin Then CO_DisableControls(CO_picboxZoomOut) Else CO_EnableControls(CO_picboxZoomOut)
    End Sub

    Private Sub CO_ShowImage(ByVal CO_index As Integer)
        If CO_index < 0 OrElse CO_index >= CO_DynamicDotNetTwain1.HowManyImagesInBuffer Then Exit Sub
        CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer = CShort(CO_index)
        CO_checkImageCount()
    End Sub

    Private Sub CO_picboxFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxFirst.Click
        CO_ShowImage(0)
    End Sub

    Private Sub CO_picboxPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxPrevious.Click
        CO_ShowImage(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer - 1)
    End Sub

    Private Sub CO_picboxNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxNext.Click
        CO_ShowImage(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer + 1)
    End Sub

    Private Sub CO_picboxLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxLast.Click
        CO_ShowImage(CO_DynamicDotNetTwain1.HowManyImagesInBuffer - 1)
    End Sub

    Private Sub CO_picboxDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxDelete.Click
        If CO_DynamicDotNetTwain1.HowManyImagesInBuffer = 0 Then Exit Sub
        CO_DynamicDotNetTwain1.RemoveImage(CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer)
        CO_checkImageCount()
    End Sub

    Private Sub CO_picboxDeleteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxDeleteAll.Click
        CO_DynamicDotNetTwain1.RemoveAllImages()
        CO_checkImageCount()
    End Sub

    ''' <summary>A zoom icon leaves the fitted view mode for a free zoom.</summary>
    Private Sub CO_picboxZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxZoomIn.Click
        If Not CO_picboxZoomIn.Enabled Then Exit Sub
        CO_DynamicDotNetTwain1.IfFitWindow = False
        CO_DynamicDotNetTwain1.Zoom = CO_DynamicDotNetTwain1.Zoom * CO_ZoomStep
        CO_checkZoom()
    End Sub

    Private Sub CO_picboxZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picboxZoomOut.Click
        If Not CO_picboxZoomOut.Enabled Then Exit Sub
        CO_DynamicDotNetTwain1.IfFitWindow = False
        CO_DynamicDotNetTwain1.Zoom = CO_DynamicDotNetTwain1.Zoom / CO_ZoomStep
        CO_checkZoom()
    End Sub

    ''' <summary>
    ''' The view modes CO_InitUI lists: fit to window, fit to width, fit to height, 50% and the
    ''' image's true size.
    ''' </summary>
    Private Sub CO_cbxViewMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_cbxViewMode.SelectedIndexChanged
        Select Case CO_cbxViewMode.SelectedIndex
            Case 0
                CO_DynamicDotNetTwain1.IfFitWindow = True
            Case 1, 2
                Dim img As Image = CO_GetCurrentImage()
                If img Is Nothing Then Exit Sub
                CO_DynamicDotNetTwain1.IfFitWindow = False
                If CO_cbxViewMode.SelectedIndex = 1 Then
                    CO_DynamicDotNetTwain1.Zoom = CSng(CO_DynamicDotNetTwain1.ClientSize.Width / img.Width)
                Else
                    CO_DynamicDotNetTwain1.Zoom = CSng(CO_DynamicDotNetTwain1.ClientSize.Height / img.Height)
                End If
                img.Dispose()
            Case 3
                CO_DynamicDotNetTwain1.IfFitWindow = False
                CO_DynamicDotNetTwain1.Zoom = 0.5F
            Case 4
                CO_DynamicDotNetTwain1.IfFitWindow = False
                CO_DynamicDotNetTwain1.Zoom = 1.0F
        End Select
        If CO_DynamicDotNetTwain1.HowManyImagesInBuffer > 0 Then CO_checkZoom()
    End Sub

    ''' <summary>The source bar opens and closes the source options under it.</summary>
    Private Sub CO_lbTWAINSourceBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_lbTWAINSourceBar.Click
        Dim show As Boolean = Not CO_cbxSource.Visible
        For Each c As Control In CO_panelSource.Controls
            If c IsNot CO_lbTWAINSourceBar AndAlso c IsNot CO_picBoxScan AndAlso c IsNot CO_picboxLoadImage AndAlso c IsNot CO_lbLoadImageInfo Then c.Visible = show
        Next
    End Sub

    ''' <summary>
    ''' Hands the current page to the picture box of the extension window that opened the scanner
    ''' (CO_btnPicScanner_Click set it) and closes the scanner.
    ''' </summary>
    Private Sub CO_btnReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnReturn.Click
        Dim img As Image = CO_GetCurrentImage()
        If img IsNot Nothing Then CO_advTitaniumGP_tgpElasticWindows.CO_ReceiveImage(img)
        Me.Close()
    End Sub

    ''' <summary>A copy of the current page, or Nothing when the buffer is empty.</summary>
    Private Function CO_GetCurrentImage() As Image
        If CO_DynamicDotNetTwain1.HowManyImagesInBuffer = 0 Then Return Nothing
        Dim tmp As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".png")
        Try
            If Not CO_DynamicDotNetTwain1.SaveAsPNG(tmp, CO_DynamicDotNetTwain1.CurrentImageIndexInBuffer) Then Return Nothing
            Using ms As New MemoryStream(File.ReadAllBytes(tmp))
                Return New Bitmap(Image.FromStream(ms))
            End Using
        Finally
            If File.Exists(tmp) Then File.Delete(tmp)
        End Try
    End Function

End Class
End Namespace
