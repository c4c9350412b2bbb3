' Event handlers that clear or close the extension forms shown beside host windows, all working
' through shared fields on CO_advTitaniumGP_TitaniumGP rather than instance state, so there is one
' stored form, one cancel flag and one "extended" flag per window kind. Three handlers pass a
' stored form reference to CO_ClearExtensionForm to reset its contents without closing it. The
' remaining handlers follow one close sequence: a one-shot cancel flag is checked and consumed
' first, then a missing form only resets its "extended" flag, and otherwise the form is closed,
' its reference dropped and the flag reset, in that order. Every handler passes exceptions to
' CO_ErrorHandler with the original sender and event args and then rethrows, so the event source
' still sees the failure.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows


    '------------------------------------------------------------------------
    '<Summary>
    'Sub: CO_tnJE_I_ClearRecord
    '	 Clears itemized j/e entry window
    '</Summary>
#Region "CO_tnJE_I_ClearRecord"
    ''' <summary>
    ''' Has the EventHandler shape (sender, EventArgs), so it can be attached directly to a
    ''' clear-record event. It does not test CO_fExtJEntry_I first, so whatever that field holds at
    ''' the time, Nothing included, is what CO_ClearExtensionForm receives.
    ''' </summary>
    Public Shared Sub CO_tnJE_I_ClearRecord(ByVal sender As Object, ByVal e As EventArgs)
        Try

            'Clears the extension
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I)

        Catch Ex As Exception
            ' The original sender and e go along with the exception, so CO_ErrorHandler sees the
            ' same context the handler was called with.
            CO_ErrorHandler(Ex, sender, e)
            ' A bare Throw rethrows the same exception with its stack trace intact, so the caller
            ' still gets the failure after CO_ErrorHandler has run; Throw Ex would restart the
            ' trace at this line instead.
            Throw

        End Try

    End Sub
#End Region
    '------------------------------------------------------------------------
    '<Summary>
    'Sub: CO_tnVendor_ClearRecord
    'Purpose: Clear Record Toolbar Button on Extended Vendor Window
    '</Summary>
#Region "CO_tnVendor_ClearRecord"
    ''' <summary>
    ''' Same clear pattern as the itemized journal entry handler, aimed at the form held in
    ''' CO_fExtVendor; no cancel flag or "extended" flag is read or changed, and the form stays
    ''' open.
    ''' </summary>
    Public Shared Sub CO_tnVendor_ClearRecord(ByVal sender As Object, ByVal e As EventArgs)
        Try

            'Clears the extension
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor)

        Catch Ex As Exception
            ' Runs before the rethrow, so the handler sees the error even though the exception
            ' keeps propagating.
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    'Sub: CO_tnVendAddr_ClearRecord
    'Purpose: Clear Record Toolbar Button on Extended Vendor Address Window
    '</Summary>
#Region "CO_tnVendAddr_ClearRecord "
    ''' <summary>
    ''' Clears the form stored in CO_fExtVendAddr. Like the other clear handlers it leaves the form
    ''' reference in place and does not check it for Nothing before the call.
    ''' </summary>
    Public Shared Sub CO_tnVendAddr_ClearRecord(ByVal sender As Object, ByVal e As EventArgs)
        Try

            'Clears the extension
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr)

        Catch Ex As Exception
            ' Error path matches every other handler here: report with the original arguments,
            ' then rethrow.
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    'Sub: CO_CloseCompanyExtensionWindow
    'Purpose: Close the extension
    '</Summary>
#Region "CO_CloseCompanyExtensionWindow"
    ''' <summary>
    ''' Close sequence for the company setup extension. Example: with CO_CancelWindowClose_Company =
    ''' True and the form open, the first call only resets the flag to False and returns, leaving
    ''' the form open and CO_IsCompanySetupExtended unchanged; a second call finds the flag False,
    ''' closes the form, sets CO_fExtCompany to Nothing and CO_IsCompanySetupExtended to False.
    ''' </summary>
    Public Shared Sub CO_CloseCompanyExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'Close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Company Then
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Company = False
                Exit Sub
            End If
            ' With no form stored there is nothing to close, but the extended flag is still forced
            ' to False, so it ends False on both this path and the normal close path.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtCompany Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsCompanySetupExtended = False
                Exit Sub
            End If
            ' Close is called before the reference is cleared; if Close throws, the field still
            ' points at the form, the flag stays as it was, and the Catch block takes over.
            CO_advTitaniumGP_TitaniumGP.CO_fExtCompany.Close()
            ' Once the reference is Nothing, a repeated call takes the Nothing branch above
            ' instead of calling Close a second time on the same form.
            CO_advTitaniumGP_TitaniumGP.CO_fExtCompany = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsCompanySetupExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try
    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    'Sub: CO_CloseInternetAddressExtensionWindow	
    'Purpose: Close the extension
    '</Summary>
