' Builds the controls of one task tab at runtime inside the given TabPage: a panel that fills the
' page, three action buttons, a description label, a visible read-only grid and a hidden grid with
' the same five columns, a large header label and a bottom notice line. After setup, control
' passes to shared handlers wired here (OnLoadGrid, InitializeFilterGrid, SetFilterGrid,
' OnGridKeyDown, OnCellClickLoadGrid, ConfigureGridColumns, DisableControl). The method also uses
' the partial class's _clipboardHelper, fColumnChooser and _columnLayout. Each call points them at
' grids built for that tab, so they follow whichever tab was built most recently.
Namespace App
Partial Friend Class FormEventHandlers


#Region " Member declarations "


#End Region

#Region "Control Builder"
    ''' <summary>
    ''' Does nothing when DictionaryAddIn.FlagBit7 is false. Any exception raised while building is
    ''' caught and shown as a message. Because the panel is added to the page before its children
    ''' are built, a failure part way through leaves a partly built panel on the page.
    ''' </summary>
    Public Shared Sub BuildTabContent(ByVal taskName As String, ByVal targetPage As System.Windows.Forms.TabPage)

        'Panled
        Dim pnl As New System.Windows.Forms.Panel
        Dim LeftPanel_X As System.Windows.Forms.Label
        Dim Border As System.Windows.Forms.Label

        Dim de_ConsumerDetails As System.Windows.Forms.Label

        'Buttons 
        Dim btnCreateInvoice As System.Windows.Forms.Button
        Dim btnModifyReceiptNotes As System.Windows.Forms.Button
        Dim btnEditReceipt As System.Windows.Forms.Button

        Dim gridOrdersCollections As New TenTec.Windows.iGridLib.iGrid
        Dim gridOrdersHistory As New TenTec.Windows.iGridLib.iGrid


        ' Srow starts at 220 but is replaced inside the Try by ReadNumericValue(taskName) once the
        ' flag check passes.
        Dim Srow As Integer = 220
        Dim cellLargeHeightStyle As New DataGridViewCellStyle
        Dim i As Integer
        Dim LastWidthTab As Integer


        ' The page width is captured before any child control is added, and it is written back at
        ' the end of the method.
        LastWidthTab = targetPage.Width

        Try
            If Not DictionaryAddIn.FlagBit7 Then Exit Sub
            Srow = ReadNumericValue(taskName)
            Dim SepH As Integer
            Dim SepW As Integer
            ' Int floors the products. With Srow = 220, Int(81.4) = 81, which gives SepH = 220 -
            ' 81 = 139, and SepW = Int(66.0) = 66.
            SepH = Srow - Int(Srow * 0.37)
            SepW = Int(Srow * 0.3)

            ' Anchored on all four sides, the panel resizes with the page. It is one pixel shorter
            ' than the page, and scrolling is switched off in both directions.
            pnl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            pnl.Enabled = True
            pnl.Top = 0
            pnl.Left = 0
            pnl.Width = targetPage.Width
            pnl.Height = targetPage.Height - 1
            pnl.AutoScroll = False
            pnl.VerticalScroll.Enabled = False
            pnl.HorizontalScroll.Enabled = False
            pnl.BorderStyle = BorderStyle.None
            ' Every task gets a panel with this same fixed name, whatever taskName is.
            pnl.Name = "SubReceipt_"
            targetPage.Controls.Add(pnl)


            ' The first button is labelled "Refresh". It sits at x = 1; the next two follow at x =
            ' 70 and x = 140, each 65 wide, so the gaps between them are 4 and 5 pixels.
            btnCreateInvoice = New Button
            btnCreateInvoice.Left = 1
            btnCreateInvoice.Top = 25
            btnCreateInvoice.Width = 65
            btnCreateInvoice.Height = 33
            btnCreateInvoice.Text = "Refresh"
            btnCreateInvoice.Image = ImageResources.tab_action_refresh_blue
            btnCreateInvoice.TextAlign = ContentAlignment.MiddleRight
            btnCreateInvoice.ImageAlign = ContentAlignment.MiddleLeft
            btnCreateInvoice.Enabled = True
            btnCreateInvoice.Anchor = AnchorStyles.Top Or AnchorStyles.Left

            ' Every listed key wires the same OnLoadGrid handler, and Select Case runs only the
            ' first matching case. A taskName that matches none of the keys leaves the Refresh
            ' button without a Click handler.
            Select Case taskName
                Case DictionaryAddIn.Choice42
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey05
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey03
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey02
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey39
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey41
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey17
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey16
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.ScreenTitleProcB
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.ScreenTitleProcC
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey09
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey10
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey51
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey50
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey49
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey42
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.Choice49
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey32
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

                Case DictionaryAddIn.MessageKey29
                    AddHandler btnCreateInvoice.Click, AddressOf OnLoadGrid

            End Select

            btnCreateInvoice.BringToFront()
            pnl.Controls.Add(btnCreateInvoice)

            ' The "Fill" button reuses the refresh icon. Its clicks go to InitializeFilterGrid.
            btnModifyReceiptNotes = New Button
            btnModifyReceiptNotes.Left = 70
            btnModifyReceiptNotes.Top = 25
            btnModifyReceiptNotes.Width = 65
            btnModifyReceiptNotes.Height = 33
            btnModifyReceiptNotes.Text = "Fill"
            btnModifyReceiptNotes.Image = ImageResources.tab_action_refresh_blue
            btnModifyReceiptNotes.TextAlign = ContentAlignment.MiddleRight
            btnModifyReceiptNotes.ImageAlign = ContentAlignment.MiddleLeft
            btnModifyReceiptNotes.Enabled = True
            btnModifyReceiptNotes.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            btnModifyReceiptNotes.BringToFront()
            pnl.Controls.Add(btnModifyReceiptNotes)
            AddHandler btnModifyReceiptNotes.Click, AddressOf InitializeFilterGrid

            ' The "Change" button uses the wand icon. Its clicks go to SetFilterGrid.
            btnEditReceipt = New Button
            btnEditReceipt.Left = 140
            btnEditReceipt.Top = 25
            btnEditReceipt.Width = 65
            btnEditReceipt.Height = 33
            btnEditReceipt.Text = "Change"
            btnEditReceipt.Image = ImageResources.tab_icon_wand
            btnEditReceipt.TextAlign = ContentAlignment.MiddleRight
            btnEditReceipt.ImageAlign = ContentAlignment.MiddleLeft
            btnEditReceipt.Enabled = True
            btnEditReceipt.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            btnEditReceipt.BringToFront()
            pnl.Controls.Add(btnEditReceipt)
            AddHandler btnEditReceipt.Click, AddressOf SetFilterGrid

            ' Small gray caption in a 6.5 pt font. It is later reparented to LeftPanel_X, which
            ' makes its Left and Top relative to that label instead of the panel.
            de_ConsumerDetails = New Label
            de_ConsumerDetails.Text = "Description"
            de_ConsumerDetails.TextAlign = ContentAlignment.TopLeft
            de_ConsumerDetails.Left = 20
            de_ConsumerDetails.Height = 18
            de_ConsumerDetails.Top = 75
            de_ConsumerDetails.Width = 180
            de_ConsumerDetails.Visible = True
            de_ConsumerDetails.Name = "de_ConsumerDetails"
            de_ConsumerDetails.BackColor = Color.Transparent
            de_ConsumerDetails.ForeColor = Color.Gray
            de_ConsumerDetails.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            de_ConsumerDetails.Font = New Font("Microsoft Sans Serif", 6.5, FontStyle.Regular)
            de_ConsumerDetails.BringToFront()
            pnl.Controls.Add(de_ConsumerDetails)

            ' This replaces the instance created at the declaration. The grid starts at y = 70 and
            ' takes the rest of the panel's height, just below the buttons, which span y = 25 to
            ' 58.
            gridOrdersCollections = New TenTec.Windows.iGridLib.iGrid
            gridOrdersCollections.GroupBox.Visible = True
            gridOrdersCollections.GroupBox.BackColor = SystemColors.ActiveCaption
            gridOrdersCollections.Name = "GridOrdersCollections"
            gridOrdersCollections.ReadOnly = True
            gridOrdersCollections.Top = 70
            gridOrdersCollections.Height = pnl.Height - 70
            gridOrdersCollections.Width = pnl.Width
            gridOrdersCollections.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            'создание и инициализация первой строки и колонок грида
            gridOrdersCollections.Rows.Clear()
            ' Both collections are cleared before columns are added, so the column order is fixed:
            ' index 0 CLDOCNO, 1 CLDOCID, 2 CUSTNMWK, 3 CLDOCIDWK, 4 STMTLCHG. The first argument
            ' of Cols.Add is the key, the second is the header text.
            gridOrdersCollections.Cols.Clear()

            Dim colCollectionVCHNUMWK As TenTec.Windows.iGridLib.iGCol
            colCollectionVCHNUMWK = gridOrdersCollections.Cols.Add("CLDOCNO", "CLDOCNO")

            Dim colCollectionCUSTNMWK As TenTec.Windows.iGridLib.iGCol
            colCollectionCUSTNMWK = gridOrdersCollections.Cols.Add("CLDOCID", "CLDOCID")

            Dim colCollectionPOSTDTWK As TenTec.Windows.iGridLib.iGCol
            colCollectionPOSTDTWK = gridOrdersCollections.Cols.Add("CUSTNMWK", "Customer")

            Dim CLDOCIDWK As TenTec.Windows.iGridLib.iGCol
            CLDOCIDWK = gridOrdersCollections.Cols.Add("CLDOCIDWK", "Description")


            gridOrdersCollections.Cols.Add("STMTLCHG", "StatementLetterCharge")

            ' This width for column 0 does not last: the auto-width loop below resizes every
            ' column, column 0 included.
            gridOrdersCollections.Cols(0).Width = gridOrdersCollections.Width - 10

            cellLargeHeightStyle.BackColor = Color.FromArgb(235, 248, 252)

            gridOrdersCollections.Font = New Font("Microsoft Sans Serif", 6.5, FontStyle.Regular)

            gridOrdersCollections.BringToFront()
            ' The helper is created here for this grid and created again later for the hidden
            ' grid. After the method returns, _clipboardHelper wraps the hidden grid.
            _clipboardHelper = New ClipboardHelper(gridOrdersCollections)
            AddHandler gridOrdersCollections.KeyDown, AddressOf OnGridKeyDown
            AddHandler gridOrdersCollections.CellClick, AddressOf OnCellClickLoadGrid
            ' ConfigureGridColumns runs on every resize of this grid. It is attached after the
            ' columns exist, so it never sees an empty column set from this method.
            AddHandler gridOrdersCollections.Resize, AddressOf ConfigureGridColumns
            ' Each time a tab is built, the column chooser and the layout object are pointed at
            ' this grid.
            fColumnChooser.SetTargetGrid(gridOrdersCollections)
            _columnLayout.AttachToGrid(gridOrdersCollections)
            gridOrdersCollections.Cols.AutoWidth()
            ' In filter mode, typing into the grid narrows the rows shown. Auto width is measured
            ' from the header text.
            gridOrdersCollections.SearchAsType.Mode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
            gridOrdersCollections.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.Header
            ' Each column is sized to its content, capped at 350 and given a minimum of 50. For
            ' example, an auto width of 420 becomes 350, and one of 30 is held at 50 when the user
            ' shrinks it.
            For i = 0 To gridOrdersCollections.Cols.Count - 1
                gridOrdersCollections.Cols(i).AutoWidth()
                If gridOrdersCollections.Cols(i).Width > 350 Then gridOrdersCollections.Cols(i).Width = 350
                gridOrdersCollections.Cols(i).MinWidth = 50
            Next
            pnl.Controls.Add(gridOrdersCollections)
            ' The second grid starts hidden and has no group box. It is placed at (60, 60) with
            ' the panel's full height and width. Its LostFocus event is sent to DisableControl.
            gridOrdersHistory = New TenTec.Windows.iGridLib.iGrid
            gridOrdersHistory.GroupBox.Visible = False
            gridOrdersHistory.Visible = False

            gridOrdersHistory.Name = "GridOrdersHistory"
            gridOrdersHistory.ReadOnly = True
            gridOrdersHistory.Top = 60
            gridOrdersHistory.Left = 60
            gridOrdersHistory.Height = pnl.Height
            gridOrdersHistory.Width = pnl.Width
            gridOrdersHistory.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            gridOrdersHistory.Rows.Clear()
            gridOrdersHistory.Cols.Clear()

            ' The columns are the same five keys and headers, in the same order, as the visible
            ' grid.
            gridOrdersHistory.Cols.Add("CLDOCNO", "CLDOCNO")
            Dim colHISTORYTRXDT As TenTec.Windows.iGridLib.iGCol
            colHISTORYTRXDT = gridOrdersHistory.Cols.Add("CLDOCID", "CLDOCID")
            Dim colHISTORYDOCNUMBR As TenTec.Windows.iGridLib.iGCol
            colHISTORYDOCNUMBR = gridOrdersHistory.Cols.Add("CUSTNMWK", "Customer")
            gridOrdersHistory.Cols.Add("CLDOCIDWK", "Description")
            gridOrdersHistory.Cols.Add("STMTLCHG", "StatementLetterCharge")
            ' As with the first grid, the auto-width loop below overrides this width for column 0.
            gridOrdersHistory.Cols(0).Width = gridOrdersHistory.Width - 10

            cellLargeHeightStyle.BackColor = Color.FromArgb(235, 248, 252)

            gridOrdersHistory.Font = New Font("Microsoft Sans Serif", 6.5, FontStyle.Regular)

            gridOrdersHistory.BringToFront()
            _clipboardHelper = New ClipboardHelper(gridOrdersHistory)
            AddHandler gridOrdersHistory.LostFocus, AddressOf DisableControl

            gridOrdersHistory.Cols.AutoWidth()
            gridOrdersHistory.SearchAsType.Mode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
            gridOrdersHistory.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.Header
            ' Same sizing rule as the visible grid: auto width, capped at 350, minimum 50.
            For i = 0 To gridOrdersHistory.Cols.Count - 1
                gridOrdersHistory.Cols(i).AutoWidth()
                If gridOrdersHistory.Cols(i).Width > 350 Then gridOrdersHistory.Cols(i).Width = 350
                gridOrdersHistory.Cols(i).MinWidth = 50
            Next
            pnl.Controls.Add(gridOrdersHistory)

            ' Large bold "X" header band across the top of the panel. It starts at (-16, -20), so
            ' part of it lies off the panel's top-left corner. It is 87 high, so it ends at y =
            ' -20 + 87 = 67, just above the visible grid's top at 70.
            LeftPanel_X = New System.Windows.Forms.Label
            LeftPanel_X.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
            LeftPanel_X.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(203, Byte), Integer))
            LeftPanel_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 60.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            LeftPanel_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(115, Byte), Integer))
            LeftPanel_X.Location = New System.Drawing.Point(-16, -20)
            LeftPanel_X.Name = "LeftPanel_X"
            LeftPanel_X.Size = New System.Drawing.Size(pnl.Width, 87)
            LeftPanel_X.TabIndex = 2
            LeftPanel_X.Text = "X"
            LeftPanel_X.TextAlign = ContentAlignment.TopRight
            LeftPanel_X.AutoSize = False
            ' SendToBack keeps the header band behind the buttons and labels it overlaps.
            LeftPanel_X.SendToBack()
            pnl.Controls.Add(LeftPanel_X)
            ' Setting Parent removes the caption from the panel's Controls and adds it to the
            ' header label's Controls.
            de_ConsumerDetails.Parent = LeftPanel_X

            'Border
            Border = New System.Windows.Forms.Label
            ' Light-colored notice line pinned to the bottom of the panel. Its height is taken
            ' from the label's default height minus 2, and it is placed 24 pixels above the
            ' panel's bottom edge.
            Border.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
            Border.ForeColor = Color.AliceBlue

            Border.Text = "Please verify the consumer, subaccount, amounts and reason before running."
            ' Leaves a 5-pixel margin on the left and 10 on the right. The anchor keeps the line
            ' stretched along the bottom as the panel resizes.
            Border.Width = pnl.Width - 15
            Border.Height = Border.Height - 2
            Border.TextAlign = ContentAlignment.MiddleCenter
            Border.Top = pnl.Height - 24
            Border.Left = 5
            Border.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Border.BringToFront()
            pnl.Controls.Add(Border)

            ' The panel's bounds are set again from the page after all children are added, using
            ' the same values as at the start.
            pnl.Top = 0
            pnl.Left = 0
            pnl.Width = targetPage.Width
            pnl.Height = targetPage.Height - 1

            ' Restores the page width captured at the start, so building the tab leaves the page
            ' at its original width.
            targetPage.Width = LastWidthTab


        Catch ex As Exception
            ' The message is prefixed "FillDetailReceipt:" and shows only an OK button. The
            ' returned answer is not used.
            Dim answer As Boolean = DictionaryAddIn.ShowMessage("FillDetailReceipt:" & ex.Message, "Error", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

#End Region
End Class

End Namespace
