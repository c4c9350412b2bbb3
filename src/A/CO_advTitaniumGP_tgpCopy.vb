' Opens a grid form over one of several host windows. Each handler below reads the key fields of
' its window and passes them to CO_ScreenOver, together with a window name constant and a currency
' code. CO_ScreenOver finds the host window and stores its rectangle in the shared CO_r. It then
' captures that screen region, lightens and fades the capture with a color matrix, and sets it as
' the stretched background of the single shared CO_fGrid form, placed exactly over the host.
' CO_ScreenClose closes that same form, so it only works after a CO_ScreenOver call has created
' it.
Imports Microsoft.Dexterity.Bridge
Imports CO = A.CO_advTitaniumGP_frmGrid
Imports TGP = A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Public Class CO_advTitaniumGP_tgpCopy

    ''' <summary>
    ''' Rectangle of the host window last covered, filled by CO_GetWindowRect or from the working
    ''' area and read for the grid's size, position, CO_GridHeight and CO_GridWidth; being Shared,
    ''' each call overwrites it.
    ''' </summary>
    Public Shared CO_r As CO_advTitaniumGP_TitaniumGP.CO_RECT

    'GL Transaction
    Public Shared Sub CO_JEGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The currency code is the CurrencyViewButton text, trimmed and converted with CInt; a
        ' non-numeric value throws here, before CO_ScreenOver's Try can catch it.
        CO_ScreenOver(CO_sWNTransactionEntry, CInt(CO_tnJEWindow.CurrencyViewButton.Value.ToString.Trim), CO_tnJEWindow.JournalEntry.Value)
    End Sub

    'GL Inquiry
    Public Shared Sub CO_JE_I_GridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNJEInquiry, CInt(CO_tnJE_I_Window.CurrencyViewButton.Value.ToString.Trim), CO_tnJE_I_Window.JournalEntry.Value.ToString())
    End Sub

    'Sales Transaction Entry
    Public Shared Sub CO_SOPGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Key1 is the SOP type and key2 the document number; windows keyed by a single value leave
        ' key2 at its empty default.
        CO_ScreenOver(CO_sWNSalesTransactionEntry, CInt(CO_tnSOPEntryWindow.CurrencyViewButton.Value.ToString.Trim), CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_tnSOPEntryWindow.SopNumber.Value.ToString)
    End Sub

    'Price Sheet Maintenance
    Public Shared Sub CO_SOPPriceSheetGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A fixed currency code is passed here instead of a CurrencyViewButton value, as in the
        ' handlers from item transactions on.
        CO_ScreenOver(CO_sWNPriceSheetMnt, 16768, CO_tnPriceSheetWindow.PriceSheetId.Value.ToString.Trim, "")
    End Sub

    'Sales Transaction Inquiry
    Public Shared Sub CO_SOPInqGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNSalesTransactionInquiry, CInt(CO_tnSOPInquiryWindow.CurrencyViewButton.Value.ToString.Trim), CO_tnSOPInquiryWindow.SopType.Value.ToString, CO_tnSOPInquiryWindow.SopNumber.Value.ToString)
    End Sub


    'Purchase Order Entry
    Public Shared Sub CO_POPGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNPurchaseOrderEntry, CInt(CO_tnPOEntryWindow.CurrencyViewButton.Value.ToString.Trim), CO_tnPOEntryWindow.PoNumber.Value.ToString)
    End Sub

    'Receivings Transaction Entry
    Public Shared Sub CO_RVGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNReceivingsTransactionEntry, CInt(CO_tnReceivingsWindow.CurrencyViewButton.Value.ToString.Trim), CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString)
    End Sub

    'POP Inquiry
    Public Shared Sub CO_POPInvoiceGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNPOPInvoices, CInt(CO_tnPOPInvoiceWindow.CurrencyViewButton.Value.ToString.Trim), CO_tnPOPInvoiceWindow.PopReceiptNumber.Value.ToString)
    End Sub

    'Inventory Item Transaction Entry
    Public Shared Sub CO_ITGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNItemTransactionEntry, 16772, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString)
    End Sub

    'Item Transfer Transaction
    Public Shared Sub CO_IXGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNItemTransferEntry, 16776, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString)
    End Sub

    'Stock Count Schedule
    Public Shared Sub CO_StockCountSchGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNStockCountSch, 16780, CO_tnStockCountSchWindow.StockCountId.Value.ToString)
    End Sub

    'Stock Count Entry
    Public Shared Sub CO_StockCountEntryGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNStockCountEntry, 16784, CO_tnStockCountEntryWindow.StockCountId.Value.ToString)
    End Sub

    'Item Maintenance- Bill of Materials
    Public Shared Sub CO_BillOfMaterialsGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNBillOfMaterials, 16788, CO_tnBillOfMaterialsWindow.BillStatus.Value.ToString, CO_tnBillOfMaterialsWindow.ItemNumber.Value.ToString)
    End Sub

    'Item price list
    Public Shared Sub CO_PriceListGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNItemPriceList, 16792, CO_tnItemPriceListWindow.ItemNumber.Value.ToString)
    End Sub

    'PM Batch Entry
    Public Shared Sub CO_PMBatchGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is kept as a DictionaryForm before the grid opens; CType throws for any other
        ' sender type, and that exception leaves the handler because it is outside CO_ScreenOver's
        ' Try.
        CO_TGPPMBatch_Sender = CType(sender, DictionaryForm)
        CO_ScreenOver(CO_sWNPMBatch, 16796, CO_tnPMBatchWindow.BatchNumber.Value.Trim, CO_tnPMBatchWindow.Origin.Value.ToString)
    End Sub

    'RM Batch Entry 
    Public Shared Sub CO_RMBatchGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNRMBatch, 16800, CO_tnRMBatchWindow.BatchNumber.Value.ToString.Trim, CO_tnRMBatchWindow.Origin.Value.ToString.Trim)
    End Sub

    'Quick Journal
    Public Shared Sub CO_QuickJournalGridView(ByVal sender As Object, ByVal e As System.EventArgs)
        CO_ScreenOver(CO_sWNQuickJournal, 16804, CO_tnQuickJournal.BusinessFormId.Value.ToString)
    End Sub

    ''' <summary>
    ''' gridType both names the host window for CO_GetWindowHandle and tells the form which grid to
    ''' show; currencyCode, key1 and key2 reach the form unchanged. Any exception is reported in a
    ''' message box instead of reaching the caller.
    ''' </summary>
    Public Shared Sub CO_ScreenOver(ByVal gridType As String, ByVal currencyCode As Integer, ByVal key1 As String, Optional ByVal key2 As String = "")
        Dim hostWindowHandle As IntPtr
        Dim sucessfully As Integer
        Dim repositionflag As Boolean

        Dim alphavalues As Single
        Dim shade As Imaging.ColorMatrix
        Dim shading()() As Single
        Dim frmgraphics As Graphics
        Dim intWidth As Integer
        Dim intHeight As Integer
        Dim frmattributes As Imaging.ImageAttributes
        Dim captureSize As Size
        Dim drawBounds As Rectangle
        Dim bmap As Bitmap
        Dim question As Integer

        Try
            hostWindowHandle = CO_GetWindowHandle(gridType)
            Try
                ' The returned flag decides whether a grid is shown at all; when it is False
                ' nothing else happens.
                repositionflag = CO_GetWindowRect(hostWindowHandle, CO_r)
                sucessfully = CO_BringWindowToTop(hostWindowHandle)
            Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
                ' Where the platform has no user32 the host window's place is not known: the grid
                ' opens over the screen's working area instead.
                Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
                CO_r = New CO_advTitaniumGP_TitaniumGP.CO_RECT(area.Left, area.Top, area.Right, area.Bottom)
                repositionflag = True
            End Try
            If repositionflag = True Then
                CO_TGPCanRepositionWindow = True
                ' CO_RECT holds edges, not sizes: a host at left 100 and right 900 gives a width
                ' of 800.
                intWidth = CO_r.CO_right - CO_r.CO_left
                intHeight = CO_r.CO_bottom - CO_r.CO_top
                captureSize = New Size(intWidth, intHeight)
                bmap = New Bitmap(intWidth, intHeight)
                frmgraphics = Graphics.FromImage(bmap)
                ' The snapshot is taken before the grid form is shown, so the form itself is not
                ' part of the captured picture.
                frmgraphics.CopyFromScreen(New Point(CO_r.CO_left, CO_r.CO_top), New Point(0, 0), captureSize)
                'Declare form
                'CO_advTitaniumGP_frmGrid.vb         
                If CO_fGrid Is Nothing Then
                    CO_fGrid = New CO_advTitaniumGP_frmGrid
                End If
                ' A closed modeless form is disposed, so a grid closed earlier is replaced with a
                ' new instance instead of being reused.
                If CO_fGrid.IsDisposed Then
                    CO_fGrid = New CO_advTitaniumGP_frmGrid
                End If
                'Pass parameters
                CO_fGrid.CO_GridType = gridType
                CO_fGrid.CO_CurrencyCode = currencyCode
                CO_fGrid.CO_Key1 = key1
                CO_fGrid.CO_Key2 = key2
                CO_fGrid.Width = intWidth
                CO_fGrid.Height = intHeight
                CO_fGrid.CO_GridHeight = CO_r.CO_Height
                CO_fGrid.CO_GridWidth = CO_r.CO_Width
                CO_fGrid.Show()
                ' The position is set after Show, so placement done while showing cannot move the
                ' grid off the host.
                CO_fGrid.Left = CO_r.CO_left
                CO_fGrid.Top = CO_r.CO_top
                alphavalues = 0.3
                ' The rows keep red, green and blue, scale alpha by 0.7, and add 0.3 to each color
                ' channel; a pixel (100, 50, 0, alpha 255) becomes about (176, 126, 76, alpha
                ' 178).
                shading = New Single(4)() {New Single() {1, 0, 0, 0, 0}, New Single() {0, 1, 0, 0, 0}, New Single() {0, 0, 1, 0, 0}, New Single() {0, 0, 0, 0.7, 0}, New Single() {alphavalues, alphavalues, alphavalues, 0, 1}}
                shade = New Imaging.ColorMatrix(shading)
                frmattributes = New Imaging.ImageAttributes
                drawBounds = New Rectangle(0, 0, intWidth, intHeight)
                'Transparent
                frmattributes.SetColorMatrix(shade, Imaging.ColorMatrixFlag.[Default], Imaging.ColorAdjustType.Bitmap)
                ' The bitmap is drawn onto itself through the matrix. At 0.7 alpha the shaded copy
                ' is blended over the untouched capture instead of replacing it.
                frmgraphics.DrawImage(bmap, drawBounds, 0, 0, bmap.Width, bmap.Height, GraphicsUnit.Pixel, frmattributes)
                frmgraphics.Dispose()
                frmattributes.Dispose()
                ' The form takes over bmap, and the image it showed before is disposed, unless it
                ' is that same object, so repeated opens do not pile up bitmaps.
                Dim oldImage As Image = CO_fGrid.BackgroundImage
                CO_fGrid.BackgroundImage = bmap
                If oldImage IsNot Nothing AndAlso oldImage IsNot bmap Then oldImage.Dispose()
                CO_fGrid.BackgroundImageLayout = ImageLayout.Stretch
            End If
        Catch ex As System.Exception
            question = MessageBox.Show(ex.Message, TGP.CO_tmAppName.AppShortName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Relies on CO_fGrid having been set by CO_ScreenOver; if it is still Nothing, Close throws.
    ''' </summary>
    Public Shared Sub CO_ScreenClose()
        CO_fGrid.Close()
    End Sub

End Class
End Namespace
