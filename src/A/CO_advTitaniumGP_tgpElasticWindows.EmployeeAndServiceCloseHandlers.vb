' Close handlers for several extension forms and event handlers that save, display and delete
' extension records for host windows, all working through shared static fields on
' CO_advTitaniumGP_TitaniumGP. Each close handler checks a one-shot cancel flag: if it is set, the
' flag is reset and the form stays open; otherwise the form is closed, its field is set to Nothing
' and its "extended" flag is cleared. Save handlers act only when the sender's SmartKey is True,
' passing the window's key values to CO_UpdateRecord and then clearing the extension form. Change
' handlers pass the window's current key values to CO_DisplayRecord. Every handler reports errors
' through CO_advTitaniumGP_Common.handleError and rethrows them.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Runs when the host employee window closes and keeps the employee extension form in step with
    ''' it, using CO_CancelWindowClose_Employee as a one-shot skip.
    ''' </summary>
    Public Shared Sub CO_CloseEmployeeExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'HR code section
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Employee Then
                ' The cancel flag is reset here, so only this one close event is skipped and the
                ' next one tears the form down.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Employee = False
            Else
                ' The Nothing check covers a window closing when no extension form was ever
                ' opened, or one already torn down by an earlier close.
                If CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee IsNot Nothing Then
                    ' Close runs before the field is set to Nothing so the form is shut while a
                    ' reference to it still exists; afterwards the field holds no disposed form.
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee = Nothing
                End If
                ' The extended flag is cleared even when no form existed, so it ends up False
                ' after every close that was not cancelled.
                CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeMaintenanceExtended = False
            End If
        Catch ex As Exception
            ' handleError reports the failure, and the bare Throw passes the same exception, with
            ' its original stack trace, back to the event source.
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same close-or-skip pattern as the employee handler, driven by the deduction cancel flag,
    ''' form field and extended flag.
    ''' </summary>
    Public Shared Sub CO_CloseEmployeeDeductionExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'HR code section
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeDeduction Then
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeDeduction = False
            Else
                If CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction IsNot Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction = Nothing
                End If
                CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeDeductionExtended = False
            End If
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same close-or-skip pattern for the benefit extension form and its flags.
    ''' </summary>
    Public Shared Sub CO_CloseEmployeeBenefitExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'HR code section
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeBenefit Then
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeBenefit = False
            Else
                If CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit IsNot Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit = Nothing
                End If
                CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeBenefitExtended = False
            End If
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same close-or-skip pattern; the HR application window is tied to the CO_fExtApplicant form
    ''' field.
    ''' </summary>
    Public Shared Sub CO_CloseHRApplicationExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'HR code section
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_HRApplication Then
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_HRApplication = False
            Else
                If CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant IsNot Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant = Nothing
                End If
                CO_advTitaniumGP_TitaniumGP.CO_IsHRApplicationExtended = False
            End If
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same close-or-skip pattern for the discipline extension form and its flags.
    ''' </summary>
    Public Shared Sub CO_CloseHRDisciplineExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'HR code section
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_HRDiscipline Then
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_HRDiscipline = False
            Else
                If CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline IsNot Nothing Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline.Close()
                    CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline = Nothing
                End If
                CO_advTitaniumGP_TitaniumGP.CO_IsHRDisciplineExtended = False
            End If
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same close-or-skip logic as the HR handlers but wraps it in an inner Try that
    ''' captures failures rather than rethrowing them.
    ''' </summary>
    Public Shared Sub CO_CloseSYPaymentTermsExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        ' customError holds any exception caught by the inner Try and is passed to handleError as
        ' an extra argument.
        Dim customError As Exception = Nothing
        Try
            ' Anything thrown while checking the flag, closing the form or clearing fields lands
            ' in the inner Catch.
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SYPaymentTerms Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SYPaymentTerms = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms IsNot Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsPaymentTermsExtended = False
                End If
            Catch innerEx As Exception
                ' The inner Catch only stores the exception and does not rethrow it, so a failed
                ' close still lets the handler return normally, with any fields after the failing
                ' step left unchanged.
                customError = innerEx
            End Try
        Catch ex As Exception
            ' This outer Catch handles only exceptions that escape the inner Try, and passes along
            ' whatever customError holds at that point.
            CO_advTitaniumGP_Common.handleError(ex, sender, e, customError)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same captured-error close pattern for the user setup extension form; its extended flag is
    ''' CO_IsUserSetupExtended.
    ''' </summary>
    Public Shared Sub CO_CloseUserSetupExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim customError As Exception = Nothing
        Try
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_UserSetup Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_UserSetup = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup IsNot Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsUserSetupExtended = False
                End If
            Catch innerEx As Exception
                ' As in the payment terms handler, the close error is kept here and not rethrown.
                customError = innerEx
            End Try
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e, customError)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same captured-error close pattern for the account lookup extension form and its flags.
    ''' </summary>
    Public Shared Sub CO_CloseAccountLookupExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim customError As Exception = Nothing
        Try
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AccountLookup Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AccountLookup = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fExtAccountLookup IsNot Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtAccountLookup.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtAccountLookup = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsAccountLookupExtended = False
                End If
            Catch innerEx As Exception
                customError = innerEx
            End Try
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e, customError)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same captured-error close pattern; the RMA entry update form is paired with the
    ''' CO_IsRMAEntryExtended flag.
    ''' </summary>
    Public Shared Sub CO_CloseRMAEntryUpdateExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim customError As Exception = Nothing
        Try
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_RMAEntryUpdate Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_RMAEntryUpdate = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate IsNot Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsRMAEntryExtended = False
                End If
            Catch innerEx As Exception
                customError = innerEx
            End Try
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e, customError)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same captured-error close pattern for the equipment maintenance extension form.
    ''' </summary>
    Public Shared Sub CO_CloseEquipmentMaintExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim customError As Exception = Nothing
        Try
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EquipmentMaint Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EquipmentMaint = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint IsNot Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsEquipmentMaintExtended = False
                End If
            Catch innerEx As Exception
                customError = innerEx
            End Try
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e, customError)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same captured-error close pattern for the deferrals extension form.
    ''' </summary>
    Public Shared Sub CO_CloseDeferralsExtensionWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim customError As Exception = Nothing
        Try
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Deferrals Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Deferrals = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fExtDeferrals IsNot Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtDeferrals.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtDeferrals = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsDeferralsExtended = False
                End If
            Catch innerEx As Exception
                customError = innerEx
            End Try
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e, customError)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same captured-error close pattern; the transaction dimension code window is tied to
    ''' CO_fExtAATrxDimCode and CO_IsAATrxDimCodeMntExtended.
    ''' </summary>
    Public Shared Sub CO_CloseAATrxDimCodeMntWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim customError As Exception = Nothing
        Try
            Try
                If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AATrxDimCodeMnt Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_AATrxDimCodeMnt = False
                Else
                    If CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode IsNot Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode.Close()
                        CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode = Nothing
                    End If
                    CO_advTitaniumGP_TitaniumGP.CO_IsAATrxDimCodeMntExtended = False
                End If
            Catch innerEx As Exception
                customError = innerEx
            End Try
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e, customError)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves the company extension record, using the intercompany ID from the host globals as its
    ''' only key and leaving the other five key slots empty.
    ''' </summary>
    Public Shared Sub CO_tnCompanySetup_Save(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' sender is typed Object, so SmartKey is resolved by late binding at run time; if it
            ' is not True, nothing is saved and the form is not cleared.
            If sender.SmartKey = True Then
                'Update the current record.
                Dim lRecordUpdated As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCompany, Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.ToString, "", "", "", "", "")
                ' The form is passed to CO_UpdateRecord before it is cleared, so the update sees
                ' the values as they were when the save happened.
                CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtCompany)
            End If
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves the internet address extension record, keyed by the host window's master type, master
    ''' ID and address code in that order.
    ''' </summary>
    Public Shared Sub CO_tnInternetAddress_Save(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'This save updates the record that is currently found in the window
            If sender.SmartKey = True Then
                'Update the current record.
                Dim lRecordUpdated As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.LocalMasterType.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.MasterId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.AddressCode.Value.ToString, "", "", "")
                ' This clears CO_fExtInternetAddress after the save.
                CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress)
            End If
        Catch ex As Exception
            ' As in the other save handlers, the error is reported and then rethrown to the
            ' caller.
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves the receivables extension record, keyed by document type, document number and customer
    ''' number read from the host window.
    ''' </summary>
    Public Shared Sub CO_tnReceivables_Save(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' A False SmartKey leaves both the extension record and the form untouched.
            If sender.SmartKey = True Then
                'Update the current record.
                Dim lRecordUpdated As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables, CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.DocumentType.Value.ToString.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.RmDocumentNumberWork.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.CustomerNumber.Value.Trim, "", "", "")
                ' The form is cleared only after CO_UpdateRecord has returned; if the update
                ' throws, the Catch is reached first and the form keeps its values.
                CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables)
            End If
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Shows the site extension record for the location code now in the host window; the True
    ''' argument and the location code are the only non-empty values passed.
    ''' </summary>
    Public Shared Sub CO_tnSite_Location_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The location code is passed untrimmed, unlike the receivables save, which trims its
            ' keys.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSite, True, CO_advTitaniumGP_TitaniumGP.CO_tnSiteWindow.LocationCode.Value, "", "", "", "", "")
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same lookup as the site handler, but against the bin maintenance window and its own
    ''' extension form.
    ''' </summary>
    Public Shared Sub CO_tnSiteBinMaint_Location_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        'This display procedure allows the window populate the current open record
        Try
            ' Only the location code is used as a key, so each location maps to a single extension
            ' record on this form.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint, True, CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.LocationCode.Value, "", "", "", "", "")
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Fires when the item number changes and looks up the item quantities extension record by the
    ''' item number and location code together.
    ''' </summary>
    Public Shared Sub CO_tnItemQuantities_Itemnumber_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'This saved display routine locates and displays the appropriate record
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.ItemNumber.Value, CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.LocationCode.Value, "", "", "", "")
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Fires when the location code changes and makes the same call as the item number handler.
    ''' Whichever field changes, both current values are read; for example, a new item with an
    ''' unchanged location looks up that item at the old location.
    ''' </summary>
    Public Shared Sub CO_tnItemQuantities_LocationCode_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'This saved display routine locates and displays the appropriate record
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.ItemNumber.Value, CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.LocationCode.Value, "", "", "", "")
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Shows the item vendor extension record keyed by item number first and vendor ID second, both
    ''' read from the host window when the change fires.
    ''' </summary>
    Public Shared Sub CO_tnItemVendor_Change(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'This saved display routine locates and displays the appropriate record
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.ItemNumber.Value, CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.VendorId.Value, "", "", "", "")
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Deletes using the same item and vendor keys as the display call above, after a blank modify
    ''' key number.
    ''' </summary>
    Public Shared Sub CO_tnItemVendor_Delete(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The item and vendor values are read from the window when the delete event fires, so they
        ' must still hold the keys of the record being removed.
        Try
            ' The result of CO_DeleteRecord is stored in lRecordDeleted, and errors from the call
            ' go to the Catch below.
            Dim lRecordDeleted As Object = CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor, True, "", CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.ItemNumber.Value, CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.VendorId.Value, "", "", "", "")
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Shows the price sheet extension record keyed by price sheet ID and the ItemNumber field of
    ''' the price sheet scroll.
    ''' </summary>
    Public Shared Sub CO_tnPriceSheet_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'This saved display routine locates and displays the appropriate record
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet, True, CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value, CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetScroll.ItemNumber.Value, "", "", "", "")
        Catch ex As Exception
            CO_advTitaniumGP_Common.handleError(ex, sender, e)
            Throw
        End Try
    End Sub
End Class
End Namespace
