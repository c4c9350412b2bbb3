' Hooks the add-in into the host's Manufacturing forms and supplies the actions behind its tray
' menu. InitializeAddIn reads display strings and caches each Manufacturing form and window in
' shared fields. Then, depending on flag tests, it adds extra-menu entries and attaches event
' handlers. Those handlers route into HandleFormClosing, HandleFormShown,
' OnBefore/AfterModalDialog and the FormEventHandlers methods. The tray methods show the shared
' TrayMenu at the cursor, open or recreate the shared ConfigForm and SearchForm instances, and
' list BinNames in a message. ShowDockedForm also places the search form relative to a window
' found by its title.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Win32
Namespace App
Partial Friend Class DictionaryAddIn
    Implements IDexterityAddIn
    Public Shared Sub InitializeAddIn()

        Try


            ' When manufacturing is off nothing below runs, so no menu entries or handlers are
            ' attached and the shared form and window fields keep whatever they held before.
            If Not ManufacturingEnabled Then
                Exit Sub
            End If

            Dim HELPER As TGPResources.TGPHelper = New TGPResources.TGPHelper

            ' Clears all eight title fields first, so the empty checks further down reflect only
            ' what this call read.
            ScreenTitleSkipAm = "" : ScreenTitleSkipAn = "" : ScreenTitleSkipAo = "" : ScreenTitleSkipAk = "" : ScreenTitleSkipAj = "" : T76 = "" : T77 = "" : ScreenTitleSkipAl = ""
            ScreenTitleSkipAm = StringTable.ReadString(109377)
            ScreenTitleSkipAn = StringTable.ReadString(109428)
            ScreenTitleSkipAo = StringTable.ReadString(109461)
            ScreenTitleSkipAk = StringTable.ReadString(109488)
            ScreenTitleSkipAj = StringTable.ReadString(109533)
            T76 = StringTable.ReadString(109580)
            T77 = StringTable.ReadString(109663)
            ScreenTitleSkipAl = StringTable.ReadString(109730)

            ' The form and window objects must be cached before the flag blocks below, because
            ' every AddMenuHandler and AddHandler there dereferences these shared fields.
            WoEntryForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.WoEntry
            WoEntryWindow = WoEntryForm.WoEntry
            MrpItemForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.MrpItem
            MrpItemWindow = MrpItemForm.MrpItem
            MrpWorkBenchForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.MrpWorkBench
            MrpWorkBenchWindow = MrpWorkBenchForm.MrpWorkBench
            GraphicalBomViewForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.GraphicalBomView
            GraphicalBomViewWindow = GraphicalBomViewForm.GraphicalBomView
            GraphicalBomEditForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.GraphicalBomEdit
            GraphicalBomWindow = GraphicalBomEditForm.GraphicalBom
            MopRequirementsForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.MopRequirements
            MopRequirementsWindow = MopRequirementsForm.MopRequirements
            MopComponentTrxEntryForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.MopComponentTrxEntry
            ComponentTrxEntryWindow = MopComponentTrxEntryForm.ComponentTrxEntry
            MopReceiptEntryForm = Microsoft.Dexterity.Applications.Manufacturing.Forms.MopReceiptEntry
            MopReceiptEntryWindow = MopReceiptEntryForm.MopReceiptEntry

            ' Any title that is still empty after the first read is read once more from the same
            ' string id; a title that was read successfully is left untouched.
            If ScreenTitleSkipAm = "" Then ScreenTitleSkipAm = StringTable.ReadString(109377)
            If ScreenTitleSkipAn = "" Then ScreenTitleSkipAn = StringTable.ReadString(109428)
            If ScreenTitleSkipAo = "" Then ScreenTitleSkipAo = StringTable.ReadString(109461)
            If ScreenTitleSkipAk = "" Then ScreenTitleSkipAk = StringTable.ReadString(109488)
            If ScreenTitleSkipAj = "" Then ScreenTitleSkipAj = StringTable.ReadString(109533)
            If T77 = "" Then T77 = StringTable.ReadString(109663)
            If T76 = "" Then T76 = StringTable.ReadString(109580)
            If ScreenTitleSkipAl = "" Then ScreenTitleSkipAl = StringTable.ReadString(109730)


            ' Each block is gated on the And of a setting with its flag bit, so the three groups
            ' of registrations can be switched on independently.
            If DeferredFlag And FlagBit1 Then ' Component Trans

                ' The delegate is kept in a shared field and passed to AddMenuHandler, which adds
                ' an entry to the form's extra menu that invokes PasteComponentTransaction when
                ' chosen.
                TMOPREMOVECOMP = New EventHandler(AddressOf ClickHandlers.PasteComponentTransaction)
                MopComponentTrxEntryForm.AddMenuHandler(TMOPREMOVECOMP, StringTable.ReadString(107653), StringTable.ReadString(5582))
            End If ' Component Trans

            ' BeforeOriginal handlers run before the host's own script for the button or field,
            ' and AfterOriginal handlers run after it. Here HandleFormClosing is attached before
            ' saves, save prompts, add/remove component and posting. HandleFormShown is attached
            ' after remove and add, and on the save-record field's Change event.
            If IsEnabled And FlagBit9 Then
                AddHandler GraphicalBomWindow.IcSave.ClickBeforeOriginal, AddressOf HandleFormClosing
                AddHandler GraphicalBomWindow.IcSaveRecord.Change, AddressOf HandleFormShown

                AddHandler GraphicalBomWindow.LocalIcSaveRecordLocal.EnterBeforeOriginal, AddressOf HandleFormClosing

                AddHandler GraphicalBomWindow.LocalSaveWarning.EnterBeforeOriginal, AddressOf HandleFormClosing

                AddHandler GraphicalBomWindow.LocalRemoveComponentButton.ClickBeforeOriginal, AddressOf HandleFormClosing
                AddHandler GraphicalBomWindow.LocalRemoveComponentButton.ClickAfterOriginal, AddressOf HandleFormShown

                ' The modal dialog events let the add-in act around any modal dialog the BOM edit
                ' window opens.
                AddHandler GraphicalBomWindow.BeforeModalDialog, AddressOf OnBeforeModalDialog
                AddHandler GraphicalBomWindow.AfterModalDialog, AddressOf OnAfterModalDialog

                AddHandler GraphicalBomWindow.AddButton.ClickAfterOriginal, AddressOf HandleFormShown

                AddHandler GraphicalBomWindow.LocalAddComponentButton.ClickBeforeOriginal, AddressOf HandleFormClosing

                ' Work order save and receipt posting also go through HandleFormClosing before the
                ' host's original click logic runs.
                AddHandler WoEntryWindow.IcSaveT.ClickBeforeOriginal, AddressOf HandleFormClosing
                AddHandler MopReceiptEntryWindow.PostButton.ClickBeforeOriginal, AddressOf HandleFormClosing

            End If

            ' Each of the six forms gets a menu entry built from the same two strings, differing
            ' only in the FormEventHandlers method it invokes.
            If CanAddMenuHandlers And FlagBit0 Then

                WoEntryMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnManufactureOrderLoad)
                WoEntryForm.AddMenuHandler(WoEntryMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))


                MrpItemMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnItemLoad)
                MrpItemForm.AddMenuHandler(MrpItemMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))

                MrpWorkBenchMenuHandler = New EventHandler(AddressOf FormEventHandlers.OnItemCopyLoad)
                MrpWorkBenchForm.AddMenuHandler(MrpWorkBenchMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))


                GraphicalBomViewMenuHandler = New EventHandler(AddressOf FormEventHandlers.ExportComponentBom)
                GraphicalBomViewForm.AddMenuHandler(GraphicalBomViewMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))

                GraphicalBomEditMenuHandler = New EventHandler(AddressOf FormEventHandlers.ExportBomComponent)
                GraphicalBomEditForm.AddMenuHandler(GraphicalBomEditMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))


                MopRequirementsMenuHandler = New EventHandler(AddressOf FormEventHandlers.ExportPicklistItem)
                MopRequirementsForm.AddMenuHandler(MopRequirementsMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))

                ' Each window below gets an open handler and a close handler, plus handlers on its
                ' key fields. Those key fields are wired to both Change and ValidateAfterOriginal
                ' with the same method, so the refresh runs on either event.
                AddHandler WoEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnManufactureOrderShown
                AddHandler WoEntryWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnManufactureOrderClosed

                AddHandler WoEntryWindow.ManufactureOrder.Change, AddressOf FormEventHandlers.OnManufactureOrderRefresh
                AddHandler WoEntryWindow.ManufactureOrder.ValidateAfterOriginal, AddressOf FormEventHandlers.OnManufactureOrderRefresh


                AddHandler WoEntryWindow.ItemNumber.Change, AddressOf FormEventHandlers.OnManufactureOrderRefresh
                AddHandler WoEntryWindow.ItemNumber.ValidateAfterOriginal, AddressOf FormEventHandlers.OnManufactureOrderRefresh
                ' Clicking delete on a work order calls OnManufactureOrderOpen before the host's
                ' delete script runs.
                AddHandler WoEntryWindow.IcDeleteT.ClickBeforeOriginal, AddressOf FormEventHandlers.OnManufactureOrderOpen

                ' Only validation of the end date is hooked, routed to OnManufactureOrderUpdate.
                AddHandler WoEntryWindow.EndDate.ValidateAfterOriginal, AddressOf FormEventHandlers.OnManufactureOrderUpdate


                AddHandler MrpItemWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnItemShown
                AddHandler MrpItemWindow.CloseAfterOriginal, AddressOf FormEventHandlers.OnItemClosed

                AddHandler MrpItemWindow.ItemNumber.Change, AddressOf FormEventHandlers.OnItemRefresh
                AddHandler MrpItemWindow.ItemNumber.ValidateAfterOriginal, AddressOf FormEventHandlers.OnItemRefresh

                AddHandler MrpWorkBenchWindow.OpenAfterOriginal, AddressOf FormEventHandlers.OnItemCopyShown
                AddHandler MrpWorkBenchWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseManufactureOrderForm

                AddHandler MrpWorkBenchWindow.ItemNumber.Change, AddressOf FormEventHandlers.OnItemCopyRefresh
                AddHandler MrpWorkBenchWindow.ItemNumber.ValidateAfterOriginal, AddressOf FormEventHandlers.OnItemCopyRefresh

                AddHandler GraphicalBomViewWindow.OpenAfterOriginal, AddressOf FormEventHandlers.SelectComponentBom
                AddHandler GraphicalBomViewWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseComponentLookup

                ' A change or validation of any of the four BOM key fields (item, BOM name,
                ' revision level, revision sequence) calls ExportComponentRevision. The edit
                ' window repeats this pattern with ExportBomRevision.
                AddHandler GraphicalBomViewWindow.ItemNumber.Change, AddressOf FormEventHandlers.ExportComponentRevision
                AddHandler GraphicalBomViewWindow.ItemNumber.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportComponentRevision
                AddHandler GraphicalBomViewWindow.BomName.Change, AddressOf FormEventHandlers.ExportComponentRevision
                AddHandler GraphicalBomViewWindow.RevisionLevel.Change, AddressOf FormEventHandlers.ExportComponentRevision
                AddHandler GraphicalBomViewWindow.RevisionLevelSequence.Change, AddressOf FormEventHandlers.ExportComponentRevision
                AddHandler GraphicalBomViewWindow.BomName.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportComponentRevision
                AddHandler GraphicalBomViewWindow.RevisionLevel.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportComponentRevision
                AddHandler GraphicalBomViewWindow.RevisionLevelSequence.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportComponentRevision

                AddHandler MopRequirementsWindow.OpenAfterOriginal, AddressOf FormEventHandlers.SelectPicklistLine
                AddHandler MopRequirementsWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseComponentForm

                ' On the requirements window, a Change of the order number calls
                ' ExportManufactureOrder, while its validation calls ExportPicklistSequence
                ' instead.
                AddHandler MopRequirementsWindow.ManufactureOrder.Change, AddressOf FormEventHandlers.ExportManufactureOrder
                AddHandler MopRequirementsWindow.ManufactureOrder.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportPicklistSequence

                AddHandler MopRequirementsWindow.ItemNumber.Change, AddressOf FormEventHandlers.ExportManufactureOrder
                AddHandler MopRequirementsWindow.PicklistScroll.ItemNumber.Change, AddressOf FormEventHandlers.ExportManufactureOrder
                ' The BOM edit window's open and close handlers are registered here, separate from
                ' the save and dialog handlers attached under the earlier flag.
                AddHandler GraphicalBomWindow.OpenAfterOriginal, AddressOf FormEventHandlers.RefreshBomSelection
                AddHandler GraphicalBomWindow.CloseAfterOriginal, AddressOf FormEventHandlers.CloseRevisionForm

                AddHandler GraphicalBomWindow.ItemNumber.Change, AddressOf FormEventHandlers.ExportBomRevision
                AddHandler GraphicalBomWindow.ItemNumber.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportBomRevision
                AddHandler GraphicalBomWindow.BomName.Change, AddressOf FormEventHandlers.ExportBomRevision
                AddHandler GraphicalBomWindow.RevisionLevel.Change, AddressOf FormEventHandlers.ExportBomRevision
                AddHandler GraphicalBomWindow.RevisionLevelSequence.Change, AddressOf FormEventHandlers.ExportBomRevision
                AddHandler GraphicalBomWindow.BomName.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportBomRevision
                AddHandler GraphicalBomWindow.RevisionLevel.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportBomRevision
                AddHandler GraphicalBomWindow.RevisionLevelSequence.ValidateAfterOriginal, AddressOf FormEventHandlers.ExportBomRevision
                ' Only the open event of receipt entry is hooked in this block.
                AddHandler MopReceiptEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.CaptureParentForm
            End If
        Catch ex As Exception
            ' Any exception ends registration at the failing line; handlers attached before it
            ' stay attached, and the message shows a fixed prefix followed by the exception text.
            MessageBox.Show(StringTable.ReadString(109747) + ex.Message, StringTable.ReadString(108010))
        End Try
    End Sub

    Public Shared Sub ShowMenuAtMouse(ByVal sender As Object, ByVal e As EventArgs)
        ' Control.MousePosition is in screen coordinates, so the menu opens at the cursor wherever
        ' the click happened.
        TrayMenu.Show(Control.MousePosition)

    End Sub


    Public Shared Sub ShowLogForm(sender As Object, e As EventArgs)

        Try
            ' The null test comes before IsDisposed so a first call does not dereference Nothing.
            ' A closed modeless form is disposed and cannot be shown again, so it is replaced with
            ' a new ConfigForm.
            If MainWindow Is Nothing Then
                MainWindow = New ConfigForm
            End If
            If MainWindow.IsDisposed Then
                MainWindow = New ConfigForm
            End If
            ' A trace entry with the current time is written before the form is shown.
            WriteTrace(StringTable.ReadString(109812) + Now.ToString(), StringTable.ReadString(9819), StringTable.ReadString(109851))
            ' Show is modeless, and BringToFront plus Focus bring a reused instance forward even
            ' if it sat behind other windows.
            MainWindow.Show()
            MainWindow.BringToFront()
            MainWindow.Focus()
        Catch ex As Exception

        End Try
    End Sub



    Public Shared Sub ShowListAsText(sender As Object, e As EventArgs)

        Try
            Dim item = TrayMenu.Items(StringTable.ReadString(109874))

            ' GetBinVariants runs before the loop reads BinNames.
            GetBinVariants()

            Dim idata = ""

            ' Each name is followed by the same separator string, including the last. For example,
            ' names A and B with separator S give ASBS, and an empty BinNames gives an empty
            ' string.
            For Each entry As String In BinNames
                idata = idata + entry + StringTable.ReadString(16995)
            Next

            ShowMessage(idata, StringTable.ReadString(109889), 0, 0, "", Nothing, StringTable.ReadString(12546))

        Catch ex As Exception
            MessageBox.Show(ex.Message, StringTable.ReadString(108010))
        End Try

    End Sub

    Public Shared Sub ShowDockedForm(ByVal sender As Object, ByVal e As EventArgs)

        ' Same lazy creation as ShowLogForm: a missing or disposed SearchForm is replaced. The
        ' form is shown with OwnerWindow as owner only when it is not already visible, and its
        ' state is set back to Normal.
        If Notifier Is Nothing Then Notifier = New SearchForm()
        If Notifier.IsDisposed Then Notifier = New SearchForm()
        If Not Notifier.Visible Then
            Notifier.Show(OwnerWindow)
            Notifier.WindowState = FormWindowState.Normal

        End If

        Dim hnd As IntPtr
        ' The target window is looked up by title; the value returned by BringWindowToTop is not
        ' used.
        hnd = FindWindowByTitle(StringTable.ReadString(107527))
        Dim success As Boolean

        success = GetWindowRect(hnd, CurrentBounds)
        Dim p As Integer = BringWindowToTop(hnd)
        ' The search form is repositioned only when GetWindowRect reports success; otherwise it
        ' keeps its current position.
        If success Then

            ' The offset depends on the target window's height. For a window at top 100 with
            ' height 500, the form goes to 500; with height exactly 450 the test fails and it goes
            ' to 400.
            If CurrentBounds.GetHeight() > 450 Then

                Notifier.Top = CurrentBounds.Top + 400

            Else

                Notifier.Top = CurrentBounds.Top + 300

            End If

            ' The form is inset 5 pixels from the target window's left edge.
            Notifier.Left = CurrentBounds.Left + 5

        End If


    End Sub


End Class
End Namespace
