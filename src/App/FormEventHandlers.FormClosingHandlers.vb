' Shared close handlers with the EventHandler signature tear down a companion Windows Forms form
' when the host window they are attached to closes. Each handler reads and writes only its own set
' of Shared fields on DictionaryAddIn: a one-shot skip flag where one exists, a field holding the
' companion form, and a Boolean open flag. When its skip flag is set, a handler clears the flag
' and returns. Otherwise it closes the stored companion if there is one, sets that field to
' Nothing and sets the open flag to False. Four handlers have no skip flag and run the cleanup on
' every call, and no handler reads another handler's fields.
Namespace App
Partial Friend Class FormEventHandlers
    ''' <summary>
    ''' The signature matches EventHandler so the handler can be attached to the host window's close
    ''' event. Sender and e are never read, so the handler alone decides which
    ''' slot is cleaned up. The other close handlers of this file keep the same order: skip check, close and forget the
    ''' companion form, then reset the open flag.
    ''' </summary>
    Public Shared Sub OnPmEditCheckBatchClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The skip flag works once. It is cleared before leaving, so only this one close is
        ' ignored and the next close of this window runs the full cleanup. While the close is
        ' skipped, PmEditCheckBatchCompanion stays open and PmEditCheckBatchCompanionOpen stays True.
        If DictionaryAddIn.SkipPmEditCheckBatchClose Then
            DictionaryAddIn.SkipPmEditCheckBatchClose = False
            Exit Sub
        End If
        ' A Nothing field means no companion was stored or an earlier close already cleared it.
        ' The handler then goes straight to the open-flag reset, so a close with nothing open only
        ' writes False.
        If DictionaryAddIn.PmEditCheckBatchCompanion IsNot Nothing Then
            ' CType raises an InvalidCastException if the stored object is not a Form, so
            ' PmEditCheckBatchCompanion may only ever hold a Form.
            CType(DictionaryAddIn.PmEditCheckBatchCompanion, System.Windows.Forms.Form).Close()
            ' This has to come after Close. Clearing the field first would drop the only reference
            ' here and leave the form open. Once the field is cleared, a repeat call takes the
            ' Nothing path and does not close the same form again. If Close throws, this line and
            ' the PmEditCheckBatchCompanionOpen reset are not reached, so the window still counts as open.
            DictionaryAddIn.PmEditCheckBatchCompanion = Nothing
        End If
        ' This runs whether or not a companion form existed, so PmEditCheckBatchCompanionOpen is False after every
        ' close that is not skipped.
        DictionaryAddIn.PmEditCheckBatchCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Same skip, close, clear, reset sequence as OnPmEditCheckBatchClose, but on the
    ''' PmTransactionEntryZoom fields alone, so a skip flag set for the batch window has no effect
    ''' on this one.
    ''' </summary>
    Public Shared Sub OnPmTransactionEntryZoomClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in OnPmEditCheckBatchClose, the flag is cleared before leaving, so it suppresses exactly one close
        ' of this window.
        If DictionaryAddIn.SkipPmTransactionEntryZoomClose Then
            DictionaryAddIn.SkipPmTransactionEntryZoomClose = False
            Exit Sub
        End If
        ' Example: with SkipPmTransactionEntryZoomClose True and a companion stored, the first
        ' call only clears the flag. The second call gets here, closes the companion and clears
        ' both the field and the open flag. A third call finds Nothing and just writes False
        ' again.
        If DictionaryAddIn.PmTransactionEntryZoomCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PmTransactionEntryZoomCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PmTransactionEntryZoomCompanion = Nothing
        End If
        DictionaryAddIn.PmTransactionEntryZoomCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The skip flag is a Boolean, not a count. Setting SkipPmManualPaymentsZoomClose to True twice
    ''' before a close still suppresses only the first close, and the next close runs the cleanup.
    ''' </summary>
    Public Shared Sub OnPmManualPaymentsZoomClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPmManualPaymentsZoomClose Then
            DictionaryAddIn.SkipPmManualPaymentsZoomClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PmManualPaymentsZoomCompanion IsNot Nothing Then
            ' Form.Close raises the companion's own FormClosing and FormClosed events before it
            ' returns, so handlers on the companion run while PmManualPaymentsZoomCompanion still
            ' refers to it.
            CType(DictionaryAddIn.PmManualPaymentsZoomCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PmManualPaymentsZoomCompanion = Nothing
        End If
        DictionaryAddIn.PmManualPaymentsZoomCompanionOpen = False
    End Sub

    ''' <summary>
    ''' A skip flag stays armed until a close consumes it. If SkipPopPoEntryClose is set and no
    ''' close follows, some later close of this window, whenever it comes, is the one ignored, and
    ''' its companion stays open.
    ''' </summary>
    Public Shared Sub OnPopPoEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopPoEntryClose Then
            DictionaryAddIn.SkipPopPoEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PopPoEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopPoEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopPoEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopPoEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Works only on the PopInquiryPoEntry fields. The entry and inquiry windows each keep their
    ''' own skip flag, companion and open flag, so closing one of them leaves the other's companion
    ''' open.
    ''' </summary>
    Public Shared Sub OnPopInquiryPoEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopInquiryPoEntryClose Then
            DictionaryAddIn.SkipPopInquiryPoEntryClose = False
            Exit Sub
        End If
        ' CType is reached only after the IsNot Nothing test, so an empty field never gets to the
        ' cast.
        If DictionaryAddIn.PopInquiryPoEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopInquiryPoEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopInquiryPoEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopInquiryPoEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Example: with SkipPopRequisitionEntryClose False and no companion stored, the If block below
    ''' is passed over. The only effect is writing False to PopRequisitionEntryCompanionOpen, so
    ''' calling this with nothing open changes nothing else.
    ''' </summary>
    Public Shared Sub OnPopRequisitionEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopRequisitionEntryClose Then
            DictionaryAddIn.SkipPopRequisitionEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PopRequisitionEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopRequisitionEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopRequisitionEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopRequisitionEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Sender and e are ignored. If this handler were attached to more than one window's close
    ''' event, each of those closes would act on the PopRequisitionInquiryZoom fields.
    ''' </summary>
    Public Shared Sub OnPopRequisitionInquiryZoomClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopRequisitionInquiryZoomClose Then
            DictionaryAddIn.SkipPopRequisitionInquiryZoomClose = False
            Exit Sub
        End If
        ' The stored reference decides which path runs, not
        ' PopRequisitionInquiryZoomCompanionOpen, so the two may disagree on entry. A True flag
        ' with no stored form still ends False, and a stored form is closed whatever the flag
        ' says.
        If DictionaryAddIn.PopRequisitionInquiryZoomCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopRequisitionInquiryZoomCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopRequisitionInquiryZoomCompanion = Nothing
        End If
        DictionaryAddIn.PopRequisitionInquiryZoomCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The handlers are Shared and hold no state of their own. Everything they change lives on
    ''' DictionaryAddIn, so code that reads PopReceivingsEntryCompanion or its open flag right after
    ''' this returns sees the updated values.
    ''' </summary>
    Public Shared Sub OnPopReceivingsEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopReceivingsEntryClose Then
            DictionaryAddIn.SkipPopReceivingsEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PopReceivingsEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopReceivingsEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopReceivingsEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopReceivingsEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Example: with a stored companion and the skip flag False, one call leaves
    ''' PopInquiryReceivingsEntryCompanion as Nothing and the open flag False. Any further call only
    ''' writes False to the flag again.
    ''' </summary>
    Public Shared Sub OnPopInquiryReceivingsEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopInquiryReceivingsEntryClose Then
            DictionaryAddIn.SkipPopInquiryReceivingsEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PopInquiryReceivingsEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopInquiryReceivingsEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopInquiryReceivingsEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopInquiryReceivingsEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The skip check comes before the companion test, so a set SkipPorReturnsEntryClose takes
    ''' priority even when no companion is stored. The flag is consumed and the open flag is not
    ''' reset.
    ''' </summary>
    Public Shared Sub OnPorReturnsEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPorReturnsEntryClose Then
            DictionaryAddIn.SkipPorReturnsEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PorReturnsEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PorReturnsEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PorReturnsEntryCompanion = Nothing
        End If
        DictionaryAddIn.PorReturnsEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' OnPopLotEntryClose and OnPopSerialEntryClose work on separate fields. The lot and serial
    ''' companions can be open at the same time, and each closes only with its own host window.
    ''' </summary>
    Public Shared Sub OnPopLotEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopLotEntryClose Then
            DictionaryAddIn.SkipPopLotEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PopLotEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopLotEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopLotEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopLotEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnPopSerialEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopSerialEntryClose Then
            DictionaryAddIn.SkipPopSerialEntryClose = False
            Exit Sub
        End If
        ' If Close throws, the exception leaves this handler with PopSerialEntryCompanion still
        ' set, so a later close of the same window calls Close on that form again.
        If DictionaryAddIn.PopSerialEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopSerialEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopSerialEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopSerialEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Example: for a close that is skipped once and then repeated, the first call turns
    ''' SkipPopInquirySerialLotClose from True to False and returns with
    ''' PopInquirySerialLotCompanionOpen unchanged. The second call closes the form and sets that
    ''' flag to False.
    ''' </summary>
    Public Shared Sub OnPopInquirySerialLotClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopInquirySerialLotClose Then
            DictionaryAddIn.SkipPopInquirySerialLotClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PopInquirySerialLotCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopInquirySerialLotCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopInquirySerialLotCompanion = Nothing
        End If
        DictionaryAddIn.PopInquirySerialLotCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The skip flag is cleared before Exit Sub, so the skip covers exactly one call. If this
    ''' handler is raised twice in a row, the second call runs the cleanup.
    ''' </summary>
    Public Shared Sub OnPopDistributionEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPopDistributionEntryClose Then
            DictionaryAddIn.SkipPopDistributionEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PopDistributionEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopDistributionEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopDistributionEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopDistributionEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnPopInvoiceEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This handler and the next three have no skip check. Every call closes PopInvoiceEntryCompanion if it is set and
        ' resets PopInvoiceEntryCompanionOpen.
        If DictionaryAddIn.PopInvoiceEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.PopInvoiceEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopInvoiceEntryCompanion = Nothing
        End If
        ' With no early exit, this reset is reached on every call unless Close above throws.
        DictionaryAddIn.PopInvoiceEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnPopInquiryInvoiceEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in OnPopInvoiceEntryClose, there is no skip flag here, so every close of this window runs the
        ' cleanup.
        If DictionaryAddIn.PopInquiryInvoiceEntryCompanion IsNot Nothing Then
            ' Example: for two closes in a row with a companion stored, the first closes it and
            ' clears PopInquiryInvoiceEntryCompanion. The second finds Nothing and only writes
            ' False to the open flag.
            CType(DictionaryAddIn.PopInquiryInvoiceEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.PopInquiryInvoiceEntryCompanion = Nothing
        End If
        DictionaryAddIn.PopInquiryInvoiceEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnIvItemInquiryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in OnPopInvoiceEntryClose, there is no skip flag here, so every close of this window runs the
        ' cleanup.
        If DictionaryAddIn.IvItemInquiryCompanion IsNot Nothing Then
            ' The Nothing test checks only that a reference is stored. A form already closed
            ' elsewhere but still referenced by IvItemInquiryCompanion gets Close called on it
            ' again here.
            CType(DictionaryAddIn.IvItemInquiryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvItemInquiryCompanion = Nothing
        End If
        DictionaryAddIn.IvItemInquiryCompanionOpen = False
    End Sub

    Public Shared Sub OnIvLotNumberInquiryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in OnPopInvoiceEntryClose, there is no skip flag here, so every close of this window runs the
        ' cleanup.
        If DictionaryAddIn.IvLotNumberInquiryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvLotNumberInquiryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvLotNumberInquiryCompanion = Nothing
        End If
        DictionaryAddIn.IvLotNumberInquiryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Skip checks resume here, and this handler and every handler after it test a one-shot flag
    ''' before any cleanup.
    ''' </summary>
    Public Shared Sub OnIvSerialNumberInquiryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvSerialNumberInquiryClose Then
            DictionaryAddIn.SkipIvSerialNumberInquiryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.IvSerialNumberInquiryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvSerialNumberInquiryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvSerialNumberInquiryCompanion = Nothing
        End If
        DictionaryAddIn.IvSerialNumberInquiryCompanionOpen = False
    End Sub

    Public Shared Sub OnIvItemQtysLocsClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvItemQtysLocsClose Then
            DictionaryAddIn.SkipIvItemQtysLocsClose = False
            Exit Sub
        End If
        ' After a full run the two fields agree, whatever they held on entry:
        ' IvItemQtysLocsCompanion is Nothing and IvItemQtysLocsCompanionOpen is False.
        If DictionaryAddIn.IvItemQtysLocsCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvItemQtysLocsCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvItemQtysLocsCompanion = Nothing
        End If
        DictionaryAddIn.IvItemQtysLocsCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Nothing is returned and no exception is caught. Callers see the outcome only by reading the
    ''' DictionaryAddIn fields afterwards.
    ''' </summary>
    Public Shared Sub OnIvLocationSetupClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvLocationSetupClose Then
            DictionaryAddIn.SkipIvLocationSetupClose = False
            Exit Sub
        End If
        If DictionaryAddIn.IvLocationSetupCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvLocationSetupCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvLocationSetupCompanion = Nothing
        End If
        DictionaryAddIn.IvLocationSetupCompanionOpen = False
    End Sub

    ''' <summary>
    ''' This is the only handler here whose companion is not kept in a field named after its window.
    ''' It closes and clears FifthGridForm, so whatever code stores a form in FifthGridForm decides
    ''' what this close tears down.
    ''' </summary>
    Public Shared Sub OnIvItemMaintenanceClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvItemMaintenanceClose Then
            DictionaryAddIn.SkipIvItemMaintenanceClose = False
            Exit Sub
        End If
        If DictionaryAddIn.FifthGridForm IsNot Nothing Then
            CType(DictionaryAddIn.FifthGridForm, System.Windows.Forms.Form).Close()
            ' Clearing FifthGridForm means a repeat close of this window finds Nothing and only
            ' resets IvItemMaintenanceCompanionOpen.
            DictionaryAddIn.FifthGridForm = Nothing
        End If
        ' The open flag here is IvItemMaintenanceCompanionOpen, named after the window, while the
        ' companion field is FifthGridForm. Both names belong to this one window's cleanup.
        DictionaryAddIn.IvItemMaintenanceCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Example: starting from SkipIvSiteBinMntClose True, a stored companion and the open flag
    ''' True, one call leaves False, still stored, True. A second call leaves False, Nothing, False.
    ''' </summary>
    Public Shared Sub OnIvSiteBinMntClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvSiteBinMntClose Then
            DictionaryAddIn.SkipIvSiteBinMntClose = False
            Exit Sub
        End If
        If DictionaryAddIn.IvSiteBinMntCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvSiteBinMntCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvSiteBinMntCompanion = Nothing
        End If
        DictionaryAddIn.IvSiteBinMntCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Nothing here checks which window raised the event. The correct companion is closed only if
    ''' this handler is attached to the IvRpItemSiteMnt host's close event.
    ''' </summary>
    Public Shared Sub OnIvRpItemSiteMntClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvRpItemSiteMntClose Then
            DictionaryAddIn.SkipIvRpItemSiteMntClose = False
            Exit Sub
        End If
        If DictionaryAddIn.IvRpItemSiteMntCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvRpItemSiteMntCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvRpItemSiteMntCompanion = Nothing
        End If
        DictionaryAddIn.IvRpItemSiteMntCompanionOpen = False
    End Sub

    ''' <summary>
    ''' Example: for two close events with SkipIvItemVendorsClose never set, both run the full
    ''' cleanup. Only the first closes a form, and the second only rewrites
    ''' IvItemVendorsCompanionOpen to False.
    ''' </summary>
    Public Shared Sub OnIvItemVendorsClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvItemVendorsClose Then
            DictionaryAddIn.SkipIvItemVendorsClose = False
            Exit Sub
        End If
        If DictionaryAddIn.IvItemVendorsCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvItemVendorsCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvItemVendorsCompanion = Nothing
        End If
        DictionaryAddIn.IvItemVendorsCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The price sheet window handled here and the item price list window handled next keep
    ''' separate fields, so closing one leaves the other's companion open.
    ''' </summary>
    Public Shared Sub OnSopPriceSheetMaintenanceClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipSopPriceSheetMaintenanceClose Then
            DictionaryAddIn.SkipSopPriceSheetMaintenanceClose = False
            Exit Sub
        End If
        If DictionaryAddIn.SopPriceSheetMaintenanceCompanion IsNot Nothing Then
            CType(DictionaryAddIn.SopPriceSheetMaintenanceCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.SopPriceSheetMaintenanceCompanion = Nothing
        End If
        DictionaryAddIn.SopPriceSheetMaintenanceCompanionOpen = False
    End Sub

    Public Shared Sub OnIvItemPriceListMntClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvItemPriceListMntClose Then
            DictionaryAddIn.SkipIvItemPriceListMntClose = False
            Exit Sub
        End If
        If DictionaryAddIn.IvItemPriceListMntCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvItemPriceListMntCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvItemPriceListMntCompanion = Nothing
        End If
        DictionaryAddIn.IvItemPriceListMntCompanionOpen = False
    End Sub

    ''' <summary>
    ''' A single call changes at most two of the three fields. The skip path writes only the skip
    ''' flag, and the cleanup path writes the companion field and the open flag.
    ''' </summary>
    Public Shared Sub OnIvStockCountEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipIvStockCountEntryClose Then
            DictionaryAddIn.SkipIvStockCountEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.IvStockCountEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.IvStockCountEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.IvStockCountEntryCompanion = Nothing
        End If
        DictionaryAddIn.IvStockCountEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The bill maintenance, transaction entry and transaction inquiry handlers each act on their
    ''' own fields, so closing any one of those windows leaves the other two companions open.
    ''' </summary>
    Public Shared Sub OnBmBillMaintenanceClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipBmBillMaintenanceClose Then
            DictionaryAddIn.SkipBmBillMaintenanceClose = False
            Exit Sub
        End If
        If DictionaryAddIn.BmBillMaintenanceCompanion IsNot Nothing Then
            CType(DictionaryAddIn.BmBillMaintenanceCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.BmBillMaintenanceCompanion = Nothing
        End If
        DictionaryAddIn.BmBillMaintenanceCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The skip test is the first thing the handler does. SkipCnCustomerNotesClose affects a close
    ''' only if it is True when this handler starts.
    ''' </summary>
    Public Shared Sub OnCnCustomerNotesClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipCnCustomerNotesClose Then
            DictionaryAddIn.SkipCnCustomerNotesClose = False
            Exit Sub
        End If
        If DictionaryAddIn.CnCustomerNotesCompanion IsNot Nothing Then
            CType(DictionaryAddIn.CnCustomerNotesCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.CnCustomerNotesCompanion = Nothing
        End If
        DictionaryAddIn.CnCustomerNotesCompanionOpen = False
    End Sub

    Public Shared Sub OnBmTrxEntryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipBmTrxEntryClose Then
            DictionaryAddIn.SkipBmTrxEntryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.BmTrxEntryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.BmTrxEntryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.BmTrxEntryCompanion = Nothing
        End If
        DictionaryAddIn.BmTrxEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' This is the last handler in the class. A new window added to this set needs its own skip
    ''' flag, companion field and open flag on DictionaryAddIn, plus a handler here that keeps the
    ''' skip, close, clear, reset order.
    ''' </summary>
    Public Shared Sub OnBmTrxInquiryClose(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipBmTrxInquiryClose Then
            DictionaryAddIn.SkipBmTrxInquiryClose = False
            Exit Sub
        End If
        If DictionaryAddIn.BmTrxInquiryCompanion IsNot Nothing Then
            CType(DictionaryAddIn.BmTrxInquiryCompanion, System.Windows.Forms.Form).Close()
            DictionaryAddIn.BmTrxInquiryCompanion = Nothing
        End If
        DictionaryAddIn.BmTrxInquiryCompanionOpen = False
    End Sub

End Class
End Namespace
