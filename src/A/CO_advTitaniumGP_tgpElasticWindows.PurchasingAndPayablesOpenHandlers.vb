' Handles the open events of several purchasing, payables and sales windows, with one shared
' handler per window. Most handlers first store the opened window's parent DictionaryForm in a
' matching shared field of CO_advTitaniumGP_TitaniumGP. Each handler then asks CO_tgpCheckConfig
' about its window name for the current user. Only when that result equals CO_trLocked and
' CO_IsWindowExtended reports the window's extension form as extended does it call
' CO_DelayExtendWindow with the same name and form. The stored forms are the only state written
' here, and nothing in these handlers reads them back.
Imports System.Data.Services.Client
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports System.Windows.Forms
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
#Region "Apply Sales Document"
    ''' <summary>
    ''' Open handler for the Apply Sales Document window. The sender is cast to a Dexterity Window,
    ''' and that window's Parent form is kept in CO_TGPRMCashApply_Sender.
    ''' </summary>
    Public Shared Sub CO_tnApplySalesDoc_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            ' If sender is not a Window, TryCast yields Nothing and reading Parent throws. The
            ' empty Catch swallows that, so the shared field keeps whatever form it held before,
            ' and the config check below still runs.
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPRMCashApply_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        ' VB's And does not short-circuit, so CO_IsWindowExtended is called even when the config
        ' result is not CO_trLocked, and both conditions must hold to reach the extend call. The
        ' user id global is passed as text, followed by an empty string and two False flags.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply, CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument)
        End If
    End Sub
#End Region

#Region "EditPayablesCheckBatch"
    ''' <summary>
    ''' Same pattern as the Apply Sales Document handler, keyed to the Edit Payables Check Batch
    ''' window name and its extension form. The parent form goes to
    ''' CO_TGPEditPayablesCheckBatch_Sender.
    ''' </summary>
    Public Shared Sub CO_tnEditPayablesCheckBatch_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            ' A failed cast or a missing parent lands in the empty Catch, leaving the previously
            ' stored batch form in place.
            CO_advTitaniumGP_TitaniumGP.CO_TGPEditPayablesCheckBatch_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEditPayablesCheckBatch) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch, CO_advTitaniumGP_TitaniumGP.CO_fExtEditPayablesCheckBatch)
        End If

    End Sub
#End Region

    Public Shared Sub CO_tnPayables_PullFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim trID As Integer
        trID = ConstantsSopTransactionEntry.tkTbInternalControl
    End Sub
#Region "Payables Transaction Inquiry"
    ''' <summary>
    ''' Open handler for Payables Transaction Inquiry. It stores the parent form in
    ''' CO_TGPPayablesTransactionInq_Sender and checks the window name CO_sWNPayablesTransactionInq
    ''' against extension form CO_fExtPayInq.
    ''' </summary>
    Public Shared Sub CO_tnPayInq_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPPayablesTransactionInq_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try

        Dim sTitle As String = ""
        ' The same name and form pair is used in the check and in the extend call, so this window
        ' is only extended with its own form.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPayInq) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq, CO_advTitaniumGP_TitaniumGP.CO_fExtPayInq)
        End If
    End Sub
#End Region

#Region "Purchase Order Entry"
    ''' <summary>
    ''' Here the parameters are named e (the sender object) and g (the event arguments), unlike the
    ''' other handlers, so e is the value cast to Window.
    ''' </summary>
    Public Shared Sub CO_tnPOEntry_OpenElastic(ByVal e As Object, ByVal g As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(e, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPPurchaseOrderEntry_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        ' Purchase Order Entry pairs CO_sWNPurchaseOrderEntry with CO_fExtPOEntry; changing one
        ' without the other would check one window but extend with another form.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry)
        End If
    End Sub
#End Region

#Region "Sales Prospect"
    ''' <summary>
    ''' Open handler for Sales Prospect Maintenance. It stores the parent form in
    ''' CO_TGPSalesProspectMaintenance_Sender and then runs the usual locked-and-extended check.
    ''' </summary>
    Public Shared Sub CO_tnProspects_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPSalesProspectMaintenance_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtProspects) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtProspects)
        End If


    End Sub
