' Each Lookup handler reads the key fields and, where present, the currency view setting from one
' dictionary window, then passes them with that window's title to CaptureAndShowPreview.
' CaptureAndShowPreview finds the on-screen window by its title, raises it and copies its
' rectangle from the screen into a bitmap. It then shows the shared DictionaryAddIn.PreviewForm
' over the window, carrying the title, currency view and keys, with a darkened copy of the
' screenshot as its background. The rectangle lives in the shared CaptureBounds field. The form is
' reused across calls, created again when missing or disposed, and closed by ClosePreview.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports System.Windows.Forms

Namespace App

    Partial Friend Class EmptyHolder
    End Class

    Friend Class InquiryHandlers

        ''' <summary>
        ''' Filled by GetWindowRect on each capture and then read for the bitmap size, form size and
        ''' form position, so it holds the rectangle of the most recent lookup.
        ''' </summary>
        Friend Shared CaptureBounds As DictionaryAddIn.WindowBounds

        Public Shared Sub LookupJournalEntry(ByVal sender As Object, ByVal e As System.EventArgs)
            ' CInt runs here, before CaptureAndShowPreview's Try, so button text that is not
            ' numeric throws InvalidCastException to the caller rather than reaching the error
            ' message box.
            CaptureAndShowPreview(DictionaryAddIn.MessageKey48, CInt(DictionaryAddIn.JournalEntryWindow.CurrencyViewButton.Value.ToString().Trim()), CStr(DictionaryAddIn.JournalEntryWindow.JournalEntry.Value))
        End Sub
        Public Shared Sub LookupJournalEntryBatch(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.Choice03, CInt(DictionaryAddIn.JournalEntryBatchWindow.CurrencyViewButton.Value.ToString().Trim()), DictionaryAddIn.JournalEntryBatchWindow.JournalEntry.Value.ToString())
        End Sub
        Public Shared Sub OnPlaceholderClick(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub
        Public Shared Sub LookupSopDocument(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.MessageKey42, CInt(DictionaryAddIn.EntryWindow.CurrencyViewButton.Value.ToString().Trim()), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.SopNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupPriceSheet(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Windows without a currency view button pass 0 as the currency view.
            CaptureAndShowPreview(DictionaryAddIn.Choice32, 0, DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value.ToString().Trim())
        End Sub
        Public Shared Sub LookupSopByType(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.Choice49, CInt(DictionaryAddIn.SopByTypeWindow.CurrencyViewButton.Value.ToString().Trim()), DictionaryAddIn.SopByTypeWindow.SopType.Value.ToString(), DictionaryAddIn.SopByTypeWindow.SopNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupPurchaseOrder(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.MessageKey32, CInt(DictionaryAddIn.PurchaseOrderWindow.CurrencyViewButton.Value.ToString().Trim()), DictionaryAddIn.PurchaseOrderWindow.PoNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupPopReceipt(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.MessageKey35, CInt(DictionaryAddIn.PopReceiptWindow.CurrencyViewButton.Value.ToString().Trim()), DictionaryAddIn.PopReceiptWindow.PopReceiptNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupPopReceiptAlt(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.ScreenTitleSkipAq, CInt(DictionaryAddIn.PaPopInvoiceEntryWindow.CurrencyViewButton.Value.ToString().Trim()), DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupInventoryDocument(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Lookups with two key fields pass both; the single-key lookups leave keyValue2 at its
            ' empty-string default.
            CaptureAndShowPreview(DictionaryAddIn.MessageKey20, 0, DictionaryAddIn.InventoryDocumentWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.InventoryDocumentWindow.IvDocumentNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupInventoryDocumentNumber(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.MessageKey22, 0, DictionaryAddIn.InventoryDocumentNumberWindow.IvDocumentNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupStockCount(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.StockCountTitle, 0, DictionaryAddIn.StockCountWindow.StockCountId.Value.ToString())
        End Sub
        Public Shared Sub LookupStockCountAlt(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.MessageKey46, 0, DictionaryAddIn.StockCountAltWindow.StockCountId.Value.ToString())
        End Sub
        Public Shared Sub LookupBillItem(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.MessageKey29, 0, DictionaryAddIn.BillItemWindow.BillStatus.Value.ToString(), DictionaryAddIn.BillItemWindow.ItemNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupItem(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.Choice33, 0, DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString())
        End Sub
        Public Shared Sub LookupBatch(ByVal sender As Object, ByVal e As System.EventArgs)
            ' This is the only handler that stores the sender in DictionaryAddIn.CurrentForm
            ' before capturing.
            DictionaryAddIn.CurrentForm = sender
            CaptureAndShowPreview(DictionaryAddIn.BatchTitle, 0, DictionaryAddIn.BatchWindow.BatchNumber.Value.Trim(), DictionaryAddIn.BatchWindow.Origin.Value.ToString())
        End Sub
        Public Shared Sub LookupBatchTrimmed(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Unlike LookupBatch, both the batch number and the origin are trimmed here.
            CaptureAndShowPreview(DictionaryAddIn.BatchTrimmedTitle, 0, DictionaryAddIn.BatchTrimmedWindow.BatchNumber.Value.ToString().Trim(), DictionaryAddIn.BatchTrimmedWindow.Origin.Value.ToString().Trim())
        End Sub
        Public Shared Sub LookupBusinessForm(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.ScreenTitleIndexC, 0, DictionaryAddIn.BusinessFormWindow.BusinessFormId.Value.ToString())
        End Sub
        Public Shared Sub LookupCustomerDocument(ByVal sender As Object, ByVal e As System.EventArgs)
            CaptureAndShowPreview(DictionaryAddIn.Choice15, 0, DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber.Value.ToString())
        End Sub

        ''' <summary>
        ''' windowTitle both locates the screen window and is handed on to the preview form;
        ''' currencyView and the two key values are passed through to the form unchanged.
        ''' </summary>
        Public Shared Sub CaptureAndShowPreview(ByVal windowTitle As String, ByVal currencyView As Integer, ByVal keyValue1 As String, Optional ByVal keyValue2 As String = "")
            Try
                Dim windowHandle As IntPtr = DictionaryAddIn.FindWindowByTitle(windowTitle)
                Dim found As Boolean = DictionaryAddIn.GetWindowRect(windowHandle, CaptureBounds)
                ' The window is raised after its rectangle is read but before CopyFromScreen, so
                ' the copied pixels show this window rather than whatever overlapped it.
                Dim topResult As Integer = DictionaryAddIn.BringWindowToTop(windowHandle)
                ' When no rectangle is found, the method returns quietly without showing or
                ' updating the form.
                If found Then
                    DictionaryAddIn.PreviewHandled = False
                    ' Width and height come straight from the edges, for example Left 100 and
                    ' Right 740 give 640; a zero size makes the Bitmap constructor throw, which
                    ' the Catch reports.
                    Dim captureWidth As Integer = CaptureBounds.Right - CaptureBounds.Left
                    Dim captureHeight As Integer = CaptureBounds.Bottom - CaptureBounds.Top
                    Dim captureSize As New System.Drawing.Size(captureWidth, captureHeight)
                    Dim captureBitmap As New Bitmap(captureWidth, captureHeight)
                    Dim captureGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(captureBitmap)
                    captureGraphics.CopyFromScreen(New Point(CaptureBounds.Left, CaptureBounds.Top), New Point(0, 0), captureSize)
                    ' The Nothing test must come first, because reading IsDisposed on a missing
                    ' form would throw.
                    If DictionaryAddIn.PreviewForm Is Nothing Then
                        DictionaryAddIn.PreviewForm = New ExportOptions()
                    End If
                    If DictionaryAddIn.PreviewForm.IsDisposed Then
                        DictionaryAddIn.PreviewForm = New ExportOptions()
                    End If
                    DictionaryAddIn.PreviewForm.WindowTitle = windowTitle
                    DictionaryAddIn.PreviewForm.CurrencyView = currencyView
                    DictionaryAddIn.PreviewForm.KeyValue1 = keyValue1
                    DictionaryAddIn.PreviewForm.KeyValue2 = keyValue2
                    ' The form takes exactly the pixel size of the captured window.
                    DictionaryAddIn.PreviewForm.Width = captureWidth
                    DictionaryAddIn.PreviewForm.Height = captureHeight
                    DictionaryAddIn.PreviewForm.WindowHeight = CaptureBounds.GetHeight
                    DictionaryAddIn.PreviewForm.WindowWidth = CaptureBounds.GetWidth
                    ' The form is shown first and only then moved to the window's top-left corner.
                    DictionaryAddIn.PreviewForm.Show()
                    DictionaryAddIn.PreviewForm.Left = CaptureBounds.Left
                    DictionaryAddIn.PreviewForm.Top = CaptureBounds.Top
                    '>>>MAKE BACKGROUND SCREENSHOT
                    Dim brightness As Single = -0.15
                    ' The identity matrix keeps every channel, and the last row adds the
                    ' brightness offset to red, green and blue. At -0.15 a channel of 200 out of
                    ' 255, about 0.784, becomes 0.634, about 162. Channels below about 38 clamp to
                    ' black, and alpha is unchanged.
                    Dim matrixValues As Single()() = New Single()() _
                        {New Single() {1, 0, 0, 0, 0},
                         New Single() {0, 1, 0, 0, 0},
                         New Single() {0, 0, 1, 0, 0},
                         New Single() {0, 0, 0, 1, 0},
                         New Single() {brightness, brightness, brightness, 0, 1}}
                    Dim colorMatrix As New System.Drawing.Imaging.ColorMatrix(matrixValues)
                    Dim imageAttributes As New System.Drawing.Imaging.ImageAttributes()
                    Dim targetRect As New System.Drawing.Rectangle(0, 0, captureWidth, captureHeight)
                    imageAttributes.SetColorMatrix(colorMatrix, System.Drawing.Imaging.ColorMatrixFlag.[Default], System.Drawing.Imaging.ColorAdjustType.Bitmap)
                    ' The bitmap is drawn back onto itself through the matrix, so captureBitmap
                    ' ends up holding the darkened screenshot.
                    captureGraphics.DrawImage(captureBitmap, targetRect, 0, 0, captureBitmap.Width, captureBitmap.Height, System.Drawing.GraphicsUnit.Pixel, imageAttributes)
                    ' The Graphics is released before the bitmap is handed to the form.
                    captureGraphics.Dispose()
                    imageAttributes.Dispose()
                    ' The old background is disposed only after the form points at the new one,
                    ' and never when it is the same object.
                    Dim previousImage As Image = DictionaryAddIn.PreviewForm.BackgroundImage
                    DictionaryAddIn.PreviewForm.BackgroundImage = captureBitmap
                    If previousImage IsNot Nothing AndAlso previousImage IsNot captureBitmap Then previousImage.Dispose()
                    DictionaryAddIn.PreviewForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                End If
            Catch ex As Exception
                Dim dialogResult As DialogResult
                ' Exceptions from the capture and form setup are shown in a message box titled
                ' with string table entry 88968 instead of propagating. By that point the form may
                ' already be shown with partial settings.
                dialogResult = MessageBox.Show(ex.Message, StringTable.ReadString(88968), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Public Shared Sub ClosePreview()
            ' This needs an earlier capture to have set PreviewForm. Closing the shown form
            ' disposes it, so the next capture builds a new one through the IsDisposed check.
            DictionaryAddIn.PreviewForm.Close()
        End Sub

    End Class

End Namespace
