' Event handlers for several setup, item, transaction and inquiry windows, each hooked to one
' window event. Most handlers read the current window's key fields as strings and pass them to
' CO_DisplayRecord, together with one of the extension forms held on CO_advTitaniumGP_TitaniumGP
' and a display-function name. A few handlers clear or delete instead. Every handler wraps its one
' piece of work in Try, reports any failure through CO_ThrowException with its sender and
' arguments, then rethrows. The in-transit header delete depends on DeleteRecordHdrPre running
' first: it stores the document number in a shared field, and DeleteRecordHdr reads and then
' clears that field.
Imports Microsoft.Dexterity.Applications
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ' The handlers below report an exception here, with the event's sender and arguments, before they rethrow it.
    Private Shared Sub CO_ThrowException(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
        ' Only forwards to ExceptionHandling.HandleException and does not throw anything itself.
        ' Each caller's bare Throw is what propagates the exception, and because it is a bare
        ' Throw the original stack trace is kept.
        ExceptionHandling.HandleException(CO_ex, CO_context)
    End Sub

    'tnApplicant
    Public Shared Sub CO_tnApplicant_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The call takes the extension form, the display-function name, then six key slots.
            ' Here only the first slot holds a value, the applicant number as a string, and the
            ' other five are padded with empty strings.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant, "fApplicantDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnHRApplicantWindow.ApplicantNumber.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            ' The rethrow follows the report, so whoever raised the event still sees the same
            ' exception. The report is made once, not in place of the failure.
            Throw
        End Try
    End Sub

    'tnDiscipline
    Public Shared Sub CO_tnDiscipline_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' This record uses a two-part key: the employee id fills the first slot and the
            ' discipline entry number the second, with the remaining four slots left empty.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline, "fDisciplineDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnHRDisciplineWindow.EmpId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnHRDisciplineWindow.EntryNumber.Value.ToString, "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnSYPaymentTerms
    Public Shared Sub CO_tnSyPaymentTerms_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' Among the display handlers in this class, only this one trims its key before passing
            ' it. Surrounding spaces on the payment terms id therefore never reach
            ' CO_DisplayRecord.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms, "fSYPaymentTermsDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnSYPaymentTermsWindow.PaymentTermsId.Value.ToString.Trim, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnUserSetup
    Public Shared Sub CO_tnUserSetup_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is the single user id from the user setup window, and the other five slots
            ' are empty.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup, "fUserSetupDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnUserSetupWindow.UserId.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnAccountLookup
    Public Shared Sub CO_AccountLookup_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The header's local account number is first passed through CO_CompositeToAccount,
            ' imported from the functions module, and that result is converted to a string before
            ' it becomes the only key.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAccountLookup, "fAccountLookupDisplayRecord", CO_CompositeToAccount(CO_advTitaniumGP_TitaniumGP.CO_AccountLookupWindow.LocalAccountNumber.Value).ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnAccountLookup
    Public Shared Sub CO_AccountLookup_DisplayLineRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' This uses the same extension form as the header handler above but a different
            ' function name. Its key is the account number of the current scroll row, not the
            ' header field, converted the same way through CO_CompositeToAccount.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAccountLookup, "fAccountLookupDisplayLineRecord", CO_CompositeToAccount(CO_advTitaniumGP_TitaniumGP.CO_AccountLookupWindow.AccountScroll.AccountNumber.Value).ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnCustomerItem
    Public Shared Sub CO_tnCustomerItem_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key has two parts, customer number first and item number second. Changing either
            ' one changes which combination the display call receives.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem, "fCustomerItemDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.ItemNumber.Value.ToString, "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnSalesPerson
    Public Shared Sub CO_tnSalesPerson_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is the salesperson id alone.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs, "fSalesPrsDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnSalesPersonWindow.SalespersonId.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnTerritory
    Public Shared Sub CO_tnTerritory_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is the sales territory field alone.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory, "fTerritoryDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnTerritoryWindow.SalesTerritory.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnCustAddr
    Public Shared Sub CO_tnCustAddr_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The address key is customer number plus address code, in that order, like the vendor
            ' address handler further down.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr, "fCustAddrDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.AddressCode.Value.ToString, "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnItem
    Public Shared Sub CO_tnItem_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is the item number alone. The same CO_fExtItem form is also the one the item
            ' clear and delete handlers act on.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItem, "fItemDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnItem - Clear
    Public Shared Sub CO_tnItem_Clear(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' No key is passed; only the item extension form goes to CO_ClearExtensionForm.
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtItem)

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnItem - DeleteRecord
    Public Shared Sub CO_tnItem_DeleteRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' CO_DeleteRecord takes False and an empty string before its key slots, so the item
            ' number sits in the third argument here, not the second as in CO_DisplayRecord. The
            ' returned value is held as Object.
            Dim RetVal As Object = CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItem, False, "", CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnBillOfMaterials
    Public Shared Sub CO_tnBillOfMaterials_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The first key slot is the bill's parent item and the second is the component item
            ' currently in the component entry scroll.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtBOM, "fBOMDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnBillOfMaterialsWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnBillOfMaterialsWindow.BmBillMaintenanceCompEntry.ComponentItemNumber.Value.ToString, "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnAssemblyEntry
    Public Shared Sub CO_tnAssemblyEntry_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The three keys are the transaction id, the header item number and the item number on
            ' the current line of the scroll, in that order.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly, "fAssemblyDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.TrxId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.LineScroll.ItemNumber.Value.ToString, "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnAssemblyInquiry
    Public Shared Sub CO_tnAssemblyInquiry_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' This follows the same three-key pattern as assembly entry, but the third key comes
            ' from the inquiry window's own scroll.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq, "fAssemblyInqDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.TrxId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.BmTrxInquiryScroll.ItemNumber.Value.ToString, "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnCollectMgt
    Public Shared Sub CO_tnCollMgt_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is the customer number alone.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt, "fCollMgtDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnSite
    Public Shared Sub CO_tnSite_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is the location code alone.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSite, "fSiteDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnSiteWindow.LocationCode.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnItemResourcePlanning
    Public Shared Sub CO_tnItemResourcePlanning_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' Four slots are filled here: item, location, buyer and planner, with the last two
            ' slots empty.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP, "fItemRPDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.LocationCode.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.BuyerId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.LocalPlanner.Value.ToString, "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnCompany
    Public Shared Sub CO_tnCompany_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is not read from a window field. It is the global intercompany id, passed as
            ' its Value without the ToString call the other handlers use.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCompany, "fCompanyDisplayRecord", Dynamics.Globals.IntercompanyId.Value, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnVendor
    Public Shared Sub CO_tnVendor_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is the vendor id alone.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor, "fVendorDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.VendorId.Value.ToString, "", "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnVendAddr
    Public Shared Sub CO_tnVendAddr_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The key is vendor id plus address code, in the same order as the customer address
            ' handler.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr, "fVendAddrDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.AddressCode.Value.ToString, "", "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnRMAEntryUpdate
    Public Shared Sub CO_tnRMAEntryUpdate_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The three keys are the return document id, the customer number and the return item
            ' on the current scroll line.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate, "fRMAEntryUpdateDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.ReturnDocumentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.SvcRmaLineScroll.ReturnItemNumber.Value.ToString, "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnIntransitEntry
    Public Shared Sub CO_tnIntransitEntry_DisplayRecordHdr(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The header is identified by three keys: order document id, transfer-from location
            ' and location code. The detail handlers reuse these same three as their leading keys.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit, "fInTransitDisplayRecordHdr", CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString, "", "", "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnIntransitEntry
    Public Shared Sub CO_tnIntransitEntry_DisplayRecordDet(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' CO_InsertRecord runs first, with exactly the same five key values as the display
            ' call that follows, so the display only happens after it returns. Its result is held
            ' in Result. For example, document T1 from location A to location B, line item X with
            ' sequence 16384, becomes T1, A, B, X, 16384 in both calls.
            Dim Result As Object = CO_InsertRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "")
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit, "fInTransitDisplayRecordDet", CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnEquipmentMaint
    Public Shared Sub CO_tnEquipmentMaint_DisplayRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' All six key slots are filled here: equipment id, item, customer, vendor, service
            ' area and technician. This is the only display handler in the class that uses all
            ' six.
            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint, "fEquipmentMaintDisplayRecord", CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.EquipmentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.ServiceArea.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.TechId.Value.ToString)

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnIntransitEntry - Delete Hdr Pre
    Public Shared Sub CO_tnIntransitEntry_DeleteRecordHdrPre(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The document number is captured into the shared field as it stands, without
            ' trimming. DeleteRecordHdr uses this captured value in preference to whatever the
            ' window field holds when DeleteRecordHdr itself runs.
            CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindowDocumentNo = CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnIntransitEntry - Delete Hdr
    Public Shared Sub CO_tnIntransitEntry_DeleteRecordHdr(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' Runs only when no number was stored but the window field still has one; in that case
            ' the stored value is replaced with the trimmed window value.
            If CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindowDocumentNo.Trim = "" And CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindowDocumentNo = CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString.Trim
            End If
            ' The document number comes from the shared field, while both locations are read from
            ' the window at this moment. The two key slots after them are left empty, so the
            ' delete is keyed on the header only.
            Dim Result As Object = CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit, False, "", CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindowDocumentNo, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString, "", "", "")
            ' The stored number is reset after each delete, so a later delete without a fresh Pre
            ' call falls back to the window field. If CO_DeleteRecord throws, this line is skipped
            ' and the old number stays stored. For example, Pre stores T1, then Hdr deletes with
            ' T1 and leaves the field empty.
            CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindowDocumentNo = ""

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnIntransitEntry - Delete Det
    Public Shared Sub CO_tnIntransitEntry_DeleteRecordDet(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' The detail delete reads the document number straight from the window rather than
            ' from the shared field. It uses the same five keys as the detail display, ending with
            ' the scroll row's item number and line sequence.
            Dim Result As Object = CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit, False, "", CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "")

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

    'tnJEntry - Clear
    Public Shared Sub CO_tnJE_ClearRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' As with the item clear handler, only the journal entry extension form is passed,
            ' with no key.
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry)

        Catch Exp As System.Exception
            CO_ThrowException(Exp, sender, e)
            Throw
        End Try
    End Sub

End Class
End Namespace
