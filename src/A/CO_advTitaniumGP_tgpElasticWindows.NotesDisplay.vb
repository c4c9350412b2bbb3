' Builds a notes area on a tab page for one host window, identified by its window name. A bordered
' panel fills the tab page above the navigation buttons and holds three controls: a Refresh button
' at the top right, a notes view filling the rest of the panel, and a caption label near the
' bottom. The button's Tag and the view's Source both hold the window name with "CO_show" removed.
' A Select Case on the trimmed name decides which shared handlers receive the button click and the
' view's NewNote and NoteSelected events. Any exception is shown as an error message and is not
' rethrown.
Imports System.Windows.Forms
Imports Dynamics
Imports advLogin.advLogin
Imports GPConnLib
Imports System.Xml.Serialization
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Builds the notes panel for window name CO_sWindowName on tab page CO_tpNotesPage. Failures are
    ''' reported to the user through a message and are not rethrown.
    ''' </summary>
    Public Shared Sub CO_ShowNotes(ByVal CO_sWindowName As String, ByVal CO_tpNotesPage As TabPage)
        Dim notesPanel As Panel
        notesPanel = New Panel

        Dim btnResize As Button
        Dim vertSplitterYPos As Integer
        vertSplitterYPos = 6660

        Dim iHeight As Integer
        Dim iWidth As Integer

        Dim iVert As Integer

        Try

            ' The elastic size is read inside the Try, so if this lookup throws, the message is
            ' shown before anything has been added to the tab page.
            iWidth = CO_advGetElasticSize(CO_sWindowName)

            iHeight = iWidth - Int(iWidth * Percent05)

            iVert = Int(iWidth * Percent20)

            ' The panel is attached to the page before it is sized. Its width and height are then
            ' taken directly from the page's current size.
            CO_tpNotesPage.Controls.Add(notesPanel)

            notesPanel.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
            notesPanel.Enabled = True
            notesPanel.Top = PadVertical
            notesPanel.Left = PadHorizontal
            notesPanel.Width = CO_tpNotesPage.Width
            ' The height leaves a strip at the bottom of the page for the navigation buttons. With
            ' all four anchors set, the panel grows and shrinks with the page and keeps that
            ' strip.
            notesPanel.Height = CO_tpNotesPage.Height - (NavButtonHeight + NavButtonTopOffset)
            notesPanel.AutoScroll = False
            notesPanel.VerticalScroll.Enabled = True
            notesPanel.HorizontalScroll.Enabled = False
            notesPanel.BorderStyle = BorderStyle.FixedSingle
            notesPanel.Name = "WHNotes"

            notesPanel.BackgroundImage = My.Resources.Envelope
            ' ImageLayout.None draws the envelope image unscaled at the panel's top-left corner.
            ' The notes view starts lower down, so the image shows in the strip above it.
            notesPanel.BackgroundImageLayout = ImageLayout.None

            btnResize = New Button
            ' The button uses its default width, so its right edge sits PadHorizontal inside the
            ' panel's right edge. Anchored both left and right, it widens as the panel widens.
            btnResize.Left = notesPanel.Width - btnResize.Width - PadHorizontal
            btnResize.Top = PadVertical
            btnResize.Text = "Refresh"
            btnResize.Enabled = True
            ' Replace removes every occurrence of "CO_show", wherever it appears in the name, and
            ' the match is case-sensitive. The same reduced name is given to the notes view as its
            ' Source, so the click handler and the view see the same key.
            btnResize.Tag = CO_sWindowName.Replace("CO_show", "")
            btnResize.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

            Dim notesView As New daltaDex.advNotes

            notesView.Source = CO_sWindowName.Replace("CO_show", "")

            notesView.Name = "whNotes"
            ' The view starts at a fixed 102 pixels from the panel top and fills the remaining
            ' height. For example, a 500-pixel panel gives a 398-pixel view. The view is anchored
            ' on all sides, so it resizes with the panel.
            notesView.Top = 102
            notesView.Height = notesPanel.Height - 102

            notesView.Width = notesPanel.Width

            notesView.Anchor = AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Left Or AnchorStyles.Bottom


            ' The comparison uses the trimmed name, while Tag, Source and the caption use the name
            ' as passed in. If the name matches no case, no handlers are attached, so clicking
            ' Refresh and using the notes view do nothing. Visual Basic runs only the first Case
            ' whose value matches.
            Select Case CO_sWindowName.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance
                    ' Every matched case sends the Refresh click to the same CO_nadvNotes_Refresh
                    ' handler. Only the NewNote and NoteSelected handlers differ from one window
                    ' to another.
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_ItemMaint
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_ItemMaint

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_SalesTransactionEntry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_SalesTransactionEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_PurchaseOrderEntry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_PurchaseOrderEntry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_CustomerInquiry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_CustomerInquiry
                    ' Customer inquiry is the only window that also subscribes to the notes view's
                    ' RefreshNotes event.
                    AddHandler notesView.RefreshNotes, AddressOf CO_nadvNotes_CustomerInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_ItemInquiry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_ItemInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_LotNumberInquiry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_LotNumberInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_SerialNumberInquiry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_SerialNumberInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_VendorInquiry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_VendorInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_EmployeeMaint
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_EmployeeMaint

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_EmployeeInquiry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_EmployeeInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_CustomerMaintenance
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_CustomerMaintenance

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_CustomerAddress
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_CustomerAddress

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_VendorMaint
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_VendorMaint

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_VendorInquiry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_VendorInquiry

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_VendorAddress
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_VendorAddress

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_RMAEntry
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_RMAEntry


                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_EquipmentMaint
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_EquipmentMaint

                Case CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup
                    AddHandler btnResize.Click, AddressOf CO_nadvNotes_Refresh
                    AddHandler notesView.NewNote, AddressOf CO_btnNewNote_UserSetup
                    AddHandler notesView.NoteSelected, AddressOf CO_btnNoteSelected_RMAEntry

            End Select

            notesPanel.Controls.Add(btnResize)
            ' The button is added before the notes view. The view begins below the button's row,
            ' so the two controls sit in separate areas of the panel.
            notesPanel.Controls.Add(notesView)


            Dim lblWinLabel As New Label
            lblWinLabel.Font = New Font("Arial", 9, FontStyle.Bold)
            lblWinLabel.ForeColor = Color.Blue
            ' The caption shows the full window name, untrimmed, with a leading space as padding.
            lblWinLabel.Text = " " & CO_sWindowName
            lblWinLabel.Width = notesPanel.Width - 15
            ' The label keeps its default height minus 2 pixels.
            lblWinLabel.Height = lblWinLabel.Height - 2
            lblWinLabel.TextAlign = ContentAlignment.MiddleLeft
            ' The label sits 22 pixels above the panel bottom and is anchored bottom-left, so it
            ' follows the bottom edge on resize. It has no right anchor, so its width stays at the
            ' panel width minus 15 measured here.
            lblWinLabel.Top = notesPanel.Height - 22
            lblWinLabel.Left = 7
            lblWinLabel.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom


            notesPanel.Controls.Add(lblWinLabel)

        Catch ex As Exception

            ' Controls added before the failure stay in place. For example, if creating the notes
            ' view throws, the empty panel is already on the tab page because it was attached
            ' earlier.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Show Notes Error: " & ex.Message, "Show Notes", iiError)

        End Try

    End Sub

End Class
End Namespace
