' Closes companion forms when the dictionary windows they are paired with close, and keeps the
' tracking state on DictionaryAddIn in step with what is open. Most handlers follow one sequence:
' read and clear a one-shot skip flag, close the stored companion, drop its reference, then reset
' its Open flag. A few handlers first call CloseElasticWindow with a key and the companion, and
' that call runs whether or not the skip flag is set. SuppressNextClose arms the flag that
' CloseWindowAndResetPending consumes. CaptureParentDictionaryForm records the form that
' CancelClose later passes to IsSopEntryForm, so the capture has to happen before a close can be
' judged.
Option Strict Off
Option Explicit On

Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Each handler is Shared and has the (sender, e) shape, so it can be attached directly as an
    ''' event handler. Only CaptureParentDictionaryForm and CancelClose read sender or e.
    ''' </summary>
    Public Shared Sub OnGlAccountMaintenanceClose(ByVal sender As Object, ByVal e As EventArgs)
        ' The skip flag is one-shot. It is cleared as it is read, so only this one close is
        ' skipped, and GlAccountMaintenanceCompanion and GlAccountMaintenanceCompanionOpen keep their current values.
        If DictionaryAddIn.SkipGlAccountMaintenanceClose Then DictionaryAddIn.SkipGlAccountMaintenanceClose = False : Return
        ' In a single-line If, every statement after the colon belongs to the Then part, so the
        ' reference is cleared only when a companion existed. Close runs before the reference is
        ' dropped, so if Close throws, the field keeps the form and the Open flag below is not
        ' reset. CType requires the stored object to be a Form, or the cast throws.
        If DictionaryAddIn.GlAccountMaintenanceCompanion IsNot Nothing Then CType(DictionaryAddIn.GlAccountMaintenanceCompanion, Form).Close() : DictionaryAddIn.GlAccountMaintenanceCompanion = Nothing
        ' This line is outside the If, so the flag is reset even when no companion was stored, and
        ' it stays False after a close whose companion was already cleared.
        DictionaryAddIn.GlAccountMaintenanceCompanionOpen = False
    End Sub

    Public Shared Sub OnGlSegmentMaintenanceClose(ByVal sender As Object, ByVal e As EventArgs)
        ' The segment maintenance handler uses the same sequence with its own flag, companion and
        ' Open flag. Each handler below touches only its own trio, so skipping one window's close
        ' never changes another window's state.
        If DictionaryAddIn.SkipGlSegmentMaintenanceClose Then DictionaryAddIn.SkipGlSegmentMaintenanceClose = False : Return
        If DictionaryAddIn.GlSegmentMaintenanceCompanion IsNot Nothing Then CType(DictionaryAddIn.GlSegmentMaintenanceCompanion, Form).Close() : DictionaryAddIn.GlSegmentMaintenanceCompanion = Nothing
        DictionaryAddIn.GlSegmentMaintenanceCompanionOpen = False
    End Sub

    Public Shared Sub OnGlTransactionEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipGlTransactionEntryClose Then DictionaryAddIn.SkipGlTransactionEntryClose = False : Return
        If DictionaryAddIn.GlTransactionEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.GlTransactionEntryCompanion, Form).Close() : DictionaryAddIn.GlTransactionEntryCompanion = Nothing
        DictionaryAddIn.GlTransactionEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnGlBusinessFormEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipGlBusinessFormEntryClose Then DictionaryAddIn.SkipGlBusinessFormEntryClose = False : Return
        If DictionaryAddIn.GlBusinessFormEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.GlBusinessFormEntryCompanion, Form).Close() : DictionaryAddIn.GlBusinessFormEntryCompanion = Nothing
        DictionaryAddIn.GlBusinessFormEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The names differ here (SuppressClose05, Window05, Window05Open), but the skip, close, clear
    ''' and reset order is the same as in the other handlers.
    ''' </summary>
    Public Shared Sub CloseFormHandler05(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose05 Then DictionaryAddIn.SuppressClose05 = False : Return
        If DictionaryAddIn.Window05 IsNot Nothing Then CType(DictionaryAddIn.Window05, Form).Close() : DictionaryAddIn.Window05 = Nothing
        DictionaryAddIn.Window05Open = False
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one resets the Open flag only inside the If. When FirstGrid
    ''' is already Nothing, FirstGridOpen keeps whatever value it had.
    ''' </summary>
    Public Shared Sub CloseTimerWindowHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' The skip flag read here is SkipRmSalesInquiryClose, while the companion is FirstGrid, so
        ' renaming either one means updating the other here too.
        If DictionaryAddIn.SkipRmSalesInquiryClose Then DictionaryAddIn.SkipRmSalesInquiryClose = False : Return
        If DictionaryAddIn.FirstGrid IsNot Nothing Then
            ' The timer is disabled before Close, so no further tmrWindows tick reaches a form
            ' that is closing and whose field is about to become Nothing.
            DictionaryAddIn.FirstGrid.tmrWindows.Enabled = False
            CType(DictionaryAddIn.FirstGrid, Form).Close() : DictionaryAddIn.FirstGrid = Nothing
            DictionaryAddIn.FirstGridOpen = False
        End If
    End Sub

    Public Shared Sub OnCmTransactionEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipCmTransactionEntryClose Then DictionaryAddIn.SkipCmTransactionEntryClose = False : Return
        If DictionaryAddIn.CmTransactionEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.CmTransactionEntryCompanion, Form).Close() : DictionaryAddIn.CmTransactionEntryCompanion = Nothing
        DictionaryAddIn.CmTransactionEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnGlJournalEntryInquiryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipGlJournalEntryInquiryClose Then DictionaryAddIn.SkipGlJournalEntryInquiryClose = False : Return
        If DictionaryAddIn.GlJournalEntryInquiryCompanion IsNot Nothing Then CType(DictionaryAddIn.GlJournalEntryInquiryCompanion, Form).Close() : DictionaryAddIn.GlJournalEntryInquiryCompanion = Nothing
        DictionaryAddIn.GlJournalEntryInquiryCompanionOpen = False
    End Sub

    Public Shared Sub OnGlZoomHistoryTransactionsClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipGlZoomHistoryTransactionsClose Then DictionaryAddIn.SkipGlZoomHistoryTransactionsClose = False : Return
        If DictionaryAddIn.GlZoomHistoryTransactionsCompanion IsNot Nothing Then CType(DictionaryAddIn.GlZoomHistoryTransactionsCompanion, Form).Close() : DictionaryAddIn.GlZoomHistoryTransactionsCompanion = Nothing
        DictionaryAddIn.GlZoomHistoryTransactionsCompanionOpen = False
    End Sub

    Public Shared Sub OnRmCustomerMaintenanceClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipRmCustomerMaintenanceClose Then DictionaryAddIn.SkipRmCustomerMaintenanceClose = False : Return
        If DictionaryAddIn.RmCustomerMaintenanceCompanion IsNot Nothing Then CType(DictionaryAddIn.RmCustomerMaintenanceCompanion, Form).Close() : DictionaryAddIn.RmCustomerMaintenanceCompanion = Nothing
        DictionaryAddIn.RmCustomerMaintenanceCompanionOpen = False
    End Sub

    Public Shared Sub OnRmCustomerInquiryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipRmCustomerInquiryClose Then DictionaryAddIn.SkipRmCustomerInquiryClose = False : Return
        If DictionaryAddIn.RmCustomerInquiryCompanion IsNot Nothing Then CType(DictionaryAddIn.RmCustomerInquiryCompanion, Form).Close() : DictionaryAddIn.RmCustomerInquiryCompanion = Nothing
        DictionaryAddIn.RmCustomerInquiryCompanionOpen = False
    End Sub

    Public Shared Sub OnRmCustomerAddressClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipRmCustomerAddressClose Then DictionaryAddIn.SkipRmCustomerAddressClose = False : Return
        If DictionaryAddIn.RmCustomerAddressCompanion IsNot Nothing Then CType(DictionaryAddIn.RmCustomerAddressCompanion, Form).Close() : DictionaryAddIn.RmCustomerAddressCompanion = Nothing
        DictionaryAddIn.RmCustomerAddressCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The companion for this window is held in SecondGrid and tracked by SecondGridOpen rather
    ''' than by a Companion-named field.
    ''' </summary>
    Public Shared Sub OnSopCustomerItemMntClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipSopCustomerItemMntClose Then DictionaryAddIn.SkipSopCustomerItemMntClose = False : Return
        If DictionaryAddIn.SecondGrid IsNot Nothing Then CType(DictionaryAddIn.SecondGrid, Form).Close() : DictionaryAddIn.SecondGrid = Nothing
        DictionaryAddIn.SecondGridOpen = False
    End Sub

    Public Shared Sub OnSopProspectMaintenanceClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipSopProspectMaintenanceClose Then DictionaryAddIn.SkipSopProspectMaintenanceClose = False : Return
        If DictionaryAddIn.SopProspectMaintenanceCompanion IsNot Nothing Then CType(DictionaryAddIn.SopProspectMaintenanceCompanion, Form).Close() : DictionaryAddIn.SopProspectMaintenanceCompanion = Nothing
        DictionaryAddIn.SopProspectMaintenanceCompanionOpen = False
    End Sub

    Public Shared Sub OnRmSalespersonClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipRmSalespersonClose Then DictionaryAddIn.SkipRmSalespersonClose = False : Return
        If DictionaryAddIn.RmSalespersonCompanion IsNot Nothing Then CType(DictionaryAddIn.RmSalespersonCompanion, Form).Close() : DictionaryAddIn.RmSalespersonCompanion = Nothing
        DictionaryAddIn.RmSalespersonCompanionOpen = False
    End Sub

    Public Shared Sub OnRmSalesTerritoryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipRmSalesTerritoryClose Then DictionaryAddIn.SkipRmSalesTerritoryClose = False : Return
        If DictionaryAddIn.RmSalesTerritoryCompanion IsNot Nothing Then CType(DictionaryAddIn.RmSalesTerritoryCompanion, Form).Close() : DictionaryAddIn.RmSalesTerritoryCompanion = Nothing
        DictionaryAddIn.RmSalesTerritoryCompanionOpen = False
    End Sub

    Public Shared Sub OnSopLotEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipSopLotEntryClose Then DictionaryAddIn.SkipSopLotEntryClose = False : Return
        If DictionaryAddIn.SopLotEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.SopLotEntryCompanion, Form).Close() : DictionaryAddIn.SopLotEntryCompanion = Nothing
        DictionaryAddIn.SopLotEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnSopSerialEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipSopSerialEntryClose Then DictionaryAddIn.SkipSopSerialEntryClose = False : Return
        If DictionaryAddIn.SopSerialEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.SopSerialEntryCompanion, Form).Close() : DictionaryAddIn.SopSerialEntryCompanion = Nothing
        DictionaryAddIn.SopSerialEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnSopInquiryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipSopInquiryClose Then DictionaryAddIn.SkipSopInquiryClose = False : Return
        If DictionaryAddIn.SopInquiryCompanion IsNot Nothing Then CType(DictionaryAddIn.SopInquiryCompanion, Form).Close() : DictionaryAddIn.SopInquiryCompanion = Nothing
        DictionaryAddIn.SopInquiryCompanionOpen = False
    End Sub

    Public Shared Sub OnRmSalesEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipRmSalesEntryClose Then DictionaryAddIn.SkipRmSalesEntryClose = False : Return
        If DictionaryAddIn.RmSalesEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.RmSalesEntryCompanion, Form).Close() : DictionaryAddIn.RmSalesEntryCompanion = Nothing
        DictionaryAddIn.RmSalesEntryCompanionOpen = False
    End Sub

    Public Shared Sub OnSvcTransferEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipSvcTransferEntryClose Then DictionaryAddIn.SkipSvcTransferEntryClose = False : Return
        If DictionaryAddIn.SvcTransferEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.SvcTransferEntryCompanion, Form).Close() : DictionaryAddIn.SvcTransferEntryCompanion = Nothing
        DictionaryAddIn.SvcTransferEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' This only arms the flag. The next CloseWindowAndResetPending call clears it and returns
    ''' early, so one close leaves SixthGrid open. Calling this twice before a close still skips
    ''' just one close, because the flag is a Boolean, not a count.
    ''' </summary>
    Public Shared Sub SuppressNextClose(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.SkipSopEntryClose = True
    End Sub

    ''' <summary>
    ''' The parent form is captured once, and later calls leave the first captured value unchanged.
    ''' </summary>
    Public Shared Sub CaptureParentDictionaryForm(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If DictionaryAddIn.ParentDictionaryForm Is Nothing Then
                ' sender is cast to Window, read as a DictionaryElement for its Parent, and that
                ' parent is cast to DictionaryForm. If sender is not a Window, TryCast yields
                ' Nothing and reading Parent throws. The exception is caught, ParentDictionaryForm
                ' stays Nothing, and the next call tries again.
                DictionaryAddIn.ParentDictionaryForm = CType(CObj(CType(TryCast(sender, Window), DictionaryElement).Parent), DictionaryForm)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The CancelEventArgs parameter means this handler must be attached to a cancellable closing
    ''' event, not to a plain close notification.
    ''' </summary>
    Public Shared Sub CancelClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' ParentDictionaryForm holds whatever CaptureParentDictionaryForm stored. If no capture
        ' has succeeded yet, Nothing is passed to IsSopEntryForm.
        Dim success As Boolean = DictionaryAddIn.IsSopEntryForm(DictionaryAddIn.ParentDictionaryForm)
        ' The close goes ahead when IsSopEntryForm allows it and is cancelled when it returns
        ' False, as HandleFormClosing does with the procedure's answer.
        e.Cancel = Not success
    End Sub

    Public Shared Sub CloseWindowAndResetPending(ByVal sender As Object, ByVal e As EventArgs)
        ' CloseElasticWindow runs before the skip check, so it is called on every close, including
        ' the one that SuppressNextClose asked to skip. It also receives SixthGrid while the field
        ' still holds the form, because the field is cleared only further down.
        CloseElasticWindow(DictionaryAddIn.MessageKey42, DictionaryAddIn.SixthGrid)
        ' This consumes the flag armed by SuppressNextClose. On that early return, SixthGrid and
        ' SixthGridOpen keep their current values.
        If DictionaryAddIn.SkipSopEntryClose Then DictionaryAddIn.SkipSopEntryClose = False : Return
        If DictionaryAddIn.SixthGrid IsNot Nothing Then CType(DictionaryAddIn.SixthGrid, Form).Close() : DictionaryAddIn.SixthGrid = Nothing
        DictionaryAddIn.SixthGridOpen = False
    End Sub

    Public Shared Sub OnPmVendorInquiryClose(ByVal sender As Object, ByVal e As EventArgs)
        ' As in CloseWindowAndResetPending, CloseElasticWindow gets the companion before the skip
        ' test and before the field is set to Nothing. It therefore sees the live companion even
        ' on a close whose remaining teardown is skipped.
        CloseElasticWindow(DictionaryAddIn.WindowKey26, DictionaryAddIn.PmVendorInquiryCompanion)
        If DictionaryAddIn.SkipPmVendorInquiryClose Then DictionaryAddIn.SkipPmVendorInquiryClose = False : Return
        If DictionaryAddIn.PmVendorInquiryCompanion IsNot Nothing Then CType(DictionaryAddIn.PmVendorInquiryCompanion, Form).Close() : DictionaryAddIn.PmVendorInquiryCompanion = Nothing
        DictionaryAddIn.PmVendorInquiryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The vendor address handler has no CloseElasticWindow step, unlike the vendor inquiry handler
    ''' above it. Its close only runs the plain skip, close, clear and reset sequence.
    ''' </summary>
    Public Shared Sub OnPmVendorAddressClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipPmVendorAddressClose Then DictionaryAddIn.SkipPmVendorAddressClose = False : Return
        If DictionaryAddIn.PmVendorAddressCompanion IsNot Nothing Then CType(DictionaryAddIn.PmVendorAddressCompanion, Form).Close() : DictionaryAddIn.PmVendorAddressCompanion = Nothing
        DictionaryAddIn.PmVendorAddressCompanionOpen = False
    End Sub

    ''' <summary>
    ''' This handler pairs MessageKey43 with Window28 for CloseElasticWindow and uses
    ''' SuppressClose28 as its one-shot skip flag. The elastic-window call comes first here too, so
    ''' it also runs on a skipped close.
    ''' </summary>
    Public Shared Sub CloseFormHandler28(ByVal sender As Object, ByVal e As EventArgs)
        CloseElasticWindow(DictionaryAddIn.MessageKey43, DictionaryAddIn.Window28)
        If DictionaryAddIn.SuppressClose28 Then DictionaryAddIn.SuppressClose28 = False : Return
        If DictionaryAddIn.Window28 IsNot Nothing Then CType(DictionaryAddIn.Window28, Form).Close() : DictionaryAddIn.Window28 = Nothing
        DictionaryAddIn.Window28Open = False
    End Sub

    ''' <summary>
    ''' The payables transaction entry companion follows the standard sequence. Its distribution
    ''' window has a separate companion below, and closing one does not close the other.
    ''' </summary>
    Public Shared Sub OnPmTransactionEntryClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipPmTransactionEntryClose Then DictionaryAddIn.SkipPmTransactionEntryClose = False : Return
        If DictionaryAddIn.PmTransactionEntryCompanion IsNot Nothing Then CType(DictionaryAddIn.PmTransactionEntryCompanion, Form).Close() : DictionaryAddIn.PmTransactionEntryCompanion = Nothing
        DictionaryAddIn.PmTransactionEntryCompanionOpen = False
    End Sub

    ''' <summary>
    ''' The distribution companion is held in ThirdGrid and tracked by ThirdGridOpen.
    ''' SkipPmTransactionEntryDistributionClose is cleared on the close it skips, just like the
    ''' other skip flags.
    ''' </summary>
    Public Shared Sub OnPmTransactionEntryDistributionClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipPmTransactionEntryDistributionClose Then DictionaryAddIn.SkipPmTransactionEntryDistributionClose = False : Return
        If DictionaryAddIn.ThirdGrid IsNot Nothing Then CType(DictionaryAddIn.ThirdGrid, Form).Close() : DictionaryAddIn.ThirdGrid = Nothing
        DictionaryAddIn.ThirdGridOpen = False
    End Sub

    ''' <summary>
    ''' The distribution zoom companion is held in FourthGrid and tracked by FourthGridOpen. Its
    ''' Open flag is reset even when FourthGrid was already Nothing.
    ''' </summary>
    Public Shared Sub OnPmDistributionZoomClose(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SkipPmDistributionZoomClose Then DictionaryAddIn.SkipPmDistributionZoomClose = False : Return
        If DictionaryAddIn.FourthGrid IsNot Nothing Then CType(DictionaryAddIn.FourthGrid, Form).Close() : DictionaryAddIn.FourthGrid = Nothing
        DictionaryAddIn.FourthGridOpen = False
    End Sub

End Class

End Namespace
