' Closes the companion forms kept in shared fields of CO_advTitaniumGP_TitaniumGP, with one
' handler per host window, each taking (Object, EventArgs) so it can be attached to an event. Most
' handlers first read a per-window cancel flag. If the flag is nonzero, they only reset it to 0
' and leave the companion form open, so one set flag suppresses exactly one close. Otherwise they
' call Close on the stored form, clear the shared reference and reset the matching "extended" flag
' to 0. Four closing handlers have no cancel flag, and the sales entry handler also calls
' CO_RestoreWindow before its check. Every handler reports a failure through CO_ErrorOnForm and
' then rethrows it.
Imports Dynamics
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports System.Web.Services
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels
Namespace A
#Region " Elastic Windows"

    Partial Public Class CO_advTitaniumGP_tgpElasticWindows

        ''' <summary>
        ''' Tears down the apply-sales-document companion form unless a one-shot cancel request is
        ''' pending. For example, with CO_CancelWindowClose_ApplySalesDoc = 1 the first call only
        ''' sets it back to 0. A second call then closes the form and clears the extended flag.
        ''' </summary>
        Public Shared Sub CO_CloseApplySalesDocExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' The flag is tested for truth, so any nonzero value counts as a cancel request,
                ' not just 1.
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ApplySalesDoc Then
                    ' Consuming the request here makes it apply to this one close only. If it were
                    ' not reset, every later close would be skipped and the form would never be
                    ' released.
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ApplySalesDoc = 0
                Else
                    ' The null check lets the handler run when no companion form was ever created
                    ' or it was already torn down. The state flag below is still reset in that
                    ' case.
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument Is Nothing Then
                        ' Close must run before the reference is cleared. Clearing it first would
                        ' leave the form open with nothing left to reach it.
                        CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument.Close()
                        ' Clearing the shared field makes the next open see an empty slot rather
                        ' than a closed form object.
                        CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument = Nothing
                    End If
                    ' This reset sits outside the null check, so the window is marked not extended
                    ' even when no form was stored. If Close throws, this line is skipped and the
                    ' flag keeps its old value.
                    CO_advTitaniumGP_TitaniumGP.CO_IsApplySalesDocExtended = 0
                End If
            Catch ex As Exception
                ' The exception goes to CO_ErrorOnForm along with the original sender and event
                ' arguments before it leaves the handler.
                CO_ErrorOnForm(ex, sender, e)
                ' A bare Throw rethrows the same exception with its stack trace kept, so the
                ' caller still sees the failure after it has been reported.
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Same one-shot cancel, close and reset sequence, applied to CO_fExtInTransit and
        ''' CO_IsInTransitExtended.
        ''' </summary>
        Public Shared Sub CO_CloseInTransitExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' A pending cancel for the in-transit window leaves CO_fExtInTransit open and
                ' CO_IsInTransitExtended unchanged.
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InTransitEntry Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InTransitEntry = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit = Nothing
                    End If
                    ' Reached only when no cancel was pending. It runs whether or not a form was
                    ' stored.
                    CO_advTitaniumGP_TitaniumGP.CO_IsInTransitExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Withdraws a pending cancel request for the sales entry window without closing anything.
        ''' After this call, the next CO_CloseSOPEntryExtensionWindow goes ahead and closes the
        ''' companion form.
        ''' </summary>
        Public Shared Sub CO_tnSOPEntry_CancelClose(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' Setting 0 unconditionally is harmless when no request was pending, so repeated
                ' calls give the same result.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPEntry = 0
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Sales entry variant of the close sequence. It is the only handler here that does extra
        ''' work before the cancel check.
        ''' </summary>
        Public Shared Sub CO_CloseSOPEntryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' CO_RestoreWindow receives the host window and the companion form and runs before
                ' the flag test, so it is called on both the cancelled and the closing path. It
                ' also runs while CO_fExtSOPEntry is still set, because the reference is cleared
                ' only further down.
                CO_RestoreWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)

                ' This flag can also be cleared from outside by CO_tnSOPEntry_CancelClose.
                ' Whichever of the two runs first consumes the request.
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPEntry Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPEntry = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry = Nothing
                    End If
                    ' Reset only when the close actually went ahead. A cancelled close leaves the
                    ' window marked extended.
                    CO_advTitaniumGP_TitaniumGP.CO_IsSalesTransactionEntryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Serial-entry variant: a pending cancel is consumed, otherwise CO_fExtSOPSerial is closed
        ''' and released and CO_IsSalesSerialEntryExtended is reset.
        ''' </summary>
        Public Shared Sub CO_CloseSOPSerialExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPSerial Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPSerial = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtSOPSerial Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPSerial.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPSerial = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsSalesSerialEntryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Inquiry variant of the same one-shot cancel pattern, covering CO_fExtSOPInquiry and
        ''' CO_IsSalesTransactionInquiryExtended.
        ''' </summary>
        Public Shared Sub CO_CloseSOPInquiryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPInquiry Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPInquiry = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsSalesTransactionInquiryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Vendor variant. A pending CO_CancelWindowClose_Vendor keeps CO_fExtVendor alive for
        ''' exactly one close attempt.
        ''' </summary>
        Public Shared Sub CO_CloseVendorExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Vendor Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Vendor = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtVendor Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtVendor.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtVendor = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsVendorMaintenanceExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Vendor address variant. Its cancel flag, form field and extended flag are separate from
        ''' the vendor handler above, so each window is torn down on its own.
        ''' </summary>
        Public Shared Sub CO_CloseVendAddrExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendAddr Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendAddr = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsVendorAddressMaintenanceExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' The parameters are named e and g here. They play the sender and event-argument roles and
        ''' are passed on to CO_ErrorOnForm in that order.
        ''' </summary>
        Public Shared Sub CO_ClosePOEntryExtensionWindow(ByVal e As Object, ByVal g As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POEntry Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POEntry = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPurchaseOrderEntryExtended = 0
                End If
            Catch ex As Exception
                ' Argument order matches the other handlers: the object parameter first, then the
                ' EventArgs.
                CO_ErrorOnForm(ex, e, g)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Inquiry variant guarding CO_fExtPOInquiry with CO_CancelWindowClose_POInquiry.
        ''' </summary>
        Public Shared Sub CO_ClosePOInquiryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POInquiry Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POInquiry = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquiry Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquiry.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquiry = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPOInquiryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Receivings variant. The form lives in CO_fExtRecTran and the state in
        ''' CO_IsReceivingsTransactionEntryExtended.
        ''' </summary>
        Public Shared Sub CO_CloseReceivingsExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Receivings Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Receivings = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsReceivingsTransactionEntryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Distribution-entry variant of the same pattern. A pending cancel leaves both
        ''' CO_fExtPOPDistEntry and its extended flag as they were.
        ''' </summary>
        Public Shared Sub CO_ClosePOPDistributionEntryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POPDistributionEntry Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POPDistributionEntry = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPOPDistributionEntryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Invoice variant. It follows the same order: consume the cancel, otherwise close, clear
        ''' the reference and reset the flag.
        ''' </summary>
        Public Shared Sub CO_ClosePOPInvoiceExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POPInvoice Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POPInvoice = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPOPInvoiceExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Serial variant for receivings, using CO_fExtRecSerial and
        ''' CO_IsRecSerialTransactionEntryExtended.
        ''' </summary>
        Public Shared Sub CO_CloseRecSerialExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_RecSerial Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_RecSerial = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsRecSerialTransactionEntryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Lot variant for receivings. It is independent of the serial handler, so closing one
        ''' leaves the other's form and flags untouched.
        ''' </summary>
        Public Shared Sub CO_CloseRecLotExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_RecLot Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_RecLot = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsRecLotTransactionEntryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Serial/lot inquiry variant, honouring a single pending
        ''' CO_CancelWindowClose_POInquirySerialLot request before it closes
        ''' CO_fExtPOInquirySerialLot.
        ''' </summary>
        Public Shared Sub CO_ClosePOInquirySerialLotExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POInquirySerialLot Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_POInquirySerialLot = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquirySerialLot Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquirySerialLot.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquirySerialLot = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPOInquirySerialLotExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Payables entry variant. Its cancel flag is CO_CancelWindowClose_PayablesEntry, which is
        ''' named differently from the form field CO_fExtPayables.
        ''' </summary>
        Public Shared Sub CO_ClosePayablesExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PayablesEntry Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PayablesEntry = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPayables Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPayables.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPayables = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPayablesTransactionEntryExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' No cancel flag is consulted here, so every call closes and releases the distribution
        ''' form if one exists.
        ''' </summary>
        Public Shared Sub CO_ClosePayablesDistExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' With no cancel check in front, this null test is the only guard. A repeated call
                ' simply finds Nothing and only resets the flag.
                If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist Is Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist = Nothing
                End If
                ' Always reached unless Close throws, so the window is marked not extended after
                ' every successful call.
                CO_advTitaniumGP_TitaniumGP.CO_IsPayablesTransactionEntryDistExtended = 0
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Unconditional close for the check-batch companion form, with no cancel flag. Calling it
        ''' when the field is already Nothing only resets CO_IsEditPayablesCheckBatchExtended.
        ''' </summary>
        Public Shared Sub CO_CloseEditPayablesCheckBatchWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If Not CO_advTitaniumGP_TitaniumGP.CO_fExtEditPayablesCheckBatch Is Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEditPayablesCheckBatch.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEditPayablesCheckBatch = Nothing
                End If
                CO_advTitaniumGP_TitaniumGP.CO_IsEditPayablesCheckBatchExtended = 0
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Unconditional close for the open-transactions void form. It has no cancel flag, so
        ''' nothing can keep CO_fExtVoidOpenTransactions alive past this call.
        ''' </summary>
        Public Shared Sub CO_ClosePMVoidOpenExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If Not CO_advTitaniumGP_TitaniumGP.CO_fExtVoidOpenTransactions Is Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtVoidOpenTransactions.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtVoidOpenTransactions = Nothing
                End If
                CO_advTitaniumGP_TitaniumGP.CO_IsVoidOpenTransactionsExtended = 0
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Unconditional close for the history void form. It mirrors the open-transactions handler
        ''' but uses its own field and flag, so the two never affect each other.
        ''' </summary>
        Public Shared Sub CO_ClosePMVoidHistoricExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If Not CO_advTitaniumGP_TitaniumGP.CO_fExtVoidHistoryTransactions Is Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtVoidHistoryTransactions.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtVoidHistoryTransactions = Nothing
                End If
                CO_advTitaniumGP_TitaniumGP.CO_IsVoidHistoricTransactionsExtended = 0
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Payables inquiry variant, using the one-shot CO_CancelWindowClose_PayablesInq request
        ''' before it releases CO_fExtPayInq.
        ''' </summary>
        Public Shared Sub CO_ClosePayablesInqExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PayablesInq Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PayablesInq = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtPayInq Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPayInq.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPayInq = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPayablesTransactionInqExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Item variant of the cancel, close and reset sequence, covering CO_fExtItem.
        ''' </summary>
        Public Shared Sub CO_CloseItemExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Item Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Item = 0
                Else
                    If Not CO_advTitaniumGP_TitaniumGP.CO_fExtItem Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtItem.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtItem = Nothing
                    End If
                    ' After this reset, CO_IsItemMaintenanceExtended reads 0 and CO_fExtItem is
                    ' Nothing, unless a cancel was pending or Close threw.
                    CO_advTitaniumGP_TitaniumGP.CO_IsItemMaintenanceExtended = 0
                End If
            Catch ex As Exception
                CO_ErrorOnForm(ex, sender, e)
                Throw
            End Try
        End Sub

    End Class
#End Region
End Namespace
