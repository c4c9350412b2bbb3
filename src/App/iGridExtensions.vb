Imports TenTec.Windows.iGridLib

Namespace App

    ' Draws the cells of marked columns as rich text (RTF) and edits them
    ' with a RichTextBox placed over the cell.
    ' A selected cell is painted with the grid's selection background color;
    ' otherwise, it is painted with the cell's effective BackColor.
    Friend Class RichTextCellRenderer
        Private Const ContentIndent As Integer = 1024
        Private Const EM_FORMATRANGE As Integer = &H400 + 57

        Private Class NativeRichTextBox ' Used to give access to the WndProc from the RichTextBox, so a message could be send
            Inherits RichTextBox

            Public Sub New()
            End Sub

            Friend Function SendNativeMessage(ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
                ' Reading Handle creates the native window if it does not exist yet, so messages
                ' work on a control that is never shown or parented.
                Dim m As Message = Message.Create(Me.Handle, Msg, wParam, lParam)
                WndProc(m)
                Return CType(m.Result, Integer)
            End Function
        End Class
        Private rtb As NativeRichTextBox = Nothing
        Private grid As iGrid
        Public Sub New(ByVal gridIn As iGrid)
            If gridIn Is Nothing Then
                Throw New ArgumentNullException("gridIn")
            End If

            grid = gridIn
            ' The grid's events keep references to this instance, so it stays alive as long as the
            ' grid does. The handlers are never removed.
            AddHandler grid.CustomDrawCellForeground, AddressOf Me.Grid_CustomDrawCellForeground
            AddHandler grid.CustomDrawCellGetHeight, AddressOf Me.Grid_CustomDrawCellGetHeight
            AddHandler grid.CustomDrawCellGetWidth, AddressOf Me.Grid_CustomDrawCellGetWidth
            AddHandler grid.ColDividerDoubleClick, AddressOf Me.Grid_ColDividerDoubleClick
            AddHandler grid.RequestEdit, AddressOf Me.Grid_RequestEdit
            AddHandler grid.QuitCustomEdit, AddressOf Grid_QuitCustomEdit
        End Sub

        ''' <summary>
        ''' The checks use ReferenceEquals, so Tag must be this exact constant instance. A Tag
        ''' string with the same text built at runtime does not match, and that column is skipped.
        ''' </summary>
        Private Const cTag As String = "RichTextCol"
        ' We use the iGCol.Tag as a flag to indicate that we should
        ' handle the custom draw and edit events for the column.
        Public Sub MarkAsRichTextColumn(ByVal col As iGCol)
            If col Is Nothing Then
                Throw New ArgumentNullException("col")
            End If
            ' The CustomDrawFlags must include 'Foreground'
            ' Otherwise, the CustomDrawCellForeground event will not be raised
            col.CellStyle.CustomDrawFlags = iGCustomDrawFlags.Foreground
            ' Set the Tag property to cTag
            ' Execute custom drawing only if Tag is equal 'cTag'
            col.Tag = cTag
        End Sub

        Private Function GetContentIndent(ByVal cell As iGCell) As iGIndent
            Return cell.Col.CellStyle.ContentIndent
        End Function

        Private Sub Grid_CustomDrawCellForeground(ByVal sender As Object, ByVal e As iGCustomDrawCellEventArgs)

            ' Get the eCell.
            Dim cell As iGCell = grid.Cells(e.RowIndex, e.ColIndex)

            ' Check if we need to execute custom drawing.
            ' If the condition is not satisfied then custom drawing 
            ' should not be done on this particular eCell.
            If Not [Object].ReferenceEquals(cell.Col.Tag, cTag) Then
                Return
            End If

            '== INITIALIZE USED VARIABLES =============================================
            Dim back As Color
            '==========================================================================

            '== CUSTOM DRAW AND SELECT HANDLING =======================================

            ' In this section we:
            '
            ' - Determine the cell background color.
            '   If a cell is selected, use the grid's selection background
            '   color (focused or not focused); otherwise, use the effective
            '   background color of the cell.
            '
            ' - Get the cell value.
            ' - Draw the cell value.

            If e.Selected Then
                If grid.Focused Then
                    back = grid.SelCellsBackColor
                Else
                    back = grid.SelCellsBackColorNoFocus
                End If
            Else ' The cell is not 'selected' - use the default background color.
                back = cell.EffectiveBackColor
            End If

            ' Get rectangle for custom draw, considering content indents
            Dim rect As Rectangle = e.Bounds
            Dim indent As iGIndent = GetContentIndent(cell)
            ' The content indents shrink the drawing area. For example, a 100 pixel wide cell with
            ' left indent 2 and right indent 3 leaves 95 pixels.
            rect.X += indent.Left
            rect.Y += indent.Top
            rect.Width -= indent.Left + indent.Right
            rect.Height -= indent.Top + indent.Bottom
            ' If the rectangle is too small -> return doing no draw
            If rect.Width <= 0 OrElse rect.Height <= 0 Then
                ' This check also guarantees DrawCustomRTFString a positive size, which the Bitmap
                ' constructor requires.
                Return
            End If

            DrawCustomRTFString(e.Graphics, rect, CStr(cell.Value), back)

            '========================================================================== 
        End Sub

        Private Sub Grid_CustomDrawCellGetHeight(ByVal sender As Object, ByVal e As iGCustomDrawCellGetHeightEventArgs)

            ' Get the eCell.
            Dim cell As iGCell = grid.Cells(e.RowIndex, e.ColIndex)

            ' Check if we need to execute custom draw.
            ' If the condition is not satisfied then custom drawing 
            ' should not be done on this particular eCell.
            If Not [Object].ReferenceEquals(cell.Col.Tag, cTag) Then
                Return
            End If

            Dim indent As iGIndent = GetContentIndent(cell)
            Dim g As Graphics = grid.CreateGraphics()

            Try
                '== CUSTOM EVALUATE CELL HEIGHT ===========================================
                e.Height = (MeasureCustomHeight(g, cell.TextBounds.Width, CStr(cell.Value))) + indent.Top + indent.Bottom
            Finally
                g.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' Marked columns always report a fixed width of 150 pixels, whatever their content.
        ''' </summary>
        Private Sub Grid_CustomDrawCellGetWidth(ByVal sender As Object, ByVal e As iGCustomDrawCellGetWidthEventArgs)

            ' Get the column.
            Dim col As iGCol = grid.Cols(e.ColIndex)

            ' Check if we need to execute custom draw.
            ' If the condition is not satisfied then custom drawing 
            ' should not be done on this particular column.
            If Not [Object].ReferenceEquals(col.Tag, cTag) Then
                Return
            End If

            '== CUSTOM EVALUATE CELL WIDTH ===========================================
            e.Width = 150
        End Sub

        Private Sub Grid_ColDividerDoubleClick(ByVal sender As Object, ByVal e As iGColDividerDoubleClickEventArgs)
            ' Get the column.
            Dim col As iGCol = grid.Cols(e.ColIndex)

            ' Check if we need to execute custom draw.
            ' If the condition is not satisfied then custom drawing 
            ' should not be done on this particular column.

            If Not [Object].ReferenceEquals(col.Tag, cTag) Then
                Return
            End If

            '== CUSTOM CONTROL COL AUTOFIT ============================================
            e.DoDefault = False
        End Sub

#Region "Rich text measuring and drawing (in twips)"
        ''' <summary>
        ''' Field order mirrors the Win32 FORMATRANGE layout (hdc, hdcTarget, rc, rcPage, cpMin,
        ''' cpMax). A Rectangle's four Integers sit where RECT's left, top, right and bottom are, so
        ''' Width and Height must hold the right and bottom edges in twips, not sizes.
        ''' </summary>
        Private Structure FormatRange
            Public DeviceContext As IntPtr
            Public TargetContext As IntPtr
            Public RenderRect As Rectangle
            Public PageRect As Rectangle
            Public CharStart As Integer
            Public CharEnd As Integer
        End Structure


        ''' <summary>
        ''' The width goes in as twips, and the height is unbounded (Integer.MaxValue) so the text
        ''' is never cut. At 96 DPI a 100 pixel width is 1500 twips.
        ''' </summary>
        Private Function MeasureCustomHeight(ByVal g As Graphics, ByVal pixWidth As Integer, ByVal text As String) As Integer

            ' Convert from pixels into twips
            Dim rect As New Rectangle(0, 0, CInt(pixWidth * 1440 / g.DpiX), Integer.MaxValue)

            ' Calculate the height of the control
            Dim retHeight As Integer = 0
            ' While the HDC is held, no GDI+ drawing may be done on g. It is released in the
            ' Finally block, even if the message throws.
            Dim hdc As IntPtr = g.GetHdc()
            Try
                Dim fmtRange As New FormatRange()
                fmtRange.DeviceContext = hdc            'Use the same device context for calculating size
                fmtRange.TargetContext = hdc            'on target device as the one that will be used for drawing
                fmtRange.RenderRect = rect
                fmtRange.PageRect = rect
                fmtRange.CharStart = 0                  'Indicates starting character in text
                fmtRange.CharEnd = -1                   'Indicates last character by -1, i.e., format all

                ' Pin the structure that is going to be passed as lParam to the
                ' EM_FORMATRANGE message
                ' This blocks the runtime from moving the references, thereby fixing the address
                Dim render As Boolean = False
                ' The RTF must be loaded before EM_FORMATRANGE, because the message formats the
                ' control's current content.
                rich_text_box().Rtf = text
                Dim pin As Runtime.InteropServices.GCHandle = Runtime.InteropServices.GCHandle.Alloc(fmtRange, Runtime.InteropServices.GCHandleType.Pinned)
                Try
                    ' Send the msg to the control without rendering
                    rich_text_box().SendNativeMessage(EM_FORMATRANGE, New IntPtr(Convert.ToInt32(render)), pin.AddrOfPinnedObject())
                    ' Read back the pinned copy, which the control has updated
                    fmtRange = CType(pin.Target, FormatRange)
                Finally
                    ' Free the pinned handle
                    pin.Free()
                End Try

                ' Release the cached formatting information
                rich_text_box().SendNativeMessage(EM_FORMATRANGE, IntPtr.Zero, IntPtr.Zero)

                ' Store the height of the render rectangle before releasing the device context
                retHeight = fmtRange.RenderRect.Height
            Finally
                ' Release the device context handle obtained by a previous call 
                g.ReleaseHdc(hdc)
            End Try

            ' Convert back to pixels and return the result
            Return CInt(retHeight * g.DpiX / 1440F)
        End Function

        Private Sub DrawCustomRTFString(ByVal g As Graphics, ByVal rect As Rectangle, ByVal text As String, ByVal backColor As Color)
            ' Draw to Bitmap instead of the passed Graphics because the bitmap will draw text much better
            Dim bmp As New Bitmap(rect.Width, rect.Height)
            Try
                Dim bmpRect As New Rectangle(0, 0, rect.Width, rect.Height)
                Using g2 As Graphics = Graphics.FromImage(bmp)
                    DrawRTFCustomControl(g2, bmpRect, text, backColor)
                End Using
                ' The bitmap has the same size as rect, so it is copied 1:1 without scaling.
                g.DrawImage(bmp, rect, bmpRect, GraphicsUnit.Pixel)
            Finally
                bmp.Dispose()
            End Try
        End Sub

        Private Sub DrawRTFCustomControl(ByVal g As Graphics, ByVal rect As Rectangle, ByVal text As String, ByVal backColor As Color)
            ' Convert from pixels into twips
            rect.X = CInt(rect.X * (1440 / g.DpiX))
            rect.Y = CInt(rect.Y * (1440 / g.DpiY))
            ' Width and Height become right and bottom edges to fit the RECT layout. At 96 DPI a
            ' 150 x 40 pixel rect at 0,0 becomes right 2250 and bottom 600 twips (1440 / 96 = 15
            ' twips per pixel).
            rect.Width = rect.X + CInt(rect.Width * (1440 / g.DpiX))
            rect.Height = rect.Y + CInt(rect.Height * (1440 / g.DpiY))

            ' Create FormatRange structure
            Dim hdc As IntPtr = g.GetHdc()
            Try
                Dim fmtRange As New FormatRange()
                fmtRange.DeviceContext = hdc
                fmtRange.TargetContext = hdc
                fmtRange.RenderRect = rect
                fmtRange.PageRect = rect
                fmtRange.CharStart = 0                'Indicate character from to character to 
                fmtRange.CharEnd = -1                 'Indicate end of text through using -1

                Dim bRender As Boolean = True
                rich_text_box().Rtf = text
                rich_text_box().BackColor = backColor
                ' Pin the FormatRange structure
                ' This blocks the runtime from moving the references, thereby fixing the address
                Dim pin As Runtime.InteropServices.GCHandle = Runtime.InteropServices.GCHandle.Alloc(fmtRange, Runtime.InteropServices.GCHandleType.Pinned)

                Try
                    ' Send the rendered data for drawing
                    rich_text_box().SendNativeMessage(EM_FORMATRANGE, New IntPtr(CInt(bRender)), pin.AddrOfPinnedObject())
                Finally
                    ' Free the pinned handle
                    pin.Free()
                End Try

                ' Release the cached formatting information
                Dim lResult As Int32 = rich_text_box().SendNativeMessage(EM_FORMATRANGE, IntPtr.Zero, IntPtr.Zero)
            Finally
                ' Release the device context handle obtained by a previous call 
                g.ReleaseHdc(hdc)
            End Try
        End Sub
