' Handlers run when specific Dynamics GP windows open, and each one may extend its window. Most of
' them first store the window's parent form in a shared static _Sender field on
' CO_advTitaniumGP_TitaniumGP, where other code can read it later. Every handler then calls
' CO_tgpCheckConfig with the window's name, the current user id and its enable and GP values. Only
' when that call returns "<WinEnable>" and CO_IsWindowExtended reports the window's extension flag
' as True does the handler call CO_DelayExtendWindow. The sender is captured before the check, so
' it is stored even when the extension is skipped.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace VelveTia
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

  ''' <summary>
  ''' Handler for the bin-to-bin lots inquiry. Unlike most handlers here, it captures no sender form
  ''' and goes straight to the configuration check.
  ''' </summary>
  Public Shared Sub CO_IvBinToBinLotsInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim sStartingObjects As String = "<StartingObjects>"
    ' VB's And does not short-circuit, so CO_IsWindowExtended runs even when the config result is
    ' not "<WinEnable>". The config check here uses the CO_sWNIvBinToBinLot name and its Enable
    ' and GP values, while the extension call below uses the inquiry window name.
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLot, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNIvBinToBinLotEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNIvBinToBinLotGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLotInquiry) = True Then
      ' The window name and its extension flag are passed to CO_DelayExtendWindow rather than
      ' applied inline.
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLotInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLotInquiry)
    End If
  End Sub

  ''' <summary>
  ''' Same flow as the lots inquiry handler, but the config check and the delayed extension here
  ''' both use the serial inquiry window name.
  ''' </summary>
  Public Shared Sub CO_IvBinToBinSerialsInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim sStartingObjects As String = "<StartingObjects>"
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerialInquiry, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNIvBinToBinSerialInquiryEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNIvBinToBinSerialInquiryGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerialInquiry) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerialInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerialInquiry)
    End If
  End Sub

  ''' <summary>
  ''' Handler for site bin maintenance. It stores the owning form in CO_TGPSiteBinMaint_Sender, then
  ''' gates the extension on configuration and the CO_fExtSiteBinMaint flag.
  ''' </summary>
  Public Shared Sub CO_tnSiteBinMaint_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      ' TryCast yields Nothing when sender is not a Window. The win.Parent access then throws, and
      ' the empty Catch swallows it, so the shared field keeps whatever value it held before.
      Dim win As Window = TryCast(sender, Window)
      ' CType throws if the parent is not a DictionaryForm. The Catch absorbs that case too, so a
      ' failed capture never prevents the configuration check below.
      CO_advTitaniumGP_TitaniumGP.CO_TGPSiteBinMaint_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try

    ' Every handler starts its check from this same literal tag.
    Dim sStartingObjects As String = "<StartingObjects>"
    ' The arguments are the starting tag, the window name, the current user id as a string, an
    ' empty string, then the window's enable and GP values. The result must equal "<WinEnable>"
    ' exactly for the extension to proceed.
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNSiteBinMaintEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNSiteBinMaintGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint, CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint)
    End If
  End Sub

  ''' <summary>
  ''' Handler for item maintenance. It records the parent form in CO_TGPItemMaintenance_Sender and
  ''' then applies the same two-part gate, using CO_fExtItem.
  ''' </summary>
  Public Shared Sub CO_tnItem_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPItemMaintenance_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = "<StartingObjects>"
    ' The user id is read from Dynamics.Globals on every open, so the outcome can differ from one
    ' signed-in user to another.
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNItemMaintenanceEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNItemMaintenanceGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtItem) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtItem)
    End If
  End Sub

  ''' <summary>
  ''' Handler for item quantities. It follows the same capture-then-check sequence and stores the
  ''' form in CO_TGPItemQuantitiesMaintenance_Sender.
  ''' </summary>
  Public Shared Sub CO_tnItemQuantities_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPItemQuantitiesMaintenance_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = "<StartingObjects>"
    ' Both conditions must hold: the config result for the quantities window and the
    ' CO_fExtItemQuantities flag.
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNItemQuantitiesMaintenanceEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNItemQuantitiesMaintenanceGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities)
    End If
  End Sub

  ''' <summary>
  ''' Handler for item vendor maintenance. It stores the form in CO_TGPItemVendorMaintenance_Sender
  ''' and gates the extension on CO_fExtItemVendor.
  ''' </summary>
  Public Shared Sub CO_tnItemVendor_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPItemVendorMaintenance_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = "<StartingObjects>"
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNItemVendorMaintenanceEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNItemVendorMaintenanceGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor)
    End If
  End Sub

  ''' <summary>
  ''' Handler for the price sheet. The form goes into CO_TGPPriceSheet_Sender, while the
  ''' configuration and extension calls use the PriceSheetMnt names.
  ''' </summary>
  Public Shared Sub CO_tnPriceSheet_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPPriceSheet_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = "<StartingObjects>"
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNPriceSheetMntEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNPriceSheetMntGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt, CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet)
    End If
  End Sub

  ''' <summary>
  ''' Handler for the item price list. It stores the form in CO_TGPItemPriceList_Sender and checks
  ''' the CO_fExtPriceList flag.
  ''' </summary>
  Public Shared Sub CO_tnPriceList_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPItemPriceList_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = "<StartingObjects>"
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNItemPriceListEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNItemPriceListGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList, CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList)
    End If
  End Sub

  ''' <summary>
  ''' Handler for payables transaction entry. It stores the form in
  ''' CO_TGPPayablesTransactionEntry_Sender before the configuration check.
  ''' </summary>
  Public Shared Sub CO_tnPayables_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPPayablesTransactionEntry_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = "<StartingObjects>"
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNPayablesTransactionEntryEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNPayablesTransactionEntryGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPayables) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtPayables)
    End If
  End Sub

  ''' <summary>
  ''' Handler for payables distribution. It keeps its own sender field,
  ''' CO_TGPPayablesTransactionEntryDist_Sender, and its own flag, so it is configured independently
  ''' of the main payables entry window.
  ''' </summary>
  Public Shared Sub CO_tnPayablesDist_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPPayablesTransactionEntryDist_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = "<StartingObjects>"
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNPayablesTransactionEntryDistEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNPayablesTransactionEntryDistGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist, CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist)
    End If
  End Sub

  ''' <summary>
  ''' Handler for receivables transaction entry. It stores the form in
  ''' CO_TGPReceivablesTransactionEntry_Sender and gates the extension on CO_fExtReceivables.
  ''' </summary>
  Public Shared Sub CO_tnReceivables_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPReceivablesTransactionEntry_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = _
                               "<StartingObjects>"
    ' The line breaks here only split the call; the arguments follow the same order as in every
    ' other handler.
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry, Dynamics.Globals.UserId.Value.ToString(), _
                      "", CO_advTitaniumGP_TitaniumGP.CO_iWNReceivablesTransactionEntryEnable, CO_advTitaniumGP_TitaniumGP.CO_iWNReceivablesTransactionEntryGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables) = True Then
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry, _
                           CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables)
    End If
  End Sub

  ''' <summary>
  ''' Handler for receivables transaction inquiry. It is kept apart from the entry handler through
  ''' its own sender field, window name and CO_fExtReceivablesInquiry flag.
  ''' </summary>
  Public Shared Sub CO_tnReceivablesInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim win As Window = TryCast(sender, Window)
      CO_advTitaniumGP_TitaniumGP.CO_TGPReceivablesTransactionInquiry_Sender = CType(win.Parent, DictionaryForm)
    Catch pex As Exception

    End Try
    Dim sStartingObjects As String = _
                               "<StartingObjects>"
    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sStartingObjects, _
                                         CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry, Dynamics.Globals.UserId.Value.ToString(), _
                                         "", CO_advTitaniumGP_TitaniumGP.CO_iWNReceivablesTransactionInquiryEnable, _
CO_advTitaniumGP_TitaniumGP.CO_iWNReceivablesTransactionInquiryGP) = "<WinEnable>" And _
          CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry) = True Then
      ' When either condition is false, the handler returns without any further action.
      CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry)
    End If
  End Sub

End Class
End Namespace
