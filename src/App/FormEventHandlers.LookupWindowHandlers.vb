' The handlers here open lookup grid windows for the add-in's source windows. Each one calls
' ShowElasticWindow with a title value and the grid form to display. It then calls OpenSpecs on
' that same grid form with False and seven strings taken from the source window's current field
' values, with unused positions filled by empty strings. Several handlers also set GPTable1 and
' GPTable2 on the grid form, from StringTable entries, between those two calls. All windows and
' grid forms are shared members of DictionaryAddIn, so each handler reads whatever those windows
' hold at the moment the event fires.
Namespace App
    Partial Friend Class FormEventHandlers
        ''' <summary>
        ''' Picks one of three grid forms according to which secondary window is open. The lot entry
        ''' window is checked first, then the serial number window, and the bin transfer grid is the
        ''' fallback. If both the lot entry and serial number windows are open, only the lot entry
        ''' branch runs.
        ''' </summary>
        Public Shared Sub OnBinTransferLotLookup(sender As Object, e As EventArgs)
            Try
                ' Reads a member from the sender through late binding, using a member name taken
                ' from StringTable, and casts the result to a DictionaryForm. If the sender has no
                ' such member or the cast fails, the exception is discarded and CallingForm keeps
                ' its previous value. The lookup opens in either case.
                DictionaryAddIn.CallingForm = CType(CallByName(sender, StringTable.ReadString(114215), CallType.Get), Microsoft.Dexterity.Bridge.DictionaryForm)
            Catch ex As Exception

            End Try

            If DictionaryAddIn.LotEntryWindow.IsOpen Then
                ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.LotEntryGridForm)
                ' Keys go in this order: document, item, lot number, lot sequence, from bin, to
                ' bin. The lot number and both bins are trimmed here, but the fallback branch
                ' below passes its bin values untrimmed.
                OpenSpecs(DictionaryAddIn.LotEntryGridForm, False, DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.ItemNumber.Value.ToString(), DictionaryAddIn.LotEntryWindow.SelLotScroll.SerialLotNumber.Value.ToString().Trim(), DictionaryAddIn.LotEntryWindow.SelLotScroll.SequenceNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocalFromBin.Value.ToString().Trim(), DictionaryAddIn.BinTransferWindow.LocalToBin.Value.ToString().Trim(), "")
                ' Returning here stops the fallback bin transfer grid from also being opened.
                Return
            End If

            If DictionaryAddIn.SerialNumberWindow.IsOpen Then
                ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAg, DictionaryAddIn.SerialNumberGridForm)
                ' Only three keys are filled for the serial number grid, and the serial number is
                ' passed untrimmed.
                OpenSpecs(DictionaryAddIn.SerialNumberGridForm, False, DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.ItemNumber.Value.ToString(), DictionaryAddIn.SerialNumberWindow.SelScroll.SerialLotNumber.Value.ToString(), "", "", "", "")
                Return
            End If

            ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAi, DictionaryAddIn.BinTransferGridForm)
            ' The fallback puts the location code in the third position, where the lot branch puts
            ' the lot number. What each OpenSpecs position holds therefore differs by grid form.
            OpenSpecs(DictionaryAddIn.BinTransferGridForm, False, DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.ItemNumber.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocationCode.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocalFromBin.Value.ToString(), DictionaryAddIn.BinTransferWindow.LocalToBin.Value.ToString(), "", "")
        End Sub

        Public Shared Sub OnLocationBinLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipBn, DictionaryAddIn.LocationBinGridForm)
            ' The location code and bin come from the header and from the selected scroll line.
            ' Both are trimmed by calling Trim on Value directly, without ToString.
            OpenSpecs(DictionaryAddIn.LocationBinGridForm, False, DictionaryAddIn.LocationBinWindow.LocationCode.Value.Trim(), DictionaryAddIn.LocationBinWindow.LineScroll.Bin.Value.Trim(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnEmployeeLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey10, DictionaryAddIn.EmployeeGridForm)
            ' The table name is assigned after the window is shown and before OpenSpecs runs.
            ' GPTable2 is set to empty rather than left at whatever value the shared form already
            ' held.
            DictionaryAddIn.EmployeeGridForm.GPTable1 = StringTable.ReadString(779939)
            DictionaryAddIn.EmployeeGridForm.GPTable2 = ""
            OpenSpecs(DictionaryAddIn.EmployeeGridForm, False, DictionaryAddIn.PaUprEmployeeMntWindow.EmployeeId.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnDeductionLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey08, DictionaryAddIn.DeductionGridForm)
            ' The employee ID goes first and the deduction code second. The record is identified
            ' by that pair.
            OpenSpecs(DictionaryAddIn.DeductionGridForm, False, DictionaryAddIn.DeductionWindow.EmployeeId.Value.ToString(), DictionaryAddIn.DeductionWindow.Deduction.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnBenefitLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey07, DictionaryAddIn.BenefitGridForm)
            ' Uses the same employee-plus-code key pattern as the deduction lookup.
            OpenSpecs(DictionaryAddIn.BenefitGridForm, False, DictionaryAddIn.BenefitWindow.EmployeeId.Value.ToString(), DictionaryAddIn.BenefitWindow.Benefit.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnPaContractLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.Choice56, DictionaryAddIn.PaContractGridForm)
            ' The contract ID goes first and the customer number second. The project lookup below
            ' follows the same order.
            OpenSpecs(DictionaryAddIn.PaContractGridForm, False, DictionaryAddIn.PaContractWindow.PaContractId.Value.ToString(), DictionaryAddIn.PaContractWindow.CustomerNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnPaProjectLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.Choice57, DictionaryAddIn.PaProjectGridForm)
            OpenSpecs(DictionaryAddIn.PaProjectGridForm, False, DictionaryAddIn.PaProjectWindow.PaProjectId.Value.ToString(), DictionaryAddIn.PaProjectWindow.CustomerNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnApplicantLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.Choice46, DictionaryAddIn.ApplicantGridForm)
            ' A single key is passed, the applicant number.
            OpenSpecs(DictionaryAddIn.ApplicantGridForm, False, DictionaryAddIn.HrApplicantTrackingWindow.ApplicantNumber.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnEmpIdLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.Choice47, DictionaryAddIn.EmpIdGridForm)
            OpenSpecs(DictionaryAddIn.EmpIdGridForm, False, DictionaryAddIn.HrDisciplineWindow.EmpId.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnPaymentTermsLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey47, DictionaryAddIn.PaymentTermsGridForm)
            ' The payment terms ID is trimmed. The other single-key lookups in this file pass
            ' their value untrimmed.
            OpenSpecs(DictionaryAddIn.PaymentTermsGridForm, False, DictionaryAddIn.PaymentTermsWindow.PaymentTermsId.Value.ToString().Trim(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnUserLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.ScreenTitleMain, DictionaryAddIn.UserGridForm)
            OpenSpecs(DictionaryAddIn.UserGridForm, False, DictionaryAddIn.UserWindow.UserId.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnCustomerLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.Choice48, DictionaryAddIn.CustomerGridForm)
            OpenSpecs(DictionaryAddIn.CustomerGridForm, False, DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnCustomerItemLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey04, DictionaryAddIn.CustomerItemGridForm)
            OpenSpecs(DictionaryAddIn.CustomerItemGridForm, False, DictionaryAddIn.CustomerItemWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerItemWindow.ItemNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnSalespersonLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey39, DictionaryAddIn.SalespersonGridForm)
            ' Uses the same pattern as the employee lookup: one table name from StringTable, with
            ' the second table cleared.
            DictionaryAddIn.SalespersonGridForm.GPTable1 = StringTable.ReadString(780799)
            DictionaryAddIn.SalespersonGridForm.GPTable2 = ""
            OpenSpecs(DictionaryAddIn.SalespersonGridForm, False, DictionaryAddIn.SalespersonWindow.SalespersonId.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnSalesTerritoryLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey41, DictionaryAddIn.SalesTerritoryGridForm)
            DictionaryAddIn.SalesTerritoryGridForm.GPTable1 = StringTable.ReadString(780814)
            DictionaryAddIn.SalesTerritoryGridForm.GPTable2 = ""
            OpenSpecs(DictionaryAddIn.SalesTerritoryGridForm, False, DictionaryAddIn.SalesTerritoryWindow.SalesTerritory.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnCustomerAddressLookup(sender As Object, e As EventArgs)
            ' The customer number and address code together identify the address being looked up.
            ShowElasticWindow(DictionaryAddIn.MessageKey02, DictionaryAddIn.SecondGridForm)
            DictionaryAddIn.SecondGridForm.GPTable1 = StringTable.ReadString(779894)
            DictionaryAddIn.SecondGridForm.GPTable2 = ""
            OpenSpecs(DictionaryAddIn.SecondGridForm, False, DictionaryAddIn.CustomerAddressWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerAddressWindow.AddressCode.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnComponentItemLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey29, DictionaryAddIn.ComponentItemGridForm)
            DictionaryAddIn.ComponentItemGridForm.GPTable1 = StringTable.ReadString(780829)
            ' This is the only handler that sets a non-empty GPTable2, reading a second
            ' StringTable entry alongside GPTable1.
            DictionaryAddIn.ComponentItemGridForm.GPTable2 = StringTable.ReadString(780844)
            ' The parent item comes from the window header and the component item from the
            ' component entry section.
            OpenSpecs(DictionaryAddIn.ComponentItemGridForm, False, DictionaryAddIn.BillOfMaterialsWindow.ItemNumber.Value.ToString(), DictionaryAddIn.BillOfMaterialsWindow.BmBillMaintenanceCompEntry.ComponentItemNumber.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnTrxLineLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey30, DictionaryAddIn.TrxLineGridForm)
            ' Both the header item number and the item number of the selected line scroll are
            ' passed, in positions two and three, and the two can differ.
            OpenSpecs(DictionaryAddIn.TrxLineGridForm, False, DictionaryAddIn.TrxEntryWindow.TrxId.Value.ToString(), DictionaryAddIn.TrxEntryWindow.ItemNumber.Value.ToString(), DictionaryAddIn.TrxEntryWindow.LineScroll.ItemNumber.Value.ToString(), "", "", "", "")
        End Sub

        Public Shared Sub OnTrxInquiryLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey31, DictionaryAddIn.TrxInquiryGridForm)
            ' Follows the same header-plus-selected-line pattern as the transaction line lookup,
            ' using the inquiry scroll.
            OpenSpecs(DictionaryAddIn.TrxInquiryGridForm, False, DictionaryAddIn.TrxInquiryWindow.TrxId.Value.ToString(), DictionaryAddIn.TrxInquiryWindow.ItemNumber.Value.ToString(), DictionaryAddIn.TrxInquiryWindow.BmTrxInquiryScroll.ItemNumber.Value.ToString(), "", "", "", "")
        End Sub

        Public Shared Sub OnItemNumberLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey17, DictionaryAddIn.FifthGridForm)
            DictionaryAddIn.FifthGridForm.GPTable1 = StringTable.ReadString(779909)
            DictionaryAddIn.FifthGridForm.GPTable2 = ""
            OpenSpecs(DictionaryAddIn.FifthGridForm, False, DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString(), "", "", "", "", "", "")
        End Sub

        Public Shared Sub OnStockCountLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey46, DictionaryAddIn.StockCountGridForm)
            DictionaryAddIn.StockCountGridForm.GPTable1 = StringTable.ReadString(780859)
            DictionaryAddIn.StockCountGridForm.GPTable2 = ""
            ' The stock count ID is paired with the item number of the selected line. Only the
            ' item number is trimmed.
            OpenSpecs(DictionaryAddIn.StockCountGridForm, False, DictionaryAddIn.StockCountWindow.StockCountId.Value.ToString(), DictionaryAddIn.StockCountWindow.LineScroll.ItemNumber.Value.ToString().Trim(), "", "", "", "", "")
        End Sub

        Public Shared Sub OnLocationCodeLookup(sender As Object, e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey44, DictionaryAddIn.LocationGridForm)
            DictionaryAddIn.LocationGridForm.GPTable1 = StringTable.ReadString(780874)
            DictionaryAddIn.LocationGridForm.GPTable2 = ""
            ' The location code is passed untrimmed, unlike the location bin lookup above, which
            ' trims it.
            OpenSpecs(DictionaryAddIn.LocationGridForm, False, DictionaryAddIn.LocationWindow.LocationCode.Value.ToString(), "", "", "", "", "", "")
        End Sub
    End Class
End Namespace