#End Region

#Region "Cell editing"
        Private Function rich_text_box() As NativeRichTextBox
            ' This one hidden control is created on first use and then shared by measuring and
            ' drawing. Each caller overwrites Rtf, and drawing also sets BackColor.
            If rtb Is Nothing Then
                rtb = New NativeRichTextBox()
            End If
            Return rtb
        End Function

        ' The active editor control.
        Private rtbEdit As RichTextBox
        ' The cell, over which the editor control
        ' is positioned.
        Private editedCell As iGCell
        ' Defines whether we should preserve the changes made
        ' in the editor control, or not (the user pressed 'Escape').
        Private preserveEditing As Boolean

        Private Sub Grid_RequestEdit(ByVal sender As Object, ByVal e As iGRequestEditEventArgs)
            ' Get the eCell.
            editedCell = grid.Cells(e.RowIndex, e.ColIndex)

            ' Check if we need to execute custom editing.
            ' If the condition is not satisfied then custom editing 
            ' should not be done on this particular eCell.
            If Not [Object].ReferenceEquals(editedCell.Col.Tag, cTag) Then
                Return
            End If

            ' Ensure that the eCell is visible.  
            ' If the eCell is not visible then the control will not be
            ' positioned properly.
            editedCell.EnsureVisible()

            ' Get the eCell bounds (the eCell text bounds are taken into account)
            Dim eCellBounds As Rectangle = editedCell.TextBounds
            ' Inflate(1, 0) moves X left by 1 and widens the bounds by 2 pixels.
            eCellBounds.Inflate(1, 0)
            ' Check the eCell consistency.
            If eCellBounds.Width <= 0 OrElse eCellBounds.Height <= 0 Then
                Return
            End If
            '== CUSTOM RICH TEXTBOX EDITING ==========================================
            ' Limit the bounds of the editor control to the cells area.
            Dim editorBounds As Rectangle = grid.CellsAreaBounds
            If eCellBounds.Right > editorBounds.Right Then
                ' The editor is clipped to the cells area. For example, a cell reaching 20 pixels
                ' past the right edge loses 20 pixels of width.
                eCellBounds.Width -= eCellBounds.Right - editorBounds.Right
            End If
            If eCellBounds.Bottom > editorBounds.Bottom Then
                eCellBounds.Height -= eCellBounds.Bottom - editorBounds.Bottom
            End If
            ' Create a custom editor control, to edit the string 
            ' inside the eCell.
            If rtbEdit Is Nothing Then
                ' The editor is created once and reused. Handlers are added only here, so they are
                ' never attached twice.
                rtbEdit = New RichTextBox()
                rtbEdit.BorderStyle = BorderStyle.None

                rtbEdit.ScrollBars = RichTextBoxScrollBars.None
                ' Create event handlers.
                AddHandler rtbEdit.Leave, AddressOf Edit_Leave
                AddHandler rtbEdit.KeyDown, AddressOf Edit_KeyDown
            End If
            ' Make sure the editor is invisible.
            rtbEdit.Visible = False
            ' Set parent of the editor to the Grid
            ' and change size and location.
            rtbEdit.Parent = grid
            rtbEdit.Bounds = eCellBounds
            ' Show the eCell value inside the editor control.
            rtbEdit.Rtf = CStr(editedCell.Value)
            rtbEdit.BackColor = editedCell.EffectiveBackColor
            ' Show the editor.
            rtbEdit.Visible = True
            ' Set the focus to the editor.
            Dim focusTaken As Boolean = rtbEdit.Focus()
            ' Changes are kept when the editor loses focus, unless Escape is pressed.
            preserveEditing = True
            ' Both settings are reset in Edit_Leave when the editor is hidden.
            grid.MouseDownLocked = True
            grid.DrawAsFocused = True
            ' Cancel the Grid editing - we are using
            ' custom edit control!!!
            e.DoDefault = False

            '=========================================================================
        End Sub

        ' The custom editor control accepts a change on Return
        ' and discards it on Escape; the value is stored in Edit_Leave.
        Private Sub Edit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Return
                    If (e.Modifiers And Keys.Shift) = Keys.Shift Then
                        ' Shift+Return is left to the RichTextBox, so it inserts a line break
                        ' instead of ending the edit.
                        Return
                    End If

                    Dim focusTaken As Boolean = grid.Focus() ' Moves the focus back to the grid; Edit_Leave then stores the value in the edited cell.
                    e.Handled = True
                    Return

                Case Keys.Escape
                    preserveEditing = False
                    Dim focusTaken As Boolean = grid.Focus() ' Moves the focus back to the grid; Edit_Leave then hides the editor.
                    e.Handled = True
                    Return
            End Select
        End Sub

        Private Sub Edit_Leave(ByVal sender As Object, ByVal e As EventArgs)
            ' The Visible check makes a second Leave a no-op, so the value is not written twice.
            If rtbEdit.Visible Then
                rtbEdit.Visible = False

                If preserveEditing Then
                    ' The cell stores the RTF markup, which is what the renderer parses again.
                    editedCell.Value = rtbEdit.Rtf
                End If
                grid.MouseDownLocked = False
                grid.DrawAsFocused = False
            End If
        End Sub

        Private Sub Grid_QuitCustomEdit(ByVal sender As Object, ByVal e As EventArgs)
            ' Moving focus away raises Edit_Leave, which keeps or drops the changes according to
            ' preserveEditing.
            grid.Focus()
        End Sub
