' Handlers that open lookup and detail forms, save transfer data, and close or clear add-in forms,
' all through shared state on DictionaryAddIn. Each Open handler reads key values from a window's
' fields or the current scroll row and passes them, in a fixed order, to OpenSpecs with False and
' seven string slots. Unused slots are filled with empty strings. The transfer handlers share
' TransferOrderDocumentId: CopyOrderDocumentId sets it, and ApplyTransferDocument consumes and
' then resets it. The window-closed handlers share one pattern of skip flag, stored form reference
' and open flag.
Namespace App
  Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' The header item number and the item number of the current line-scroll row are passed as
    ''' separate slots, so the callee receives both even when they differ.
    ''' </summary>
    Public Shared Sub OpenTrxItemLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.TrxItemLookupForm, False, DictionaryAddIn.ItemTransactionWindow.TrxId.Value.ToString, DictionaryAddIn.ItemTransactionWindow.ItemNumber.Value.ToString, DictionaryAddIn.ItemTransactionWindow.LineScroll.ItemNumber.Value.ToString, "", "", "", "")
    End Sub

    Public Shared Sub OpenTrxInquiry(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.TrxInquiryForm, False, DictionaryAddIn.BmTrxInquiryWindow.TrxId.Value.ToString, DictionaryAddIn.BmTrxInquiryWindow.ItemNumber.Value.ToString, DictionaryAddIn.BmTrxInquiryWindow.BmTrxInquiryScroll.ItemNumber.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Only the customer number is sent; the other six slots are empty.
    ''' </summary>
    Public Shared Sub OpenCustomerLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.CustomerLookupForm, False, DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    Public Shared Sub OpenLocationLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.LocationLookupForm, False, DictionaryAddIn.LocationWindow.LocationCode.Value.ToString, "", "", "", "", "", "")
    End Sub

    Public Shared Sub OpenItemBuyerLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.ItemBuyerLookupForm, False, DictionaryAddIn.ItemBuyerWindow.ItemNumber.Value.ToString, DictionaryAddIn.ItemBuyerWindow.LocationCode.Value.ToString, DictionaryAddIn.ItemBuyerWindow.BuyerId.Value.ToString, DictionaryAddIn.ItemBuyerWindow.LocalPlanner.Value.ToString, "", "", "")
    End Sub

    ''' <summary>
    ''' The database name goes in the first slot instead of a field value, and the target is
    ''' whatever form CurrentForm holds at the moment of the click.
    ''' </summary>
    Public Shared Sub OpenCurrentWindow(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.CurrentForm, False, DictionaryAddIn.DatabaseName, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' The vendor id is passed straight through; nothing in this handler checks it first.
    ''' </summary>
    Public Shared Sub OpenVendorIfValid(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.VendorLookupForm, False, DictionaryAddIn.VendorWindow.VendorId.Value.ToString, "", "", "", "", "", "")
    End Sub

    Public Shared Sub OpenVendorAddressLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.VendorAddressForm, False, DictionaryAddIn.VendorAddressWindow.VendorId.Value.ToString, DictionaryAddIn.VendorAddressWindow.AddressCode.Value.ToString, "", "", "", "", "")
    End Sub

    Public Shared Sub OpenReturnDocumentLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.ReturnDocumentLookupForm, False, DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value.ToString, DictionaryAddIn.RmaEntryDropDownWindow.CustomerNumber.Value.ToString, DictionaryAddIn.RmaEntryDropDownWindow.SvcRmaLineScroll.ReturnItemNumber.Value.ToString, "", "", "", "")
    End Sub

    Public Shared Sub OpenRtvLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.RtvLookupForm, False, DictionaryAddIn.RtvMaintenanceWindow.RtvNumber.Value.ToString, DictionaryAddIn.RtvMaintenanceWindow.VendorId.Value.ToString, DictionaryAddIn.RtvMaintenanceWindow.SvcRtvLineScroll.ItemNumber.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' All three values come from the selected shipping-scroll row of the receiving window, not
    ''' from a header field.
    ''' </summary>
    Public Shared Sub OpenRtvLineDetail(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.RtvLineDetailForm, False, DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Value.ToString, DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.ItemNumber.Value.ToString, DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvLine.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' This handler fills four slots: RTV number, vendor id, item number and line, all from the
    ''' current shipping-scroll row.
    ''' </summary>
    Public Shared Sub OpenRtvLineWithVendor(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.RtvLineVendorForm, False, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Value.ToString, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.VendorId.Value.ToString, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.ItemNumber.Value.ToString, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvLine.Value.ToString, "", "", "")
    End Sub

    Public Shared Sub OpenRtvItemLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.RtvItemLookupForm, False, DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Value.ToString, DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.VendorId.Value.ToString, DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.ItemNumber.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Only the three header values are sent here; OpenTransferEntry also adds the line item and
    ''' its sequence.
    ''' </summary>
    Public Shared Sub OpenTransferLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.TransferForm, False, DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString, DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString, DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' SaveElasticData runs before OpenSpecs, so the save records the field values as they are at
    ''' the click. Both calls read the same five fields.
    ''' </summary>
    Public Shared Sub OpenTransferEntry(sender As Object, e As EventArgs)
      Dim transferSaved As Object = SaveElasticData(DictionaryAddIn.TransferForm, DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString, DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString, DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "")
      OpenSpecs(DictionaryAddIn.TransferForm, False, DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString, DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString, DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "", "")
    End Sub

    ''' <summary>
    ''' This handler fills six slots, more than any other in this class; only the seventh is empty.
    ''' </summary>
    Public Shared Sub OpenEquipmentLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.EquipmentLookupForm, False, DictionaryAddIn.SerialMaintenanceWindow.EquipmentId.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.ItemNumber.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.CustomerNumber.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.VendorId.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.ServiceArea.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.TechId.Value.ToString, "")
    End Sub

    Public Shared Sub OpenPpDocumentLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.PpDocumentLookupForm, False, DictionaryAddIn.PrePaymentEntryWindow.PpDocumentNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    Public Shared Sub OpenPaContractLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.PaContractLookupForm, False, DictionaryAddIn.PaContractWindow.PaContractId.Value.ToString, DictionaryAddIn.PaContractWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
    End Sub

    Public Shared Sub OpenPaProjectLookup(sender As Object, e As EventArgs)
      OpenSpecs(DictionaryAddIn.PaProjectLookupForm, False, DictionaryAddIn.PaProjectWindow.PaProjectId.Value.ToString, DictionaryAddIn.PaProjectWindow.PaContractId.Value.ToString, "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' The id is stored untrimmed. ApplyTransferDocument picks it up later and clears it after use.
    ''' </summary>
    Public Shared Sub CopyOrderDocumentId(sender As Object, e As EventArgs)
      DictionaryAddIn.TransferOrderDocumentId = DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString
    End Sub

    ''' <summary>
    ''' The id comes from CopyOrderDocumentId when that has run since the last apply. Otherwise the
    ''' window field is used.
    ''' </summary>
    Public Shared Sub ApplyTransferDocument(sender As Object, e As EventArgs)
      ' The fallback applies only when the stored id is blank after trimming and the window id is
      ' non-empty. For example, with stored "" and window "T100 ", the stored id becomes "T100". A
      ' window value of only spaces passes the check and still yields "" after Trim. VB's And
      ' evaluates both sides.
      If DictionaryAddIn.TransferOrderDocumentId.Trim = "" And DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString <> "" Then
        DictionaryAddIn.TransferOrderDocumentId = DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString.Trim
      End If
      ' The call passes True, an empty first slot, the resolved document id and the two locations.
      ' QueryTransferEntry instead passes False, the raw window id and the line values.
      Dim transferSaved As Object = SaveForm(DictionaryAddIn.TransferForm, True, "", DictionaryAddIn.TransferOrderDocumentId, DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString, DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString, "", "", "")
      ' Clearing the id means the next apply falls back to the window value unless
      ' CopyOrderDocumentId runs again first.
      DictionaryAddIn.TransferOrderDocumentId = ""
    End Sub

    ''' <summary>
    ''' The call reads the same six fields as OpenTransferEntry and passes them to SaveForm with
    ''' False. Nothing is opened here.
    ''' </summary>
    Public Shared Sub QueryTransferEntry(sender As Object, e As EventArgs)
      Dim transferSaved As Object = SaveForm(DictionaryAddIn.TransferForm, False, "", DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString, DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString, DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "")
    End Sub

    ''' <summary>
    ''' Each of the four Close handlers only clears one form; none of them touch the open flags or
    ''' stored references.
    ''' </summary>
    Public Shared Sub CloseLookupWindow(sender As Object, e As EventArgs)
      ClearForm(DictionaryAddIn.LookupForm)
    End Sub

    Public Shared Sub CloseItemWindow(sender As Object, e As EventArgs)
      ClearForm(DictionaryAddIn.ItemForm)
    End Sub

    ''' <summary>
    ''' The form cleared here is the vendor lookup form.
    ''' </summary>
    Public Shared Sub CloseTransactionWindow(sender As Object, e As EventArgs)
      ClearForm(DictionaryAddIn.VendorLookupForm)
    End Sub

    Public Shared Sub CloseAddressWindow(sender As Object, e As EventArgs)
      ClearForm(DictionaryAddIn.VendorAddressForm)
    End Sub

    ''' <summary>
    ''' A true SkipCurrentFormClose swallows exactly one close event and resets itself, so code can
    ''' set it before a close it handles on its own. Otherwise the stored form is cast to Form and
    ''' closed. The reference is then set to Nothing so a later event cannot close it twice.
    ''' CurrentFormOpen becomes False even when no form was stored.
    ''' </summary>
    Public Shared Sub OnCurrentWindowClosed(sender As Object, e As EventArgs)
      If DictionaryAddIn.SkipCurrentFormClose Then
        DictionaryAddIn.SkipCurrentFormClose = False
        Return
      End If
      If DictionaryAddIn.CurrentForm IsNot Nothing Then
        ' DirectCast throws InvalidCastException if the stored object is not a Form.
        DirectCast(DictionaryAddIn.CurrentForm, Form).Close()
        DictionaryAddIn.CurrentForm = Nothing
      End If
      DictionaryAddIn.CurrentFormOpen = False
    End Sub

    ''' <summary>
    ''' This handler uses the same skip, close, release and flag sequence as OnCurrentWindowClosed,
    ''' applied to LookupDialog and its own flags.
    ''' </summary>
    Public Shared Sub OnLookupWindowClosed(sender As Object, e As EventArgs)
      If DictionaryAddIn.SkipLookupDialogClose Then
        DictionaryAddIn.SkipLookupDialogClose = False
        Return
      End If
      If DictionaryAddIn.LookupDialog IsNot Nothing Then
        DirectCast(DictionaryAddIn.LookupDialog, Form).Close()
        DictionaryAddIn.LookupDialog = Nothing
      End If
      DictionaryAddIn.LookupDialogOpen = False
    End Sub

    ''' <summary>
    ''' The same pattern applies to TransferDialog. SkipTransferDialogClose is consumed by one event
    ''' only.
    ''' </summary>
    Public Shared Sub OnTransferWindowClosed(sender As Object, e As EventArgs)
      If DictionaryAddIn.SkipTransferDialogClose Then
        DictionaryAddIn.SkipTransferDialogClose = False
        Return
      End If
      If DictionaryAddIn.TransferDialog IsNot Nothing Then
        DirectCast(DictionaryAddIn.TransferDialog, Form).Close()
        DictionaryAddIn.TransferDialog = Nothing
      End If
      DictionaryAddIn.TransferDialogOpen = False
    End Sub

    ''' <summary>
    ''' The same pattern applies to VendorDialog. VendorDialogOpen is cleared whether or not a
    ''' dialog reference was held.
    ''' </summary>
    Public Shared Sub OnVendorWindowClosed(sender As Object, e As EventArgs)
      If DictionaryAddIn.SkipVendorDialogClose Then
        DictionaryAddIn.SkipVendorDialogClose = False
        Return
      End If
      If DictionaryAddIn.VendorDialog IsNot Nothing Then
        DirectCast(DictionaryAddIn.VendorDialog, Form).Close()
        DictionaryAddIn.VendorDialog = Nothing
      End If
      DictionaryAddIn.VendorDialogOpen = False
    End Sub

  End Class
End Namespace