#Region "CO_CloseInternetAddressExtensionWindow	"
    ''' <summary>
    ''' Same three-way close sequence as the company handler, using the internet address cancel
    ''' flag, form field and extended flag.
    ''' </summary>
    Public Shared Sub CO_CloseInternetAddressExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'Close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InternetAddress Then
                ' Consumed here so only the one close that the flag was set for is skipped.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_InternetAddress = False
                Exit Sub
            End If
            ' Guard against a close request when no internet address form was ever stored or it
            ' was already closed.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsInternetAddressExtended = False
                Exit Sub
            End If
            ' Field is cleared and flag reset only after Close returns normally.
            CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsInternetAddressExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    'Sub: CO_CloseActMaintExtensionWindow	
    'Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseActMaintExtensionWindow	"
    ''' <summary>
    ''' Close sequence for the account maintenance extension; the form field is CO_fExtActMaint
    ''' while the state flag is CO_IsAccountMaintenanceExtended, so both names must be changed
    ''' together if either moves.
    ''' </summary>
    Public Shared Sub CO_CloseActMaintExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ActMaint Then
                ' One-shot: after this reset the next call closes the form as usual.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ActMaint = False
                Exit Sub
            End If
            ' A missing form still clears CO_IsAccountMaintenanceExtended, so the flag cannot stay
            ' True through this path.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsAccountMaintenanceExtended = False
                Exit Sub
            End If
            ' Order matters: close first, then drop the reference, then reset the flag.
            CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsAccountMaintenanceExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw
        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseGLSegmentExtensionWindow
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseGLSegmentExtensionWindow"
    ''' <summary>
    ''' Close sequence for the GL segment extension, driven by CO_CancelWindowClose_GLSegment,
    ''' CO_fExtGLSegment and CO_IsGlSegmentExtended.
    ''' </summary>
    Public Shared Sub CO_CloseGLSegmentExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_GLSegment Then
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_GLSegment = False
                Exit Sub
            End If
            ' No form stored means only the flag is reset.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsGlSegmentExtended = False
                Exit Sub
            End If
            ' If Close throws, CO_fExtGLSegment keeps its reference and the exception is reported
            ' and rethrown.
            CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsGlSegmentExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw
        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseJEExtensionWindow
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseJEExtensionWindow	"
    ''' <summary>
    ''' Closes the journal entry extension stored in CO_fExtJEntry; its state flag is
    ''' CO_IsTransactionEntryExtended, which is separate from the flag used for the itemized entry
    ''' form.
    ''' </summary>
    Public Shared Sub CO_CloseJEExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'Close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_JE Then
                ' Consuming the flag here means a skipped close leaves the form, its reference and
                ' CO_IsTransactionEntryExtended untouched.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_JE = False
                Exit Sub
            End If
            ' Only the extended flag is reset when there is no form to close.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsTransactionEntryExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsTransactionEntryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try
    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseJE_I_ExtensionWindow	
    '	Purpose: Close the itemized j/e entry window
    '</Summary>