#End Region

#Region "Receivings Transaction Entry"
    ''' <summary>
    ''' Open handler for Receivings Transaction Entry, storing its parent form in
    ''' CO_TGPReceivingsTransactionEntry_Sender and using CO_fExtRecTran as the extension form.
    ''' </summary>
    Public Shared Sub CO_tnReceivings_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPReceivingsTransactionEntry_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran)
        End If
    End Sub
#End Region

#Region "Receivings Transaction Entry Serial"
    ''' <summary>
    ''' Serial entry for receivings has its own sender field and extension form, separate from the
    ''' lot handler below. Opening one therefore never overwrites the other's stored form.
    ''' </summary>
    Public Shared Sub CO_tnPOPSerialWindow_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPRecSerialTransactionEntry_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        ' Extension is decided per window, so the serial window may be extended while Receivings
        ' Transaction Entry is not, or the other way round.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial)
        End If
    End Sub
#End Region
#Region "Receivings Transaction Entry LOT"
    ''' <summary>
    ''' Lot entry for receivings stores its parent form in CO_TGPRecLotTransactionEntry_Sender and
    ''' checks against CO_fExtRecLot, independent of the serial window.
    ''' </summary>
    Public Shared Sub CO_tnPOPLotWindow_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPRecLotTransactionEntry_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNRecLotTransactionEntry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNRecLotTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot)
        End If
    End Sub
#End Region

#Region "PO Inquiry Serial/Lot"
    ''' <summary>
    ''' Unlike the other handlers, this one neither reads sender nor stores a form. It goes straight
    ''' to the locked-and-extended check for the PO inquiry serial/lot window.
    ''' </summary>
    Public Shared Sub CO_tnPOInquirySerialLotWindow_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sTitle As String = ""
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNPOInquirySerialLot, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquirySerialLot) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPOInquirySerialLot, CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquirySerialLot)
        End If
    End Sub
#End Region

#Region "POP Distribution Entry"
    ''' <summary>
    ''' Open handler for POP Distribution Entry. It stores the parent form in
    ''' CO_TGPPOPDistributionsEntry_Sender and pairs CO_sWNPOPDistributionEntry with
    ''' CO_fExtPOPDistEntry.
    ''' </summary>
    Public Shared Sub CO_tnPOPDistributionEntry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPPOPDistributionsEntry_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        ' When the config result is anything other than CO_trLocked, the handler returns without
        ' touching the window beyond the stored form.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNPOPDistributionEntry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPOPDistributionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry)
        End If
    End Sub
#End Region

#Region "Purchases - POP Invoices"
    ''' <summary>
    ''' Open handler for POP invoices. It stores the parent form in CO_TGPPOPInvoices_Sender, and
    ''' its extension form is CO_fExtPOPInvoice.
    ''' </summary>
    Public Shared Sub CO_tnPOPInvoices_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPPOPInvoices_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices, CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice)
        End If
    End Sub
#End Region
#Region "tnSalesPerson"
    ''' <summary>
    ''' Open handler for Salesperson Maintenance. It stores the parent form in
    ''' CO_TGPSalespersonMaintenance_Sender and uses CO_fExtSalesPrs as the extension form.
    ''' </summary>
    Public Shared Sub CO_tnSalesPerson_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fWindow As Window
        Try
            fWindow = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPSalespersonMaintenance_Sender = CType(CType(fWindow, Microsoft.Dexterity.Bridge.DictionaryElement).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception

        End Try

        Dim sTitle As String = ""
        ' As in every handler that stores a form, a failed cast earlier does not stop this check,
        ' so extension can still be scheduled even though the stored form was not refreshed.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sTitle, CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_trLocked And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs) = True Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs)
        End If
    End Sub
#End Region


End Class
End Namespace