#End Region
    End Class


    ' Draws a numeric cell value (a fraction) as a percentage bar.
    ' Cells without a value are not drawn.
    Friend Class ProgressBarCellPainter
        Private attachedCols As New List(Of iGCol)()

        Public Sub New()
        End Sub

        ' Required column setting
        ' This function sets the column to draw its values as bars using the CustomDraw event
        Public Sub AttachToColumn(ByVal grid As iGrid, ByVal col As iGCol)
            ' To receive the 'grid.CustomDrawCellForeground' event set the flag 'Foreground'
            col.CellStyle.CustomDrawFlags = col.CellStyle.CustomDrawFlags Or iGCustomDrawFlags.Foreground
            ' The handler is attached once per grid and only draws cells of attached columns.
            If Not attachedCols.Contains(col) Then
                attachedCols.Add(col)
            End If
            RemoveHandler grid.CustomDrawCellForeground, New iGCustomDrawCellEventHandler(AddressOf CustomDrawCellForeground_Handler)
            AddHandler grid.CustomDrawCellForeground, New iGCustomDrawCellEventHandler(AddressOf CustomDrawCellForeground_Handler)
        End Sub

        ' Begin custom draw event handlers

        Private Sub CustomDrawCellForeground_Handler(ByVal sender As Object, ByVal e As iGCustomDrawCellEventArgs)
            ' Get the grid.
            Dim grid As iGrid = DirectCast(sender, iGrid)

            'Get the cell  and cell value
            Dim cell As iGCell = grid.Cells(e.RowIndex, e.ColIndex)
            If Not attachedCols.Contains(cell.Col) Then
                Return
            End If
            Dim value As Object = cell.Value

            Dim rect As Rectangle

            ' Check if value is NULL
            If value IsNot Nothing Then
                '== CUSTOM DRAW =========================================================
                rect = e.Bounds
                ' Adjust Rectangle
                rect.Inflate(-2, -2)
                ' DrawRectangle covers Width + 1 by Height + 1 pixels. For example, 100 x 20
                ' bounds shrink to 96 x 16 and then 95 x 15.
                rect.Width -= 1
                rect.Height -= 1
                If rect.Width > 0 Then
                    ' Draw background
                    e.Graphics.FillRectangle(Brushes.Bisque, rect)
                    'Draw bar 
                    Dim percent As Double = CDbl(value)
                    ' The value is a fraction: 0.42 on a 95 pixel bar gives CInt(39.9) = 40 pixels
                    ' and the label "42%".
                    Dim width As Integer = CInt(rect.Width * percent)
                    e.Graphics.FillRectangle(Brushes.SandyBrown, rect.X, rect.Y, width, rect.Height)
                    'Draw border
                    e.Graphics.DrawRectangle(Pens.SaddleBrown, rect)
                    Using format As New StringFormat()
                        format.Alignment = StringAlignment.Center
                        format.LineAlignment = StringAlignment.Center
                        'Draw string
                        e.Graphics.DrawString(String.Format("{0:0}%", percent * 100.0), grid.Font, SystemBrushes.ControlText, rect, format)
                    End Using
                End If
                '========================================================================== 
            End If
        End Sub

        ' End custom draw event handlers
    End Class

    ' Appends a subtotal label with the count of visible items to the group rows
    ' after the grid contents have been grouped.
    Friend Class RowNumberingHandler
        Private grid As iGrid

        Public Sub New()
        End Sub

        Public Sub AttachToGrid(ByVal gridIN As iGrid)
            grid = gridIN
            AddHandler grid.AfterContentsGrouped, AddressOf Grid_AfterContentsGrouped
        End Sub

        Private Sub Grid_AfterContentsGrouped(ByVal sender As Object, ByVal e As EventArgs)
            If grid.Rows.Count = 0 Then
                Return
            End If

            ' This assumes the last row is a normal row one level below the deepest group row. A
            ' last row of level 2 gives deepestLevel 1 and two counters, indexed 0 and 1.
            Dim deepestLevel As Integer = grid.Rows(grid.Rows.Count - 1).Level - 1
            Dim levelBreakCounters As Integer() = New Integer(deepestLevel) {}
            Dim rowsToInsert As Integer = 0

            ' Rows are walked bottom-up so the visible rows below a group row are counted before
            ' that group row is reached.
            For i As Integer = grid.Rows.Count - 1 To 0 Step -1
                Dim row As iGRow = grid.Rows(i)
                Select Case row.Type
                    Case iGRowType.Normal
                        If Not row.Visible Then
                            Continue For
                        End If
                        rowsToInsert += 1
                        Continue For
                    ' The empty Case lets group rows fall through to the labelling code below.
                    ' Every other row type is skipped.
                    Case iGRowType.AutoGroupRow
                    Case Else
                        Continue For
                End Select
                ' Group rows of the deepest level add the counted rows to every level,
                ' and get the count appended to their row text cell.

                If row.Level = deepestLevel Then
                    For k As Integer = 0 To deepestLevel
                        ' Deepest-level counts are added to every shallower counter too, where
                        ' they build up until that level's own group row. For example, one level-0
                        ' group holds level-1 groups of 3 rows and then 2 rows. The 2-row group is
                        ' labelled 2 and the 3-row group 3, and the level-0 group is labelled 5.
                        levelBreakCounters(k) += rowsToInsert
                    Next
                End If
                row.RowTextCell.Value += "Subtotals (" & levelBreakCounters(row.Level).ToString() & " items):"
                ' The reset makes the next group row above, at the same level, count only its own
                ' rows.
                levelBreakCounters(row.Level) = 0
                rowsToInsert = 0
            Next
        End Sub
    End Class

End Namespace