#Region "CO_CloseJE_I_ExtensionWindow"
    ''' <summary>
    ''' Closes the itemized journal entry form in CO_fExtJEntry_I, the same field
    ''' CO_tnJE_I_ClearRecord passes to CO_ClearExtensionForm; after a full close that field is
    ''' Nothing, and a later clear call passes Nothing on.
    ''' </summary>
    Public Shared Sub CO_CloseJE_I_ExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'Close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_JE_I Then
                ' Reset of the itemized cancel flag; it does not affect CO_CancelWindowClose_JE.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_JE_I = False
                Exit Sub
            End If
            ' Nothing stored, so only CO_IsTransactionEntry_I_Extended is reset.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsTransactionEntry_I_Extended = False
                Exit Sub
            End If
            ' Close, clear the reference, reset the flag, in the same order as the other close
            ' handlers.
            CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsTransactionEntry_I_Extended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw
        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseCustomerExtensionWindow 	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseCustomerExtensionWindow 	"
    ''' <summary>
    ''' The customer close differs from the others in one step: the form's CO_tmrWindows timer is
    ''' disabled before the form is closed.
    ''' </summary>
    Public Shared Sub CO_CloseCustomerExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Customer Then
                ' A skipped close returns before the timer is touched, so the timer keeps its
                ' current state.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Customer = False
                Exit Sub
            End If
            ' When no customer form is stored there is no timer to stop, and only
            ' CO_IsCustomerMaintenanceExtended is reset.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsCustomerMaintenanceExtended = False
                Exit Sub
            End If

            ' Disabling comes before Close so the timer is stopped while the form is still intact;
            ' if this line throws, the form stays open and the field and flag are left as they
            ' were.
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer.CO_tmrWindows.Enabled = False
            ' Close runs with the timer already off; the reference and flag are cleared only if it
            ' returns normally.
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsCustomerMaintenanceExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseCustomerInquiryExtensionWindow	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseCustomerInquiryExtensionWindow	"
    ''' <summary>
    ''' Close sequence for the customer inquiry extension, with its own cancel flag, form field and
    ''' extended flag.
    ''' </summary>
    Public Shared Sub CO_CloseCustomerInquiryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'Close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustomerInquiry Then
                ' One skipped close per time the flag is set.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustomerInquiry = False
                Exit Sub
            End If
            ' Only the flag is reset when no inquiry form is stored.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsCustomerInquiryExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsCustomerInquiryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseItemInquiryExtensionWindow	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseItemInquiryExtensionWindow	"
    ''' <summary>
    ''' Close sequence for the item inquiry extension; no timer or other per-form cleanup happens
    ''' before Close.
    ''' </summary>
    Public Shared Sub CO_CloseItemInquiryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemInquiry Then
                ' Resetting before Exit Sub keeps the flag from blocking every later close.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemInquiry = False
                Exit Sub
            End If
            ' Missing form path: flag to False and return.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsItemInquiryExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsItemInquiryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseLotNumberInquiryExtensionWindow	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseLotNumberInquiryExtensionWindow	"
    ''' <summary>
    ''' Close sequence for the lot number inquiry extension.
    ''' </summary>
    Public Shared Sub CO_CloseLotNumberInquiryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_LotNumberInquiry Then
                ' Consumed so the following close request proceeds normally.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_LotNumberInquiry = False
                Exit Sub
            End If
            ' If the form was never stored or was already closed, only the extended flag changes.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtLotNumberInquiry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsLotNumberInquiryExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtLotNumberInquiry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtLotNumberInquiry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsLotNumberInquiryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseSerialNumberInquiryExtensionWindow	
    '	Purpose: Close the extension
    '</Summary>
#Region "CO_CloseSerialNumberInquiryExtensionWindow"
    ''' <summary>
    ''' Close sequence for the serial number inquiry extension.
    ''' </summary>
    Public Shared Sub CO_CloseSerialNumberInquiryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try

            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SerialNumberInquiry Then
                ' Reset of the one-shot cancel flag; the form is left open on this call.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SerialNumberInquiry = False
                Exit Sub
            End If
            ' Only CO_IsSerialNumberInquiryExtended is reset when there is no form.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsSerialNumberInquiryExtended = False
                Exit Sub
            End If
            ' Reference and flag are changed only after a successful Close.
            CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsSerialNumberInquiryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseVendorInquiryExtensionWindow	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseVendorInquiryExtensionWindow	"
    ''' <summary>
    ''' Close sequence for the vendor inquiry extension.
    ''' </summary>
    Public Shared Sub CO_CloseVendorInquiryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendorInquiry Then
                ' A cancelled close leaves CO_fExtVendorInquiry and its flag untouched.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendorInquiry = False
                Exit Sub
            End If
            ' No stored form, so the flag alone is reset.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsVendorInquiryExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsVendorInquiryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseEmployeeInquiryExtensionWindow
    '	Purpose: Close the employee inquiry extension window
    '</Summary>
