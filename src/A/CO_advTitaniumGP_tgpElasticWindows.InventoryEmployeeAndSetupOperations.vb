' Event handlers here link Dynamics GP windows to extension forms held as shared fields on
' CO_advTitaniumGP_TitaniumGP. The windows cover inventory transaction inquiry and transfer, site
' bins, payroll and HR, setup, receivables and bill of materials. Every handler first calls
' CO_ExtendWindow with a window-name field and its extension form, then calls CO_DisplayRecord on
' that same form. It leaves the second, optional argument at its default and passes six strings
' taken from the GP window's key fields. Some handlers set CO_GPTable1 and CO_GPTable2 on the form
' before the display call. A failure goes to CO_ShowError and is then rethrown to the caller.
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Inventory Transaction Inquiry Operations"
    ''' <summary>
    ''' Picks one of three inquiry extension forms, lots, serials or the base inquiry, according to
    ''' which GP window is open.
    ''' </summary>
    Public Shared Sub CO_InvTransInqOperations(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender cast is inside this Try, so a sender that is not a DictionaryForm aborts the
        ' whole lookup through the Catch below.
        Try
            'get sender
            CO_advTitaniumGP_TitaniumGP.CO_TGPItemTransactionInquiry_Sender = CType(sender, DictionaryForm)

            'get window open
            If CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryLotsWindow.IsOpen Then
                'inv trans inquiry lots window
                CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransInquiryLot, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquiryLot)
                ' The lookup key is document type, document number, item number and line sequence
                ' from the parent inquiry window's current scroll line, followed by serial/lot
                ' number and serial/lot sequence from the lots window's current row.
                CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquiryLot, , CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryLotsWindow.IvTransactionInquiryLotsScroll.SerialLotNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryLotsWindow.IvTransactionInquiryLotsScroll.SerialLotSeqNumber.Value.ToString())
            Else
                ' The lots window is tested first, so if the lots and serials windows are both
                ' open, the lots form is the one that is extended.
                If CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquirySerialsWindow.IsOpen Then
                    'inv trans inquiry serials window
                    CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransInquirySerial, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquirySerial)
                    ' A serial has no sequence slot, so the sixth key is an empty string. Here
                    ' SerialLotNumber.Value is passed as it is, with no ToString.
                    CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquirySerial, , CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquirySerialsWindow.IvTransactionInquirySerialsScroll.SerialLotNumber.Value, "")
                Else
                    'inv trans inquiry window
                    CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq)

                    'Added For GP Connector
                    CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq.CO_GPTable1 = "IV00300"
                    ' These two table-name strings are written to the form before CO_DisplayRecord
                    ' runs, so they are in place when the record is shown. The lot and serial
                    ' branches set no table names.
                    CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq.CO_GPTable2 = "IV00800"
                    ' When neither the lots nor the serials window is open, only the four
                    ' line-level keys are filled and the two serial/lot slots are empty strings.
                    CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq, , CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
                End If
            End If
        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its stack trace intact,
            ' after CO_ShowError has reported it.
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Item Transfer"
    ''' <summary>
    ''' Follows the same three-way lots, serials or base branching as the inquiry handler, but for
    ''' the item transfer entry window and its own extension forms.
    ''' </summary>
    Public Shared Sub CO_InvTransferOperations(ByVal sender As Object, ByVal e As EventArgs)
        ' Keeps a failed sender cast so that it can be reported together with any later exception.
        Dim senderError As Exception = Nothing
        Try
            Try
                ' Unlike the inquiry handler, a failed cast here is caught locally, so the
                ' transfer lookup still runs. If nothing later fails, the captured exception is
                ' never reported.
                CO_advTitaniumGP_TitaniumGP.CO_TGPItemTransferEntry_Sender = CType(sender, DictionaryForm)
            Catch ex As Exception
                ' Recorded only. Control continues to the window checks below.
                senderError = ex
            End Try

            'get window open
            If CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferLotsWindow.IsOpen Then
                'inv transfer lots window
                CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferLot, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot)
                ' Both serial/lot values are trimmed before they are passed, so a padded lot
                ' number such as "LOT1   " is sent as "LOT1". The four line-level keys are not
                ' trimmed.
                CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot, , CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentType.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), (CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferLotsWindow.IvTransferSelected.SerialLotNumber.Value.ToString).Trim, (CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferLotsWindow.IvTransferSelected.SerialLotSeqNumber.Value.ToString).Trim)
            Else
                ' As with the inquiry handler, the lots window takes precedence when both
                ' selection windows are open.
                If CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferSerialsWindow.IsOpen Then
                    'inv transfer serials window
                    CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferSerial, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial)
                    ' The serial key comes from LocalSerialsSelected, not from a scroll column,
                    ' and it is trimmed. The sequence slot is left empty.
                    CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial, , CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentType.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), (CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferSerialsWindow.LocalSerialsSelected.Value.ToString).Trim, "")
                Else
                    ' This is the base transfer form, used when neither selection window is open.
                    CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer)

                    'Added For GP Connector
                    CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer.CO_GPTable1 = "IV00300"
                    ' Same table-name pair as the base inquiry form, set before the display call.
                    CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer.CO_GPTable2 = "IV00800"
                    ' The key uses the transfer window's IvDocumentNumber field, not
                    ' DocumentNumber as in the inquiry handler.
                    CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer, , CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentType.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
                End If
            End If
        Catch ex As Exception
            ' Passes the captured sender-cast exception, which may be Nothing, along with the
            ' exception that actually stopped the handler.
            CO_ShowError(ex, sender, e, senderError)
            Throw
        End Try
    End Sub

