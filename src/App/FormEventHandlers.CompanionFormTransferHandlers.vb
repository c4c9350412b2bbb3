' Event handlers for companion forms tied to inventory, bin-transfer, payroll, HR, sales and setup
' windows. Most handlers read the current key values from fields of windows held by
' DictionaryAddIn and pass them positionally to OpenSpecs. Each call passes a target form, the
' flag False and seven string slots, with unused trailing slots filled with "". A few handlers
' call SaveForm or ClearForm instead, or do so before OpenSpecs. Two handlers first set the shared
' DictionaryAddIn.MessageId from the string table.
Namespace App
    Partial Friend Class FormEventHandlers
        Public Shared Sub TransferSerialLotDetail(sender As Object, e As EventArgs)
            ' Document type, document number, item and line sequence come from the transfer header
            ' and its scroll line. The serial/lot number and its sequence come from the selected
            ' serial/lot row and are trimmed, so a value read as " L1 " is passed as "L1".
            OpenSpecs(DictionaryAddIn.SerialLotDetailForm, False, DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvTransferSerialLotWindow.IvTransferSelected.SerialLotNumber.Value.ToString().Trim(), DictionaryAddIn.IvTransferSerialLotWindow.IvTransferSelected.SerialLotSeqNumber.Value.ToString().Trim(), "")
        End Sub

        Public Shared Sub TransferSerialNumbersSelected(sender As Object, e As EventArgs)
            ' This call fills four of the seven slots. The fourth is the trimmed
            ' serial-numbers-selected value and the last three are empty.
            OpenSpecs(DictionaryAddIn.SerialNumbersSelectedForm, False, DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString(), DictionaryAddIn.SerialNumbersSelectedWindow.LocalSerialNumbersSelected.Value.ToString().Trim(), "", "", "")
        End Sub

        Public Shared Sub TransferBinDetail(sender As Object, e As EventArgs)
            ' Five bin-transfer keys go in the first five slots in this order: document number,
            ' item, location, from-bin, to-bin. TransferBinDocument and TransferBinDetailPosted
            ' use the same slot order.
            OpenSpecs(DictionaryAddIn.BinTransferForm, False, DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.ItemNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocationCode.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocalFromBin.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocalToBin.Value.ToString(), "", "")
        End Sub

        Public Shared Sub TransferBinDocument(sender As Object, e As EventArgs)
            ' SaveForm runs only when an item number is present and the bin transfer form exists.
            ' OpenSpecs below runs whether or not either check passes.
            If DictionaryAddIn.BinTransferWindow.ItemNumber.Value IsNot Nothing Then
                If DictionaryAddIn.BinTransferForm IsNot Nothing Then
                    ' Unlike the OpenSpecs calls, SaveForm gets the flag True, an empty first
                    ' slot, and the document number in the second slot.
                    Dim binTransferSaved As Object = SaveForm(DictionaryAddIn.BinTransferForm, True, "", DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), "", "", "", "", "")
                End If
            End If
            OpenSpecs(DictionaryAddIn.BinTransferForm, False, DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.ItemNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocationCode.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocalFromBin.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocalToBin.Value.ToString(), "", "")
        End Sub

        Public Shared Sub SubmitBinTransferPair(sender As Object, e As EventArgs)
            ' The bin transfer form is saved before the lot selection form, and both use the same
            ' document number in the second slot. Neither call is guarded by the checks that
            ' TransferBinDocument makes.
            Dim binTransferSaved As Object = SaveForm(DictionaryAddIn.BinTransferForm, True, "", DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), "", "", "", "", "")
            Dim lotSelectionSaved As Object = SaveForm(DictionaryAddIn.LotSelectionForm, True, "", DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub TransferBinDetailPosted(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.BinTransferPostedForm, False, DictionaryAddIn.BinTransferPostedWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.BinTransferPostedWindow.ItemNumber.Value.ToString(), DictionaryAddIn.BinTransferPostedWindow.LocationCode.Value.ToString(), DictionaryAddIn.BinTransferPostedWindow.LocalFromBin.Value.ToString(), DictionaryAddIn.BinTransferPostedWindow.LocalToBin.Value.ToString(), "", "")
        End Sub

        Public Shared Sub TransferLotSelection(sender As Object, e As EventArgs)
            ' The document number comes from the bin transfer window, not the lot selection
            ' window. The lot number and both bins are trimmed, but the sequence number is not.
            OpenSpecs(DictionaryAddIn.LotSelectionForm, False, DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.LotSelectionWindow.ItemNumber.Value.ToString(), DictionaryAddIn.LotSelectionWindow.SelLotScroll.SerialLotNumber.Value.ToString().Trim(), DictionaryAddIn.LotSelectionWindow.SelLotScroll.SequenceNumber.Value.ToString(), DictionaryAddIn.LotSelectionWindow.LocalFromBin.Value.ToString().Trim(), DictionaryAddIn.LotSelectionWindow.LocalToBin.Value.ToString().Trim(), "")
        End Sub

        Public Shared Sub TransferFillSelection(sender As Object, e As EventArgs)
            ' This is the open-document counterpart of TransferFillSelectionAlt. It takes the
            ' document number from BinTransferWindow and the item and scroll value from
            ' FillSelectionWindow.
            OpenSpecs(DictionaryAddIn.FillSelectionForm, False, DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.FillSelectionWindow.ItemNumber.Value.ToString(), DictionaryAddIn.FillSelectionWindow.LocalFillSelScroll.Value.ToString(), "", "", "", "")
        End Sub

        Public Shared Sub TransferLotSelectionScroll(sender As Object, e As EventArgs)
            ' The document number and both bins are read from the posted bin transfer window,
            ' while the item and lot keys come from the lot selection scroll window. This mirrors
            ' TransferLotSelection for posted transfers.
            OpenSpecs(DictionaryAddIn.LotSelectionScrollForm, False, DictionaryAddIn.BinTransferPostedWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.LotSelectionScrollWindow.ItemNumber.Value.ToString(), DictionaryAddIn.LotSelectionScrollWindow.SelLotScroll.SerialLotNumber.Value.ToString().Trim(), DictionaryAddIn.LotSelectionScrollWindow.SelLotScroll.SequenceNumber.Value.ToString(), DictionaryAddIn.BinTransferPostedWindow.LocalFromBin.Value.ToString().Trim(), DictionaryAddIn.BinTransferPostedWindow.LocalToBin.Value.ToString().Trim(), "")
        End Sub

        Public Shared Sub TransferFillSelectionAlt(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.FillSelectionAltForm, False, DictionaryAddIn.BinTransferPostedWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.FillSelectionAltWindow.ItemNumber.Value.ToString(), DictionaryAddIn.FillSelectionAltWindow.LocalFillSelScroll.Value.ToString(), "", "", "", "")
        End Sub

        Public Shared Sub TransferLocationBin(sender As Object, e As EventArgs)
            ' MessageId is set before OpenSpecs, so the new value is already in place when
            ' OpenSpecs runs.
            DictionaryAddIn.MessageId = StringTable.ReadString(781386)
            ' Trim is called on Value directly rather than after ToString, as the other handlers
            ' do.
            OpenSpecs(DictionaryAddIn.LocationBinForm, False, DictionaryAddIn.LocationBinWindow.LocationCode.Value.Trim(), DictionaryAddIn.LocationBinWindow.LineScroll.Bin.Value.Trim(), "", "", "", "", "")
        End Sub

        Public Shared Sub AssignMessageId(sender As Object, e As EventArgs)
            ' Only the shared MessageId is changed. No form is opened or saved here.
            DictionaryAddIn.MessageId = StringTable.ReadString(781432)
        End Sub

        Public Shared Sub TransferEmployee(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.EmployeeForm, False, DictionaryAddIn.PaUprEmployeeMntWindow.EmployeeId.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferEmployeeDeduction(sender As Object, e As EventArgs)
            ' The employee id and deduction code form a two-part key in slots one and two.
            ' TransferEmployeeBenefit follows the same pattern with the benefit code.
            OpenSpecs(DictionaryAddIn.EmployeeDeductionForm, False, DictionaryAddIn.EmployeeDeductionWindow.EmployeeId.Value.ToString(), DictionaryAddIn.EmployeeDeductionWindow.Deduction.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub TransferEmployeeBenefit(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.EmployeeBenefitForm, False, DictionaryAddIn.EmployeeBenefitWindow.EmployeeId.Value.ToString(), DictionaryAddIn.EmployeeBenefitWindow.Benefit.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub TransferApplicant(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.ApplicantForm, False, DictionaryAddIn.HrApplicantTrackingWindow.ApplicantNumber.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferEmployeeEntry(sender As Object, e As EventArgs)
            ' The employee id and entry number are read from the discipline window and passed as a
            ' two-part key.
            OpenSpecs(DictionaryAddIn.EmployeeEntryForm, False, DictionaryAddIn.HrDisciplineWindow.EmpId.Value.ToString(), DictionaryAddIn.HrDisciplineWindow.EntryNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub TransferPaymentTerms(sender As Object, e As EventArgs)
            ' Only the payment terms id is trimmed before it is passed. The user, salesperson and
            ' territory ids below are passed untrimmed.
            OpenSpecs(DictionaryAddIn.PaymentTermsForm, False, DictionaryAddIn.PaymentTermsWindow.PaymentTermsId.Value.ToString().Trim(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferUser(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.UserForm, False, DictionaryAddIn.UserWindow.UserId.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferAccountLookup(sender As Object, e As EventArgs)
            ' LookupHandlers.FormatAccountNumber is applied to the raw field value before
            ' ToString, so the form gets the formatted account number rather than the raw value.
            OpenSpecs(DictionaryAddIn.AccountForm, False, LookupHandlers.FormatAccountNumber(DictionaryAddIn.AccountLookup.LocalAccountNumber.Value).ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferAccountScroll(sender As Object, e As EventArgs)
            ' This handler differs from TransferAccountLookup only in its source: it reads the
            ' account number from the selected scroll row of the same lookup.
            OpenSpecs(DictionaryAddIn.AccountForm, False, LookupHandlers.FormatAccountNumber(DictionaryAddIn.AccountLookup.AccountScroll.AccountNumber.Value).ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferCustomerItem(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.CustomerItemForm, False, DictionaryAddIn.CustomerItemWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerItemWindow.ItemNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub TransferSalesperson(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.SalespersonForm, False, DictionaryAddIn.SalespersonWindow.SalespersonId.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferSalesTerritory(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.SalesTerritoryForm, False, DictionaryAddIn.SalesTerritoryWindow.SalesTerritory.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferCustomerAddress(sender As Object, e As EventArgs)
            ' The customer number and address code are sent to SecondGridForm as a two-part key.
            OpenSpecs(DictionaryAddIn.SecondGridForm, False, DictionaryAddIn.CustomerAddressWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerAddressWindow.AddressCode.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub TransferItem(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.FifthGridForm, False, DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub TransferStockCountLine(sender As Object, e As EventArgs)
            ' Only the item number from the scroll line is trimmed. The stock count id is passed
            ' as read.
            OpenSpecs(DictionaryAddIn.StockCountForm, False, DictionaryAddIn.StockCountWindow.StockCountId.Value.ToString(), DictionaryAddIn.StockCountWindow.LineScroll.ItemNumber.Value.ToString().Trim(), "", "", "", "", "")
        End Sub

        Public Shared Sub RefreshStockCountHeader(sender As Object, e As EventArgs)
            ' The header refresh and the line refresh both clear the same stock count form.
            ClearForm(DictionaryAddIn.StockCountForm)
        End Sub

        Public Shared Sub RefreshStockCountLines(sender As Object, e As EventArgs)
            ClearForm(DictionaryAddIn.StockCountForm)
        End Sub

        Public Shared Sub LookupStockCountLine(sender As Object, e As EventArgs)
            ' SaveForm gets the flag False here, with the stock count id and trimmed line item in
            ' slots two and three. The bin transfer saves use True and fill only slot two.
            Dim stockCountSaved As Object = SaveForm(DictionaryAddIn.StockCountForm, False, "", DictionaryAddIn.StockCountWindow.StockCountId.Value.ToString(), DictionaryAddIn.StockCountWindow.LineScroll.ItemNumber.Value.ToString().Trim(), "", "", "", "")
        End Sub

        Public Shared Sub LookupItem(sender As Object, e As EventArgs)
            ' The item window is saved against FifthGridForm, the same form that TransferItem
            ' opens, keyed by item number alone.
            SaveForm(DictionaryAddIn.FifthGridForm, False, "", DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub TransferBillComponent(sender As Object, e As EventArgs)
            ' The parent item and component item numbers are taken from the bill of materials
            ' window and its component entry.
            OpenSpecs(DictionaryAddIn.BillOfMaterialsForm, False, DictionaryAddIn.BillOfMaterialsWindow.ItemNumber.Value.ToString(), DictionaryAddIn.BillOfMaterialsWindow.BmBillMaintenanceCompEntry.ComponentItemNumber.Value.ToString(), "", "", "", "", "")
        End Sub
    End Class
End Namespace
