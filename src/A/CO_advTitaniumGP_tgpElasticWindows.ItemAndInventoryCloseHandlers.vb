' Handles the closing of a set of item, inventory, pricing, site and collections extension
' windows; every handler follows the same shared-state protocol. Each handler first reads a
' one-shot cancel flag on CO_advTitaniumGP_TitaniumGP. If that flag is set, the handler clears it
' and leaves everything open. Otherwise it closes the extension form held in a shared field, sets
' that field to Nothing, and clears the matching "extended" flag. Code elsewhere that wants to
' skip one teardown must set the cancel flag before the close event fires. Each window has its own
' cancel flag, form field and extended flag, so cancelling one window never affects another.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Dynamics

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    
    ''' <summary>
    ''' The sender and e arguments are ignored, so this method can be attached to any close event
    ''' with the standard EventHandler signature. The cancel flag acts as a one-shot token. For
    ''' example, if it is True when the first close event arrives, that call only resets it to False
    ''' and keeps the form. A second close event, with no new request, then runs the full teardown.
    ''' </summary>
    Public Shared Sub CO_CloseBillOfMaterialsExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_BillOfMaterials Then
        
            ' Consuming the flag here means a cancel request covers exactly one close event and
            ' cannot leak into later ones.
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_BillOfMaterials = False
            
        Else
        
            ' This guard covers a form that was never created or was already released by an
            ' earlier call. In that case nothing is closed, but the extended flag below is still
            ' cleared.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtBOM IsNot Nothing Then
            
                ' Close runs before the reference is dropped, so the form is shut while a
                ' reference to it is still held.
                CO_advTitaniumGP_TitaniumGP.CO_fExtBOM.Close
                
                ' Clearing the field makes this IsNot Nothing test, and any other check of the
                ' field, see no window on later calls. Without it, a repeat close event would call
                ' Close a second time on the same form.
                CO_advTitaniumGP_TitaniumGP.CO_fExtBOM = Nothing
                
            End If
            
            ' This is reset outside the null guard, so the state reads "not extended" after every
            ' non-cancelled close, whether or not a form existed.
            CO_advTitaniumGP_TitaniumGP.CO_IsBillOfMaterialsExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' This follows the same cancel, close, clear, reset sequence as the bill of materials handler,
    ''' but it uses the assembly entry flags and form field only.
    ''' </summary>
    Public Shared Sub CO_CloseAssemblyEntryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AssemblyEntry Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AssemblyEntry = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly IsNot Nothing Then
            
                ' The form in CO_fExtAssembly is released only when this close is not cancelled. A
                ' cancelled close leaves both the form and CO_IsAssemblyEntryExtended as they
                ' were.
                CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsAssemblyEntryExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Assembly inquiry has its own cancel flag, so cancelling a close of the assembly entry window
    ''' does not protect this one.
    ''' </summary>
    Public Shared Sub CO_CloseAssemblyInquiryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AssemblyInquiry Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AssemblyInquiry = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq = Nothing
                
            End If
            
            ' After a non-cancelled close, the inquiry extended flag is False even if
            ' CO_fExtAssemblyInq was already Nothing.
            CO_advTitaniumGP_TitaniumGP.CO_IsAssemblyInquiryExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' This is the same protocol written compactly. Each step keeps the same order as the other
    ''' handlers: check and consume the cancel flag, otherwise close, release and reset.
    ''' </summary>
    Public Shared Sub CO_CloseItemCurrencyExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemCurrency Then
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemCurrency = False
        Else
            If CO_advTitaniumGP_TitaniumGP.CO_fExtItemCurrency IsNot Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemCurrency.Close()
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemCurrency = Nothing
            End If
            CO_advTitaniumGP_TitaniumGP.CO_IsItemCurrencyExtended = False
        End If
    End Sub

    ''' <summary>
    ''' Price sheet closes follow the one-shot rule. A single True value of
    ''' CO_CancelWindowClose_PriceSheet protects exactly one close event.
    ''' </summary>
    Public Shared Sub CO_ClosePriceSheetExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PriceSheet Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PriceSheet = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsPriceSheetExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' This handler pairs the CO_ItemPriceList flags with the form field CO_fExtPriceList. The
    ''' field name differs from the flag names, so a change here must touch both.
    ''' </summary>
    Public Shared Sub CO_CloseItemPriceListExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemPriceList Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemPriceList = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsItemPriceListExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Here the extended flag is named CO_IsItemVendorMaintenanceExtended, while the cancel flag
    ''' and form field use the shorter ItemVendor form.
    ''' </summary>
    Public Shared Sub CO_CloseItemVendorExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemVendor Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemVendor = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor = Nothing
                
            End If
            
            ' This clears the maintenance flag for item vendor, which is the flag read elsewhere
            ' to decide whether the window is extended.
            CO_advTitaniumGP_TitaniumGP.CO_IsItemVendorMaintenanceExtended = False
            
        End If

    End Sub
    
    ''' <summary>
    ''' Collections management uses CO_fExtCollMgt for the form and CO_IsCollectionsMaintExtended
    ''' for the state. Otherwise it works like every other handler in the class.
    ''' </summary>
    Public Shared Sub CO_CloseCollMgtExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CollMgt Then
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CollMgt = False
        Else
            If CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt IsNot Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt.Close
                CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt = Nothing
            End If
            CO_advTitaniumGP_TitaniumGP.CO_IsCollectionsMaintExtended = False
        End If
    End Sub

    ''' <summary>
    ''' The site window is handled on its own. The site bin window further down has separate flags
    ''' and a separate form field.
    ''' </summary>
    Public Shared Sub CO_CloseSiteExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Site Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Site = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtSite IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtSite.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtSite = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsSiteMaintenanceExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Item resource planning keeps its form in CO_fExtItemRP and is released only when
    ''' CO_CancelWindowClose_ItemResourcePlanning is False.
    ''' </summary>
    Public Shared Sub CO_CloseItemResourcePlanningExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemResourcePlanning Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemResourcePlanning = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsItemResourcePlanningExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' The quantities extension follows the same pattern, and its state flag is
    ''' CO_IsItemQuantitiesMaintenanceExtended.
    ''' </summary>
    Public Shared Sub CO_CloseItemQuantitiesExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemQuantities Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemQuantities = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsItemQuantitiesMaintenanceExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Transaction entry keeps its form in CO_fExtInvTransaction. Its lots and serials windows
    ''' below each have their own handler.
    ''' </summary>
    Public Shared Sub CO_CloseInvTranExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTran Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTran = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsItemTransactionEntryExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Closing the transaction lots window touches only the lot form and its flags. The transaction
    ''' entry form and CO_IsItemTransactionEntryExtended stay unchanged.
    ''' </summary>
    Public Shared Sub CO_CloseInvTransactionLotsWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransactionLots Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransactionLots = False
            
        Else
            
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionLot IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionLot.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionLot = Nothing
                
            End If
            
            ' The lots state flag is reset after every non-cancelled close, including when no lot
            ' form was held.
            CO_advTitaniumGP_TitaniumGP.CO_isItemTransactionLotsExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Serials for a transaction are tracked separately from lots, so both can be open and closed
    ''' independently.
    ''' </summary>
    Public Shared Sub CO_CloseInvTransactionSerialsWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransactionSerials Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransactionSerials = False
            
        Else

            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionSerial IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionSerial.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionSerial = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_isItemTransactionSerialsExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Transaction inquiry uses the CO_InvTranInq cancel flag and the CO_fExtInvTransInq form. This
    ''' is parallel to the entry handler, but none of its state is shared with it.
    ''' </summary>
    Public Shared Sub CO_CloseInvTranInquiryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTranInq Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTranInq = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsItemTransactionInquiryExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' This handler releases the inquiry lots form, and only when the inquiry lots cancel flag is
    ''' not set.
    ''' </summary>
    Public Shared Sub CO_CloseInvTransactionInquiryLotsWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransInqLots Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransInqLots = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquiryLot IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquiryLot.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquiryLot = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_isItemTransactionInquiryLotsExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Inquiry serials follow the same rule. A cancelled close leaves CO_fExtInvTransInquirySerial
    ''' open and its extended flag untouched.
    ''' </summary>
    Public Shared Sub CO_CloseInvTransactionInquirySerialsWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransInqSerials Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransInqSerials = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquirySerial IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquirySerial.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquirySerial = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_isItemTransactionInquirySerialsExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Transfer entry is written compactly, with an explicit Close() call, but it behaves the same
    ''' as the other handlers.
    ''' </summary>
    Public Shared Sub CO_CloseInvTransferExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransfer Then
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransfer = False
        Else
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer IsNot Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer.Close()
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer = Nothing
            End If
            CO_advTitaniumGP_TitaniumGP.CO_IsItemTransferEntryExtended = False
        End If

    End Sub

    ''' <summary>
    ''' Transfer lots has its own cancel flag and form, separate from transfer entry.
    ''' </summary>
    Public Shared Sub CO_CloseInvTransferLotsWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransferLots Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransferLots = False
            
        Else
            
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot IsNot Nothing Then
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_isItemTransferLotsExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Transfer serials is released independently of both transfer entry and transfer lots.
    ''' </summary>
    Public Shared Sub CO_CloseInvTransferSerialsWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransferSerials Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InvTransferSerials = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_isItemTransferSerialsExtended = False
            
        End If

    End Sub

    ''' <summary>
    ''' Site bin maintenance uses the same one-shot cancel check, then closes CO_fExtSiteBinMaint,
    ''' drops the reference and clears CO_IsSiteBinMaintExtended.
    ''' </summary>
    Public Shared Sub CO_CloseSiteBinMaintExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        
        If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SiteBinMaint Then
        
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SiteBinMaint = False
            
        Else
        
            If CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint IsNot Nothing Then
            
                CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint.Close
                
                CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint = Nothing
                
            End If
            
            CO_advTitaniumGP_TitaniumGP.CO_IsSiteBinMaintExtended = False
            
        End If

    End Sub

End Class
End Namespace
