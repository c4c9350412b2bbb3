Namespace App
Partial Class FormEventHandlers
    Public Shared Sub OpenInventoryDocumentInquiry(ByVal sender as object, ByVal e as System.EventArgs)
       SaveForm(DictionaryAddIn.IvTransactionForm, False, "", DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub OpenInventoryDocumentLookup(ByVal sender as object, ByVal e as System.EventArgs)
      Dim result As Object = SaveForm(DictionaryAddIn.IvTransactionForm, False, "", DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub ProcessTransferScroll(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            Dim result As Object = SaveFormData(DictionaryAddIn.IvTransferForm, DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
            ClearForm(DictionaryAddIn.IvTransferForm)
        End If
    End Sub

    Public Shared Sub ProcessLocationBin(ByVal sender as object, ByVal e as System.EventArgs)
      If sender.Success = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.LocationBinForm, DictionaryAddIn.LocationBinWindow.LocationCode.Value.Trim, DictionaryAddIn.LocationBinWindow.LineScroll.Bin.Value.Trim, "", "", "", "")
        ClearForm(DictionaryAddIn.LocationBinForm)
      End If
    End Sub

    Public Shared Sub OpenTransferScroll(ByVal sender as object, ByVal e as System.EventArgs)
      Dim result As Object = SaveFormData(DictionaryAddIn.IvTransferForm, DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub OpenTransferDocumentQuery(ByVal sender as object, ByVal e as System.EventArgs)
     OpenSpecs(DictionaryAddIn.IvTransferForm, False, DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "", "")
    End Sub

    Public Shared Sub OpenTransferDetailInquiry(ByVal sender as object, ByVal e as System.EventArgs)
     Dim result As Object = SaveForm(DictionaryAddIn.IvTransferDetailForm, False, "", DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub OpenTransferDetailLookup(ByVal sender as object, ByVal e as System.EventArgs)
     Dim result As Object = SaveForm(DictionaryAddIn.IvTransferDetailForm, False, "", DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub OpenTransferHistory(ByVal sender as object, ByVal e as System.EventArgs)
     Dim result As Object = SaveForm(DictionaryAddIn.IvTransferHistoryForm, False, "", DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub OpenTransferHistoryLookup(ByVal sender as object, ByVal e as System.EventArgs)
      Dim result As Object = SaveForm(DictionaryAddIn.IvTransferHistoryForm, False, "", DictionaryAddIn.IvTransferWindow.IvDocumentType.Value.ToString, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, DictionaryAddIn.IvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub OpenBinTransferItem(ByVal sender as object, ByVal e as System.EventArgs)
      Dim result As Object = SaveForm(DictionaryAddIn.BinTransferForm, False, "", DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString, DictionaryAddIn.BinTransferLotWindow.ItemNumber.Value.ToString(), "", "", "", "")
    End Sub

    Public Shared Sub OpenSelectedLotInquiry(ByVal sender as object, ByVal e as System.EventArgs)
      Dim result As Object = SaveForm(DictionaryAddIn.BinTransferForm, False, "", DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString, DictionaryAddIn.BinTransferLotWindow.ItemNumber.Value.ToString(), DictionaryAddIn.BinTransferLotWindow.SelLotScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.BinTransferLotWindow.SelLotScroll.SequenceNumber.Value.ToString().Trim(), "", "")
    End Sub

    Public Shared Sub OpenLocalFillItem(ByVal sender as object, ByVal e as System.EventArgs)
     Dim result As Object = SaveForm(DictionaryAddIn.LocalFillForm, False, "", DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString, DictionaryAddIn.LocalFillWindow.ItemNumber.Value.ToString(), "", "", "", "")
    End Sub

    Public Shared Sub OpenLocalFillSelection(ByVal sender as object, ByVal e as System.EventArgs)
     SaveForm(DictionaryAddIn.LocalFillForm, False, "", DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber.Value.ToString, DictionaryAddIn.LocalFillWindow.ItemNumber.Value.ToString(), DictionaryAddIn.LocalFillWindow.LocalFillSelScroll.Value.ToString, "", "", "")
    End Sub

    Public Shared Sub ProcessEmployeeRecord(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            Dim result As Object = SaveFormData(DictionaryAddIn.EmployeeForm, DictionaryAddIn.PaUprEmployeeMntWindow.EmployeeId.Value.ToString, "", "", "", "", "")
            ClearForm(DictionaryAddIn.EmployeeForm)
        End If
    End Sub

    Public Shared Sub ProcessEmployeeDeduction(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            SaveFormData(DictionaryAddIn.EmployeeDeductionForm, DictionaryAddIn.EmployeeDeductionWindow.EmployeeId.Value.ToString, DictionaryAddIn.EmployeeDeductionWindow.Deduction.Value.ToString, "", "", "", "")
            ClearForm(DictionaryAddIn.EmployeeDeductionForm)
        End If
    End Sub

    Public Shared Sub ProcessEmployeeBenefit(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            Dim result As Object = SaveFormData(DictionaryAddIn.EmployeeBenefitForm, DictionaryAddIn.EmployeeBenefitWindow.EmployeeId.Value.ToString, DictionaryAddIn.EmployeeBenefitWindow.Benefit.Value.ToString, "", "", "", "")
            ClearForm(DictionaryAddIn.EmployeeBenefitForm)
        End If
    End Sub

    Public Shared Sub ProcessApplicant(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            Dim result As Object = SaveFormData(DictionaryAddIn.ApplicantForm, DictionaryAddIn.HrApplicantTrackingWindow.ApplicantNumber.Value.ToString, "", "", "", "", "")
            ClearForm(DictionaryAddIn.ApplicantForm)
        End If
    End Sub

    Public Shared Sub ProcessEmployeeEntry(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            SaveFormData(DictionaryAddIn.EmployeeEntryForm, DictionaryAddIn.HrDisciplineWindow.EmpId.Value.ToString, DictionaryAddIn.HrDisciplineWindow.EntryNumber.Value.ToString, "", "", "", "")
            ClearForm(DictionaryAddIn.EmployeeEntryForm)
        End If
    End Sub

    Public Shared Sub ProcessPaymentTerms(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            Dim result As Object = SaveFormData(DictionaryAddIn.PaymentTermsForm, DictionaryAddIn.PaymentTermsWindow.PaymentTermsId.Value.Trim, "", "", "", "", "")
            ClearForm(DictionaryAddIn.PaymentTermsForm)
        End If
    End Sub

    Public Shared Sub ProcessUser(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            SaveFormData(DictionaryAddIn.UserForm, DictionaryAddIn.UserWindow.UserId.Value.ToString, "", "", "", "", "")
            ClearForm(DictionaryAddIn.UserForm)
        End If
    End Sub

    Public Shared Sub ProcessCustomer(ByVal sender as object, ByVal e as System.EventArgs)
        If sender.Success = True Then
            Dim result As Object = SaveFormData(DictionaryAddIn.FirstGridForm, DictionaryAddIn.CustomerWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
            ClearForm(DictionaryAddIn.FirstGridForm)
        End If
    End Sub

    Public Shared Sub ReleaseMainWindow(ByVal sender as object, ByVal e as System.EventArgs)
        If DictionaryAddIn.CustomerInquiryElastic Is Nothing = False Then
            DictionaryAddIn.CustomerInquiryElastic.ReleaseFocus()
            Dim result As Object = DictionaryAddIn.CustomerInquiryElastic.OrganizeWindows()
        End If
    End Sub

    Public Shared Sub ReleaseInquiryWindow(ByVal sender as object, ByVal e as System.EventArgs)
        If DictionaryAddIn.InquiryWindow Is Nothing = False Then
            DictionaryAddIn.InquiryWindow.ReleaseFocus()
            Dim result As Object = DictionaryAddIn.InquiryWindow.OrganizeWindows()
        End If
    End Sub

    Public Shared Sub ReleaseLookupWindow(ByVal sender as object, ByVal e as System.EventArgs)
        If DictionaryAddIn.LookupWindow Is Nothing = False Then
            DictionaryAddIn.LookupWindow.ReleaseFocus()
            Dim result As Object = DictionaryAddIn.LookupWindow.OrganizeWindows()
        End If
    End Sub

    Public Shared Sub ReleaseDetailWindow(ByVal sender as object, ByVal e as System.EventArgs)
    if DictionaryAddIn.DetailWindow is nothing = false then
    DictionaryAddIn.DetailWindow.ReleaseFocus()
    DictionaryAddIn.DetailWindow.OrganizeWindows()
    End If
    End Sub
End Class
End Namespace
