' Attaches add-in behaviour to Field Service and revenue/expense deferral forms of the host
' Dexterity application. Each Attach method starts by storing the host form and window objects in
' shared fields. It then checks combinations of shared flags and registers menu handlers and
' field, line and window events that route to ClickHandlers, FormEventHandlers or
' HandleFormClosing. Every later block reuses the fields set in the first block and repeats the
' same enabled check, so none of them runs unless the lookups ran. An exception stops the
' remaining registrations and is reported in a message box.
Imports System.Windows.Forms

Namespace App
    Partial Friend Class DictionaryAddIn
        Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

        Public Shared Sub AttachFieldServiceHooks()
            Try
                ' The lookups run only when Field Service is enabled, and every block below also
                ' tests FieldServiceEnabled, so no block reaches a field this step did not set.
                If FieldServiceEnabled Then
                    'Set the VISUAL form and window objects to variables
                    RmaUpdateForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcRmaUpdate
                    ' Each window is read from the form fetched on the previous line, so the form
                    ' must be assigned first.
                    RmaEntryDropDownWindow = RmaUpdateForm.SvcRmaEntryDropDown
                    RtvMaintenanceForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcRtvMaintenance
                    RtvMaintenanceWindow = RtvMaintenanceForm.SvcRtvMaintenance
                    RtvReceivingForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcRtvReceiving
                    RtvReceivingMultiUserWindow = RtvReceivingForm.SvcRtvReceivingMultiUser
                    RtvShippingMultiUserForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcRtvShippingMultiUser
                    RtvShippingMultiUserWindow = RtvShippingMultiUserForm.SvcRtvShippingMultiUser
                    RtvCloseForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcRtvClose
                    RtvClosingMultiUserWindow = RtvCloseForm.SvcRtvClosingMultiUser
                    ContractMaintenanceForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcContractMaintenance
                    ContractMaintenanceWindow = ContractMaintenanceForm.SvcContractMaintenance
                    ServiceEntryForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcServiceEntry
                    ServiceEntryWindow = ServiceEntryForm.SvcServiceEntry

                    TransferEntryForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcTransferEntry
                    TransferEntryWindow = TransferEntryForm.SvcTransferEntry
                    ' The scroll window is reached through the window's scroll member, the same
                    ' path the transfer hooks below use through TransferEntryWindow.
                    TransferEntryScrollWindow = TransferEntryForm.SvcTransferEntry.SvcTransferEntryScroll

                    SerialMaintenanceForm = Microsoft.Dexterity.Applications.FieldService.Forms.SvcSerialMaintenance
                    SerialMaintenanceWindow = SerialMaintenanceForm.SvcSerialMaintenance
                End If

                ' First group: five forms each get one menu handler under the same pair of
                ' string-table labels (107653 and 5582), each pointing to a different
                ' ClickHandlers method. Each delegate is also kept in its own shared field.
                If FieldServiceEnabled And DeferredFlag And FlagBit1 Then
                    RmaUpdateMenuHandler = AddressOf ClickHandlers.SubmitReturn
                    RmaUpdateForm.AddMenuHandler(RmaUpdateMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                    ContractMaintenanceMenuHandler = AddressOf ClickHandlers.PasteContractMaintenance
                    ContractMaintenanceForm.AddMenuHandler(ContractMaintenanceMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                    ServiceEntryMenuHandler = AddressOf ClickHandlers.OnReturnEvent
                    ServiceEntryForm.AddMenuHandler(ServiceEntryMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                    TransferEntryMenuHandler = AddressOf ClickHandlers.PasteServiceTransfer
                    TransferEntryForm.AddMenuHandler(TransferEntryMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                    SerialMaintenanceMenuHandler = AddressOf ClickHandlers.PasteSerialMaintenance
                    SerialMaintenanceForm.AddMenuHandler(SerialMaintenanceMenuHandler, StringTable.ReadString(107653), StringTable.ReadString(5582))
                End If

                ' Second group: six forms each get one menu item under the 107708/107747 labels.
                ' They also get events that send header, field and line changes to one lookup
                ' method per form, a handler for the window opening, and a handler for the form
                ' closing.
                If FieldServiceEnabled And CanAddMenuHandlers And FlagBit0 Then
                    RmaDropDownMenuHandler = AddressOf FormEventHandlers.ShowReturnAuthorizationReport
                    RmaUpdateForm.AddMenuHandler(RmaDropDownMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    ' Four events route to the same handler: document id change, customer change,
                    ' entering a scroll line and item change. That handler therefore runs for any
                    ' of them and cannot learn which event fired from this registration alone.
                    AddHandler RmaEntryDropDownWindow.ReturnDocumentId.Change, AddressOf FormEventHandlers.OpenReturnDocumentLookup
                    AddHandler RmaEntryDropDownWindow.CustomerNumber.Change, AddressOf FormEventHandlers.OpenReturnDocumentLookup
                    AddHandler RmaEntryDropDownWindow.SvcRmaLineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenReturnDocumentLookup
                    AddHandler RmaEntryDropDownWindow.SvcRmaLineScroll.ReturnItemNumber.Change, AddressOf FormEventHandlers.OpenReturnDocumentLookup
                    ' The open handler is attached to the window and the close handler to the
                    ' form. This matches the pattern for each RTV form below.
                    AddHandler RmaEntryDropDownWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ConfirmParentPageLookup
                    AddHandler RmaUpdateForm.CloseAfterOriginal, AddressOf FormEventHandlers.CloseDetailForm

                    RtvMaintenanceMenuHandler = AddressOf FormEventHandlers.ShowReturnToVendorReport
                    RtvMaintenanceForm.AddMenuHandler(RtvMaintenanceMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    AddHandler RtvMaintenanceWindow.RtvNumber.Change, AddressOf FormEventHandlers.OpenRtvLookup
                    AddHandler RtvMaintenanceWindow.VendorId.Change, AddressOf FormEventHandlers.OpenRtvLookup
                    AddHandler RtvMaintenanceWindow.SvcRtvLineScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenRtvLookup
                    AddHandler RtvMaintenanceWindow.SvcRtvLineScroll.ItemNumber.Change, AddressOf FormEventHandlers.OpenRtvLookup
                    AddHandler RtvMaintenanceWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateAltParentForm
                    AddHandler RtvMaintenanceForm.CloseAfterOriginal, AddressOf FormEventHandlers.CloseWizardForm

                    RtvReceivingMenuHandler = AddressOf FormEventHandlers.ShowRtvShippingReport
                    RtvReceivingForm.AddMenuHandler(RtvReceivingMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    ' The receiving window's lines are hooked through its SvcRtvShippingScroll
                    ' member, the same scroll member used on the shipping and closing windows
                    ' below.
                    AddHandler RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Change, AddressOf FormEventHandlers.OpenRtvLineDetail
                    AddHandler RtvReceivingMultiUserWindow.SvcRtvShippingScroll.ReturnItemNumber.Change, AddressOf FormEventHandlers.OpenRtvLineDetail
                    AddHandler RtvReceivingMultiUserWindow.SvcRtvShippingScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenRtvLineDetail
                    AddHandler RtvReceivingMultiUserWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateThirdParentForm
                    AddHandler RtvReceivingForm.CloseAfterOriginal, AddressOf FormEventHandlers.CloseCalendarForm

                    RtvShippingMenuHandler = AddressOf FormEventHandlers.OnRtvShippingLoad
                    RtvShippingMultiUserForm.AddMenuHandler(RtvShippingMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    ' Unlike receiving, shipping reacts to a vendor change rather than an item
                    ' change, alongside RTV number and line enter.
                    AddHandler RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Change, AddressOf FormEventHandlers.OpenRtvLineWithVendor
                    AddHandler RtvShippingMultiUserWindow.SvcRtvShippingScroll.VendorId.Change, AddressOf FormEventHandlers.OpenRtvLineWithVendor
                    AddHandler RtvShippingMultiUserWindow.SvcRtvShippingScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenRtvLineWithVendor
                    AddHandler RtvShippingMultiUserWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateFourthParentForm
                    AddHandler RtvShippingMultiUserForm.CloseAfterOriginal, AddressOf FormEventHandlers.CloseBrowserForm

                    RtvCloseMenuHandler = AddressOf FormEventHandlers.OnRtvShippingCopyLoad
                    RtvCloseForm.AddMenuHandler(RtvCloseMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    AddHandler RtvClosingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Change, AddressOf FormEventHandlers.OpenRtvItemLookup
                    AddHandler RtvClosingMultiUserWindow.SvcRtvShippingScroll.VendorId.Change, AddressOf FormEventHandlers.OpenRtvItemLookup
                    AddHandler RtvClosingMultiUserWindow.SvcRtvShippingScroll.LineEnterAfterOriginal, AddressOf FormEventHandlers.OpenRtvItemLookup
                    AddHandler RtvClosingMultiUserWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateFifthParentForm
                    AddHandler RtvCloseForm.CloseAfterOriginal, AddressOf FormEventHandlers.CloseFirstWindow

                    TransferEntryAltMenuHandler = AddressOf FormEventHandlers.OnTransferEntryLoad
                    TransferEntryForm.AddMenuHandler(TransferEntryAltMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    ' Transfer entry hooks both EnterAfterOriginal and Change on the location
                    ' fields. The lookup handler therefore runs when the user enters a field as
                    ' well as after an edit, not only on a change as on the RTV forms.
                    AddHandler TransferEntryWindow.OrderDocumentId.Change, AddressOf FormEventHandlers.OpenTransferLookup
                    AddHandler TransferEntryWindow.TransferFromLocation.EnterAfterOriginal, AddressOf FormEventHandlers.OpenTransferLookup
                    AddHandler TransferEntryWindow.TransferFromLocation.Change, AddressOf FormEventHandlers.OpenTransferLookup
                    AddHandler TransferEntryWindow.LocationCode.EnterAfterOriginal, AddressOf FormEventHandlers.OpenTransferLookup
                    AddHandler TransferEntryWindow.LocationCode.Change, AddressOf FormEventHandlers.OpenTransferLookup
                    ' Item and line sequence fields in the scroll go to OpenTransferEntry instead
                    ' of the header lookup, so line-level and header-level events are handled
                    ' separately.
                    AddHandler TransferEntryWindow.SvcTransferEntryScroll.ItemNumber.EnterAfterOriginal, AddressOf FormEventHandlers.OpenTransferEntry
                    AddHandler TransferEntryWindow.SvcTransferEntryScroll.ItemNumber.Change, AddressOf FormEventHandlers.OpenTransferEntry
                    AddHandler TransferEntryWindow.SvcTransferEntryScroll.LineItemSequence.EnterAfterOriginal, AddressOf FormEventHandlers.OpenTransferEntry
                    AddHandler TransferEntryWindow.SvcTransferEntryScroll.LineItemSequence.Change, AddressOf FormEventHandlers.OpenTransferEntry
                    AddHandler TransferEntryForm.CloseAfterOriginal, AddressOf FormEventHandlers.OnSvcTransferEntryClose
                    ' Here OpenAfterOriginal is hooked on the form itself, not on a window as
                    ' elsewhere in this group.
                    AddHandler TransferEntryForm.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateDirectForm

                    SerialMaintenanceAltMenuHandler = AddressOf FormEventHandlers.OnEquipmentLoad
                    SerialMaintenanceForm.AddMenuHandler(SerialMaintenanceAltMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    ' Equipment id fires the lookup both on entry and on change. Only a close
                    ' handler is attached for this form, with no open handler.
                    AddHandler SerialMaintenanceWindow.EquipmentId.EnterAfterOriginal, AddressOf FormEventHandlers.OpenEquipmentLookup
                    AddHandler SerialMaintenanceWindow.EquipmentId.Change, AddressOf FormEventHandlers.OpenEquipmentLookup
                    AddHandler SerialMaintenanceForm.CloseAfterOriginal, AddressOf FormEventHandlers.CloseSecondWindow
                End If

                ' Third group: HandleFormClosing is attached to the Save button's
                ' ClickBeforeOriginal event, so it runs before the host's own save processing.
                If FieldServiceEnabled And IsEnabled And FlagBit9 Then
                    AddHandler RmaEntryDropDownWindow.SaveButton.ClickBeforeOriginal, AddressOf HandleFormClosing
                End If
            Catch ex As Exception
                ' One Try covers all three groups. If a registration fails, later ones are skipped
                ' while handlers already added stay attached, and the user sees string 109079
                ' followed by the exception text.
                Dim result As DialogResult = MessageBox.Show(StringTable.ReadString(109079) & ex.Message, StringTable.ReadString(108010))
            End Try
        End Sub

        ''' <summary>
        ''' Follows the same pattern as the Field Service method for the single prepayment entry
        ''' form and window.
        ''' </summary>
        Public Shared Sub AttachPrePaymentHooks()
            Try
                ' The form and window are looked up only when PrePaymentEnabled is set. The block
                ' below tests the same flag, so it never uses an unset field.
                If PrePaymentEnabled Then
                    'Set the VISUAL form and window objects to variables
                    PrePaymentEntryForm = Microsoft.Dexterity.Applications.RevenueExpenseDeferrals.Forms.PpGlPrePaymentEntry
                    PrePaymentEntryWindow = PrePaymentEntryForm.PpGlPrePaymentEntry
                End If

                ' This uses the same CanAddMenuHandlers And FlagBit0 switch as the second Field
                ' Service group, so both modules' menu items and lookups turn on together.
                If PrePaymentEnabled And CanAddMenuHandlers And FlagBit0 Then
                    PrePaymentEntryMenuHandler = AddressOf FormEventHandlers.OnPpDocumentLoad
                    PrePaymentEntryForm.AddMenuHandler(PrePaymentEntryMenuHandler, StringTable.ReadString(107708), StringTable.ReadString(107747))
                    ' Only the document number change triggers the lookup here, with no line or
                    ' enter events, because this window has no scroll hooks.
                    AddHandler PrePaymentEntryWindow.PpDocumentNumber.Change, AddressOf FormEventHandlers.OpenPpDocumentLookup
                    AddHandler PrePaymentEntryWindow.OpenAfterOriginal, AddressOf FormEventHandlers.ValidateDirectFormTwo
                    AddHandler PrePaymentEntryForm.CloseAfterOriginal, AddressOf FormEventHandlers.CloseThirdWindow
                End If
            Catch ex As Exception
                ' The prefix string 109144 differs from the Field Service one, so the message
                ' shows which attach method failed, while the caption string is shared.
                MessageBox.Show(StringTable.ReadString(109144) & ex.Message, StringTable.ReadString(108010))
            End Try
        End Sub

    End Class
End Namespace