#End Region

#Region "Site Bin Operations"
    ''' <summary>
    ''' The key is the site and the bin of the current scroll line.
    ''' </summary>
    Public Shared Sub CO_SiteBinOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint, CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint)
            ' Both values are trimmed straight from .Value without ToString, so a padded site such
            ' as "MAIN  " is passed as "MAIN". The remaining four slots are empty.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint, , CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.LocationCode.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.LineScroll.Bin.Value.Trim, "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Employee Operations"
    ''' <summary>
    ''' Shows the employee extension for the employee on the maintenance window, keyed by employee
    ''' ID alone.
    ''' </summary>
    Public Shared Sub CO_EmployeeOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee)

            'Added For GP Connector
            CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee.CO_GPTable1 = "UPR00100"
            ' An empty second table name marks that only CO_GPTable1 is set for this form.
            CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee.CO_GPTable2 = ""
            ' Only the first key slot is used. The employee ID is not trimmed.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee, , CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeWindow.EmployeeId.Value.ToString(), "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Employee Deduction Operations"
    ''' <summary>
    ''' The key is the employee ID plus the deduction code, in that order.
    ''' </summary>
    Public Shared Sub CO_EmployeeDeductionOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction)
            ' The last four slots are empty strings because only two keys identify a deduction.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction, , CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeDeductionWindow.EmployeeId.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeDeductionWindow.Deduction.Value.ToString(), "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Employee Benefit Operations"
    ''' <summary>
    ''' The key is the employee ID plus the benefit code, mirroring the deduction handler.
    ''' </summary>
    Public Shared Sub CO_EmployeeBenefitOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit)
            ' No table names are set on this form before display.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit, , CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeBenefitWindow.EmployeeId.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeBenefitWindow.Benefit.Value.ToString(), "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Applicant Operations"
    ''' <summary>
    ''' Uses the HR applicant window, with the applicant number as the only key.
    ''' </summary>
    Public Shared Sub CO_ApplicantOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant, CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant)
            ' The applicant number is converted with ToString and passed untrimmed.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant, , CO_advTitaniumGP_TitaniumGP.CO_tnHRApplicantWindow.ApplicantNumber.Value.ToString(), "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Discipline Operations"
    ''' <summary>
    ''' The discipline record is keyed only by the employee ID field, EmpId, on the HR discipline
    ''' window.
    ''' </summary>
    Public Shared Sub CO_DisciplineOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline, CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline)
            ' Only one key is passed, so several discipline entries for one employee share the
            ' same key here.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline, , CO_advTitaniumGP_TitaniumGP.CO_tnHRDisciplineWindow.EmpId.Value.ToString(), "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "SY Payment Terms Operations"
    ''' <summary>
    ''' The key is the payment terms ID from the setup window.
    ''' </summary>
    Public Shared Sub CO_SyPaymentTermsOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms, CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms)
            ' This key is trimmed after ToString, unlike most single-key handlers here, so
            ' trailing padding is removed.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms, , CO_advTitaniumGP_TitaniumGP.CO_tnSYPaymentTermsWindow.PaymentTermsId.Value.ToString.Trim, "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "User Setup Operations"
    ''' <summary>
    ''' The key is the user ID from the user setup window.
    ''' </summary>
    Public Shared Sub CO_UserSetupOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup, CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup)
            ' The user ID is passed untrimmed in the first slot.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup, , CO_advTitaniumGP_TitaniumGP.CO_tnUserSetupWindow.UserId.Value.ToString(), "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Collections Management Operations"
    ''' <summary>
    ''' The collections extension is keyed by the customer number on the collections window.
    ''' </summary>
    Public Shared Sub CO_CollMgtOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint, CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt)
            ' Only the first slot is filled.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt, , CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber.Value.ToString(), "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Customer Item Operations"
    ''' <summary>
    ''' The key is the customer number followed by the item number, both untrimmed.
    ''' </summary>
    Public Shared Sub CO_CustomerItemOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem)
            ' Swapping the first two arguments would change the key the form receives, so their
            ' order must stay customer first, then item.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem, , CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.CustomerNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.ItemNumber.Value.ToString(), "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Sales Person Operations"
    ''' <summary>
    ''' Shows the salesperson extension, keyed by salesperson ID.
    ''' </summary>
    Public Shared Sub CO_SalesPersonOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs)

            'Added For GP Connector
            CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs.CO_GPTable1 = "RM00301"
            ' There is a single table name, with the second left empty as for the employee form.
            CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs.CO_GPTable2 = ""
            ' The salesperson ID is passed untrimmed.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs, , CO_advTitaniumGP_TitaniumGP.CO_tnSalesPersonWindow.SalespersonId.Value.ToString(), "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Territory Operations"
    ''' <summary>
    ''' The key is the sales territory ID.
    ''' </summary>
    Public Shared Sub CO_TerritoryOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory)

            'Added For GP Connector
            CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory.CO_GPTable1 = "RM00303"
            ' As with the salesperson form, only one table name is set before display.
            CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory.CO_GPTable2 = ""
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory, , CO_advTitaniumGP_TitaniumGP.CO_tnTerritoryWindow.SalesTerritory.Value.ToString(), "", "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Customer Address Operations"
    ''' <summary>
    ''' The key is the customer number plus the address code, because a customer can have several
    ''' addresses.
    ''' </summary>
    Public Shared Sub CO_CustAddrOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr)

            'Added For GP Connector
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.CO_GPTable1 = "RM00102"
            ' Only one table name is set for the address form.
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.CO_GPTable2 = ""
            ' The customer number comes first and the address code second. Neither is trimmed.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr, , CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.CustomerNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.AddressCode.Value.ToString(), "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Bill Of Materials Operations"
    ''' <summary>
    ''' The key is the parent item and the component currently in the component entry area.
    ''' </summary>
    Public Shared Sub CO_BillOfMaterialsOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials, CO_advTitaniumGP_TitaniumGP.CO_fExtBOM)

            'Added For GP Connector
            CO_advTitaniumGP_TitaniumGP.CO_fExtBOM.CO_GPTable1 = "BM00201"
            ' Both table-name slots are filled for this form, like the base inventory forms.
            CO_advTitaniumGP_TitaniumGP.CO_fExtBOM.CO_GPTable2 = "BM00111"
            ' The key is the parent item number followed by the component item number, with the
            ' last four slots empty.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtBOM, , CO_advTitaniumGP_TitaniumGP.CO_tnBillOfMaterialsWindow.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnBillOfMaterialsWindow.BmBillMaintenanceCompEntry.ComponentItemNumber.Value.ToString(), "", "", "", "")
        Catch ex As Exception
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

#Region "Assembly Entry Operations"
    ''' <summary>
    ''' Uses three keys: the transaction ID, the header item number and the item number on the
    ''' current scroll line.
    ''' </summary>
    Public Shared Sub CO_AssemblyEntryOperations(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly)
            ' The header ItemNumber and the scroll-line ItemNumber are separate fields, passed in
            ' that order as the second and third keys.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly, , CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.TrxId.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.ItemNumber.Value.ToString(), CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.LineScroll.ItemNumber.Value.ToString(), "", "", "")
        Catch ex As Exception
            ' Reports the error the same way as the other handlers, then rethrows it.
            CO_ShowError(ex, sender, e)
            Throw
        End Try
    End Sub
#End Region

End Class
End Namespace
