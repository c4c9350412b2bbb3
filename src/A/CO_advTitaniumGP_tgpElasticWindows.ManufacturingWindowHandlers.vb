' Event handlers that tie each Dynamics manufacturing, MRP and vendor window to its own companion
' extension form, all sharing state through shared fields of this class. For each window there is
' a cached parent form, an extension form reference, an "extended" flag and a one-shot
' cancel-close flag. An open handler caches the parent and may ask for a delayed extension, a
' change handler pushes the current key to CO_DisplayRecord, and a close handler clears the
' extension form and flag. The close handlers expect the extension form field to be Nothing or a
' live form.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    '******************* Manufacturing Order Entry *************************
    Public Shared Sub CO_tnMOEntry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim win As Microsoft.Dexterity.Bridge.Window
        Try
            ' The parent form is cached only the first time, so later opens from another instance
            ' of this window keep the first parent.
            If CO_TGPManufacturingOrderEntry_Sender Is Nothing Then
                win = TryCast(sender, Microsoft.Dexterity.Bridge.Window)
                ' If the sender is not a Window, TryCast yields Nothing and reading Parent throws.
                ' The empty Catch swallows that and leaves the field Nothing, so the next open
                ' tries again.
                CO_TGPManufacturingOrderEntry_Sender = CType(win.Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
            End If
        Catch ex As Exception
        End Try

        'Tengo que determinar si la pantalla esta configurada para ser expandida.

        If (CO_tgpCheckConfig(CO_TGPSegCode("2000"), CO_sWNMOEntry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", CInt(CO_tgpCheckActivated), CInt(CO_tgpCheckExecute)) = CO_TGPSegCode("2010") And CO_IsWindowExtended(CO_fExtMOEntry) = CO_tgpCheckIsExtended) Then
            ' Reached only when the configuration check returns the "2010" code and
            ' CO_IsWindowExtended matches CO_tgpCheckIsExtended. Because the test uses And rather
            ' than AndAlso, both calls run on every open even when the first one fails.
            CO_DelayExtendWindow(CO_sWNMOEntry, CO_fExtMOEntry)
        End If
    End Sub
    Public Shared Sub CO_tnMOEntry_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The second argument is the inverse of the extended flag, so the call is told whether the
        ' extension is currently off. The manufacture order number is the only key; the five
        ' trailing key slots are empty strings.
        CO_DisplayRecord(CO_fExtMOEntry, Not CO_IsMOEntryExtended, CO_tnMFGOrderEntryWindow.ManufactureOrder.Value.ToString, "", "", "", "", "")
    End Sub

    Public Shared Sub CO_CloseMOEntryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cancel flag suppresses exactly one close. For example, with the flag True a first
        ' close only resets it to False and leaves the extension open, and a second close then
        ' disposes of it.
        If CO_CancelWindowClose_MOEntry = True Then
            CO_CancelWindowClose_MOEntry = False
        Else
            ' The extension form may never have been created, so Close is called only on a
            ' non-Nothing reference.
            If CO_fExtMOEntry Is Nothing Then

            Else
                CO_fExtMOEntry.Close()
                CO_fExtMOEntry = Nothing
            End If
            ' The flag is cleared even when no form existed, so the next change event again passes
            ' True as the inverted flag.
            CO_IsMOEntryExtended = False
        End If
    End Sub
    Public Shared Sub CO_MRPItemInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unlike the open handler, this path calls CO_ExtendWindow directly, without the
        ' configuration check or the delayed variant.
        CO_ExtendWindow(CO_sWNMRPItemInquiry, CO_fExtMRPItemInquiry)
        ' The inverted flag is read after CO_ExtendWindow returns, so any change that call makes
        ' to the flag is seen here.
        CO_DisplayRecord(CO_fExtMRPItemInquiry, Not CO_IsMRPItemInquiryExtended, CO_tnMRPItemInquiryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub

    Public Shared Sub CO_tnMRPItemInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim win As Microsoft.Dexterity.Bridge.Window
        Try
            ' Same one-time caching as the other open handlers, here for the MRP item inquiry
            ' parent form.
            If CO_TGPMRPItemInquiry_Sender Is Nothing Then
                win = TryCast(sender, Microsoft.Dexterity.Bridge.Window)
                CO_TGPMRPItemInquiry_Sender = CType(win.Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
            End If
        Catch ex As Exception
        End Try

        'Tengo que determinar si la pantalla esta configurada para ser expandida.
        If (CO_tgpCheckConfig(CO_TGPSegCode("2000"), CO_sWNMRPItemInquiry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", CInt(CO_tgpCheckActivated), CInt(CO_tgpCheckExecute)) = CO_TGPSegCode("2010") And CO_IsWindowExtended(CO_fExtMRPItemInquiry) = CO_tgpCheckIsExtended) Then
            ' Runs under the same two-part test as the other open handlers, using the MRP item
            ' inquiry window name and extension form.
            CO_DelayExtendWindow(CO_sWNMRPItemInquiry, CO_fExtMRPItemInquiry)
        End If
    End Sub
    Public Shared Sub CO_tnMRPItemInquiry_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keyed by the item number currently in the MRP item inquiry window.
        CO_DisplayRecord(CO_fExtMRPItemInquiry, Not CO_IsMRPItemInquiryExtended, CO_tnMRPItemInquiryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub
    Public Shared Sub CO_CloseMRPItemInquiryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A pending cancel is consumed here and the close is skipped; the extended flag is left
        ' unchanged on that path.
        If CO_CancelWindowCLose_MRPItemInquiry = True Then
            CO_CancelWindowCLose_MRPItemInquiry = False
        Else
            If CO_fExtMRPItemInquiry Is Nothing Then

            Else
                CO_fExtMRPItemInquiry.Close()
                CO_fExtMRPItemInquiry = Nothing
            End If
            ' Reset together with the form reference so that the field and the flag stay in step.
            CO_IsMRPItemInquiryExtended = False
        End If
    End Sub

    Public Shared Sub CO_MRPWorkbenchOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Extends first and then displays the record for the workbench's item number, in that
        ' order.
        CO_ExtendWindow(CO_sWNMRPWorkbench, CO_fExtMRPWorkbench)
        CO_DisplayRecord(CO_fExtMRPWorkbench, Not CO_IsMRPWorkbenchExtended, CO_tnMRPWorkbenchWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub
    Public Shared Sub CO_tnMRPWorkbench_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim win As Microsoft.Dexterity.Bridge.Window
        Try
            ' A failed cast or a missing parent leaves the workbench parent Nothing without
            ' surfacing an error.
            If CO_TGPMRPWorkbench_Sender Is Nothing Then
                win = TryCast(sender, Microsoft.Dexterity.Bridge.Window)
                CO_TGPMRPWorkbench_Sender = CType(win.Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
            End If
        Catch ex As Exception
        End Try

        'Tengo que determinar si la pantalla esta configurada para ser expandida.
        If (CO_tgpCheckConfig(CO_TGPSegCode("2000"), CO_sWNMRPWorkbench, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", CInt(CO_tgpCheckActivated), CInt(CO_tgpCheckExecute)) = CO_TGPSegCode("2010") And CO_IsWindowExtended(CO_fExtMRPWorkbench) = CO_tgpCheckIsExtended) Then
            ' Both conditions are evaluated before the delayed extension is requested.
            CO_DelayExtendWindow(CO_sWNMRPWorkbench, CO_fExtMRPWorkbench)
        End If
    End Sub
    Public Shared Sub CO_tnMRPWorkbench_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same inverted-flag call as the inquiry, keyed by the workbench item number.
        CO_DisplayRecord(CO_fExtMRPWorkbench, Not CO_IsMRPWorkbenchExtended, CO_tnMRPWorkbenchWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub
    Public Shared Sub CO_CloseMRPWorkbenchExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' One-shot cancel, identical to the other close handlers but using the workbench flag.
        If CO_CancelWindowClose_MRPWorkbench = True Then
            CO_CancelWindowClose_MRPWorkbench = False
        Else
            If CO_fExtMRPWorkbench Is Nothing Then

            Else
                CO_fExtMRPWorkbench.Close()
                CO_fExtMRPWorkbench = Nothing
            End If
            ' Cleared on every close that was not cancelled.
            CO_IsMRPWorkbenchExtended = False
        End If
    End Sub

    Public Shared Sub CO_MFGBOMEntryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Uses the bill of materials entry window name, and its item number as the record key.
        CO_ExtendWindow(CO_sWNMFGBillOfMaterialsEntry, CO_fExtMFGBOMEntry)
        CO_DisplayRecord(CO_fExtMFGBOMEntry, Not CO_IsMFGBOMEntryExtended, CO_tnMFGBOMEntryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub
    Public Shared Sub CO_tnMFGBOMEntry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim win As Microsoft.Dexterity.Bridge.Window
        Try
            ' Parent caching for the bill of materials entry window, with the same silent failure
            ' behaviour.
            If CO_TGPMFGBOMEntry_Sender Is Nothing Then
                win = TryCast(sender, Microsoft.Dexterity.Bridge.Window)
                CO_TGPMFGBOMEntry_Sender = CType(win.Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
            End If
        Catch ex As Exception
        End Try

        'Tengo que determinar si la pantalla esta configurada para ser expandida.
        If (CO_tgpCheckConfig(CO_TGPSegCode("2000"), CO_sWNMFGBillOfMaterialsEntry, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", CInt(CO_tgpCheckActivated), CInt(CO_tgpCheckExecute)) = CO_TGPSegCode("2010") And CO_IsWindowExtended(CO_fExtMFGBOMEntry) = CO_tgpCheckIsExtended) Then
            ' Delayed extension for the bill of materials entry window when configured for this
            ' user.
            CO_DelayExtendWindow(CO_sWNMFGBillOfMaterialsEntry, CO_fExtMFGBOMEntry)
        End If
    End Sub
    Public Shared Sub CO_tnMFGBOMEntry_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each edit of the item number re-sends the key along with the inverted extended flag.
        CO_DisplayRecord(CO_fExtMFGBOMEntry, Not CO_IsMFGBOMEntryExtended, CO_tnMFGBOMEntryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub
    Public Shared Sub CO_CloseMFGBOMEntryExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A set flag lets the user window close once while the extension form stays open.
        If CO_CancelWindowClose_MFGBOMEntry = True Then
            CO_CancelWindowClose_MFGBOMEntry = False
        Else
            If CO_fExtMFGBOMEntry Is Nothing Then

            Else
                CO_fExtMFGBOMEntry.Close()
                CO_fExtMFGBOMEntry = Nothing
            End If
            ' Cleared whether or not a form was closed.
            CO_IsMFGBOMEntryExtended = False
        End If
    End Sub

    Public Shared Sub CO_MFGBOMViewOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Extend-then-display sequence for the bill of materials view, keyed by item number.
        CO_ExtendWindow(CO_sWNMFGBillOfMaterialsView, CO_fExtMFGBOMView)
        CO_DisplayRecord(CO_fExtMFGBOMView, Not CO_IsMFGBOMViewExtended, CO_tnMFGBOMViewWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub
    Public Shared Sub CO_tnMFGBOMView_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim win As Microsoft.Dexterity.Bridge.Window
        Try
            ' The cached parent for the bill of materials view is set at most once.
            If CO_TGPMFGBOMView_Sender Is Nothing Then
                win = TryCast(sender, Microsoft.Dexterity.Bridge.Window)
                CO_TGPMFGBOMView_Sender = CType(win.Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
            End If
        Catch ex As Exception
        End Try

        'Tengo que determinar si la pantalla esta configurada para ser expandida.
        If (CO_tgpCheckConfig(CO_TGPSegCode("2000"), CO_sWNMFGBillOfMaterialsView, Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", CInt(CO_tgpCheckActivated), CInt(CO_tgpCheckExecute)) = CO_TGPSegCode("2010") And CO_IsWindowExtended(CO_fExtMFGBOMView) = CO_tgpCheckIsExtended) Then
            ' Same delayed-extension rule, applied to the bill of materials view.
            CO_DelayExtendWindow(CO_sWNMFGBillOfMaterialsView, CO_fExtMFGBOMView)
        End If
    End Sub
    Public Shared Sub CO_tnMFGBOMView_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The key is the item number shown in the view window.
        CO_DisplayRecord(CO_fExtMFGBOMView, Not CO_IsMFGBOMViewExtended, CO_tnMFGBOMViewWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub
    Public Shared Sub CO_CloseMFGBOMViewExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Consumes a pending cancel for the bill of materials view instead of closing.
        If CO_CancelWindowClose_MFGBOMView = True Then
            CO_CancelWindowClose_MFGBOMView = False
        Else
            If CO_fExtMFGBOMView Is Nothing Then

            Else
                CO_fExtMFGBOMView.Close()
                CO_fExtMFGBOMView = Nothing
            End If
            ' VB is case-insensitive, so this spelling refers to the same view flag that is read
            ' elsewhere.
            CO_ISMFGBOMViewExtended = False
        End If
    End Sub

    Public Shared Sub CO_VendorOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The vendor window calls CO_ExtendWindow directly, with no configuration check.
        CO_ExtendWindow(CO_sWNVendorMaintenance, CO_fExtVendor)
        ' The single key is the vendor ID; the flag is inverted as in the other handlers.
        CO_DisplayRecord(CO_fExtVendor, Not CO_IsVendorExtended, CO_tnVendorWindow.VendorId.Value.ToString, "", "", "", "", "")
    End Sub


    Public Shared Sub CO_tnInternetAddress_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Internet addresses use a three-part key: master type, master ID and address code, in
        ' that order. The remaining three key slots are empty strings.
        CO_DisplayRecord(CO_fExtInternetAddress, Not CO_IsInternetAddressExtended, CO_tnInternetAddressWindow.LocalMasterType.Value.ToString, CO_tnInternetAddressWindow.MasterId.Value.ToString, CO_tnInternetAddressWindow.AddressCode.Value.ToString, "", "", "")
    End Sub

End Class
End Namespace