#Region "CO_CloseEmployeeInquiryExtensionWindow"
    ''' <summary>
    ''' Close sequence for the employee inquiry extension.
    ''' </summary>
    Public Shared Sub CO_CloseEmployeeInquiryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeInquiry Then
                ' One-shot: the next call with the flag False closes the form.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeInquiry = False
                Exit Sub
            End If
            ' Flag is forced to False even though no form exists.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeInquiryExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeInquiryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseCustAddrExtensionWindow
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseCustAddrExtensionWindow"
    ''' <summary>
    ''' Closes the customer address extension held in CO_fExtCustAddr; its state flag is
    ''' CO_IsCustomerAddressMaintenanceExtended.
    ''' </summary>
    Public Shared Sub CO_CloseCustAddrExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustAddr Then
                ' Consumed cancel flag; the form stays open.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustAddr = False
                Exit Sub
            End If
            ' Only the state flag is reset when the field is Nothing.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsCustomerAddressMaintenanceExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsCustomerAddressMaintenanceExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseCustomerItemExtensionWindow
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseCustomerItemExtensionWindow"
    ''' <summary>
    ''' Close sequence for the customer item extension.
    ''' </summary>
    Public Shared Sub CO_CloseCustomerItemExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustomerItem Then
                ' Skips just this close and re-arms normal closing.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustomerItem = False
                Exit Sub
            End If
            ' Nothing to close, so only CO_IsCustomerItemMaintenanceExtended is reset.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsCustomerItemMaintenanceExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsCustomerItemMaintenanceExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseProspectsExtensionWindow	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseProspectsExtensionWindow	"
    ''' <summary>
    ''' Closes the prospects extension; its state flag is named
    ''' CO_IsSalesProspectMaintenanceExtended rather than after the form field CO_fExtProspects.
    ''' </summary>
    Public Shared Sub CO_CloseProspectsExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Prospects Then
                ' One-shot cancel, reset before returning.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Prospects = False
                Exit Sub
            End If
            ' Missing form only resets the flag.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtProspects Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsSalesProspectMaintenanceExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtProspects.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtProspects = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsSalesProspectMaintenanceExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseSalesPersonExtensionWindow
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseSalesPersonExtensionWindow"
    ''' <summary>
    ''' Closes the salesperson extension held in CO_fExtSalesPrs, keyed by
    ''' CO_CancelWindowClose_SalesPerson and CO_IsSalespersonMaintenanceExtended.
    ''' </summary>
    Public Shared Sub CO_CloseSalesPersonExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SalesPerson Then
                ' Reset so only one close is skipped.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SalesPerson = False
                Exit Sub
            End If
            ' Nothing stored, so only the flag is reset.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsSalespersonMaintenanceExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsSalespersonMaintenanceExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseTerritoryExtensionWindow	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseTerritoryExtensionWindow"
    ''' <summary>
    ''' Close sequence for the territory extension, with CO_IsSalesTerritoryMaintenanceExtended as
    ''' its state flag.
    ''' </summary>
    Public Shared Sub CO_CloseTerritoryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Territory Then
                ' Consumed cancel flag; form, field and state flag stay unchanged.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Territory = False
                Exit Sub
            End If
            ' Flag alone is reset when there is no form.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsSalesTerritoryMaintenanceExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsSalesTerritoryMaintenanceExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseReceivablesExtensionWindow
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseReceivablesExtensionWindow	"
    ''' <summary>
    ''' Closes the receivables entry extension in CO_fExtReceivables; its cancel flag is
    ''' CO_CancelWindowClose_ReceivablesEntry, distinct from the receivables inquiry flag used
    ''' below.
    ''' </summary>
    Public Shared Sub CO_CloseReceivablesExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ReceivablesEntry Then
                ' One-shot reset; the receivables inquiry handler's flag is not affected.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ReceivablesEntry = False
                Exit Sub
            End If
            ' Only CO_IsReceivablesEntryExtended is reset when no form is stored.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsReceivablesEntryExtended = False
                Exit Sub
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsReceivablesEntryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region


    '------------------------------------------------------------------------
    '<Summary>
    '	Sub: CO_CloseReceivablesInquiryExtensionWindow	
    '	Purpose: Close the extension window
    '</Summary>
#Region "CO_CloseReceivablesInquiryExtensionWindow"
    ''' <summary>
    ''' Close sequence for the receivables inquiry extension, independent of the receivables entry
    ''' form and its flags.
    ''' </summary>
    Public Shared Sub CO_CloseReceivablesInquiryExtensionWindow(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'close the form
            If CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ReceivablesInquiry Then
                ' Skips this close only; the flag must be set again to skip another.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ReceivablesInquiry = False
                Exit Sub
            End If
            ' Missing form path resets CO_IsReceivablesInquiryExtended and returns.
            If CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_IsReceivablesInquiryExtended = False
                Exit Sub
            End If
            ' Close first; the field and flag are cleared only once Close has returned without an
            ' exception.
            CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry.Close()
            CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry = Nothing
            CO_advTitaniumGP_TitaniumGP.CO_IsReceivablesInquiryExtended = False

        Catch Ex As Exception
            CO_ErrorHandler(Ex, sender, e)
            Throw

        End Try

    End Sub
#End Region

End Class
End Namespace
