' Shared event handlers that react to Dynamics GP inquiry, receivables and sales windows. Most
' handlers store the sender in a shared field of CO_advTitaniumGP_TitaniumGP, call CO_ExtendWindow
' with the GP window name and its extension object, set the GP table names on that object, and
' then call CO_DisplayRecord with key values read from the GP window. The five handlers in the
' inquiry region pass CO_bln_Navigate_Restriction_Array. The apply, receivables and SOP entry
' handlers pass CO_bln_Scrollable_Array. The two OpenElastic handlers capture the parent form once
' and call CO_DelayExtendWindow only when a configuration check matches and the extension is
' already extended. Errors are either discarded or passed to CO_advLogging, depending on the
' handler.
#Region " Imports "

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports System.EventArgs
Imports System.Object
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics.Globals
Imports VB = Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Data.SqlTypes
Imports System.Data.Common

#End Region

Namespace A

Partial Public Class CO_advTitaniumGP_tgpElasticWindows


#Region " Start Of Inquiry Windows Calls "
    ' Serial Number Inquiry
    Public Shared Sub CO_SerialNumberInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any exception from the sender assignment, CO_ExtendWindow or CO_DisplayRecord is caught
        ' and dropped with no logging, so the handler simply returns.
        Try
            ' The sender is stored before the window is extended, so it is already in place while
            ' CO_ExtendWindow and CO_DisplayRecord run.
            CO_advTitaniumGP_TitaniumGP.CO_TGPSerialNumberInquiry_Sender = sender
            'Purpose
            '   This function will extend the Window and bring
            '   it to focus.

            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry)

            '   this function will display the record that is
            '   passed to it.
            CO_DisplayRecord( _
                    CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry _
                  , CO_advTitaniumGP_TitaniumGP.CO_bln_Navigate_Restriction_Array _
                  , CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.ItemNumber.Value.ToString _
                  , CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.IvSerialNumberInquiryScroll.SerialNumber.Value.ToString.Trim _
                                     )

        Catch ex As Exception
        End Try
    End Sub

    ' Vendor Inquiry
    Public Shared Sub CO_VendorInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in the serial number handler, the empty catch discards every failure in this block.
        Try
            ' This overwrites whatever sender an earlier vendor inquiry call stored in the shared
            ' field.
            CO_advTitaniumGP_TitaniumGP.CO_TGPVendorInquiry_Sender = sender
            'Purpose
            '   This function will extend the Window and bring
            '   it to focus.

            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry)
            'Setup the file
            CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.CO_GPTable1 = CO_advClassFactory.CO_TGPVendorMaintenance
            ' Both table names are assigned after CO_ExtendWindow and before CO_DisplayRecord, so
            ' they are set on the shared object when the display call receives it. Clearing the
            ' second table stops a value left by an earlier call from staying on the object.
            CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.CO_GPTable2 = CO_cStr_Blank
            '   this function will display the record that is
            '   passed to it.
            CO_DisplayRecord( _
                    CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry _
                  , CO_advTitaniumGP_TitaniumGP.CO_bln_Navigate_Restriction_Array _
                  , CO_advTitaniumGP_TitaniumGP.CO_tnVendorInquiryWindow.VendorId.Value.ToString _
                                     )

        Catch ex As Exception
        End Try
    End Sub

    ' Employee Inquiry
    Public Shared Sub CO_EmployeeInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Failures anywhere in this block are swallowed silently, the same as in the other inquiry
        ' handlers.
        Try
            ' The employee inquiry sender is kept in its own shared field, separate from the other
            ' windows' senders.
            CO_advTitaniumGP_TitaniumGP.CO_TGPEmployeeInquiry_Sender = sender
            'Purpose
            '   This function will extend the Window and bring
            '   it to focus.

            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry)
            'Setup the file
            CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry.CO_GPTable1 = CO_advClassFactory.CO_TGPEmployeeMaster
            ' The second table is blanked because only one key, the employee ID, is passed below.
            ' The ID is passed untrimmed.
            CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry.CO_GPTable2 = CO_cStr_Blank
            '   this function will display the record that is
            '   passed to it.
            CO_DisplayRecord( _
             CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry _
                  , CO_advTitaniumGP_TitaniumGP.CO_bln_Navigate_Restriction_Array _
                  , CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeInquiryWindow.EmployeeId.Value.ToString _
                                     )

        Catch ex As Exception
        End Try
    End Sub

    ' Customer Inquiry
    Public Shared Sub CO_CustomerInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same pattern as the vendor and employee handlers, with an empty catch around the whole
        ' sequence.
        Try
            ' The sender is recorded first so it is set even if extending or displaying later
            ' throws.
            CO_advTitaniumGP_TitaniumGP.CO_TGPCustomerInquiry_Sender = sender
            'Purpose
            '   This function will extend the Window and bring
            '   it to focus.

            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry)
            'Setup the file
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.CO_GPTable1 = "RM00101"
            ' Only this handler sets the first table from a string literal rather than a
            ' CO_advClassFactory constant. The second table is cleared so that a single-key
            ' display follows.
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.CO_GPTable2 = CO_cStr_Blank
            '   this function will display the record that is
            '   passed to it.
            CO_DisplayRecord( _
              CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry _
                  , CO_advTitaniumGP_TitaniumGP.CO_bln_Navigate_Restriction_Array _
                  , CO_advTitaniumGP_TitaniumGP.CO_tnCustomerInquiryWindow.CustomerNumber.Value.ToString _
                                     )

        Catch ex As Exception
        End Try
    End Sub

    ' Sales Prospect Inquiry
    Public Shared Sub CO_ProspectOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The prospect handler works on the sales prospect maintenance window but sits with the
        ' inquiry handlers and uses the navigate restriction array.
        Try
            ' This overwrites any prospect sender stored by an earlier call.
            CO_advTitaniumGP_TitaniumGP.CO_TGPProspect_Sender = sender
            'Purpose
            '   This function will extend the Window and bring
            '   it to focus.

            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtProspects)
            'Setup the file
            CO_advTitaniumGP_TitaniumGP.CO_fExtProspects.CO_GPTable1 = CO_advClassFactory.CO_TGPProspectMaintenance
            ' The second table is cleared before the single prospect ID key is passed untrimmed to
            ' CO_DisplayRecord.
            CO_advTitaniumGP_TitaniumGP.CO_fExtProspects.CO_GPTable2 = CO_cStr_Blank
            '   this function will display the record that is
            '   passed to it.
            CO_DisplayRecord( _
                 CO_advTitaniumGP_TitaniumGP.CO_fExtProspects _
                  , CO_advTitaniumGP_TitaniumGP.CO_bln_Navigate_Restriction_Array _
                  , CO_advTitaniumGP_TitaniumGP.CO_tnProspectsWindow.ProspectId.Value.ToString _
                                     )

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Start Of Transaction Entry Windows Calls "

    ' Apply Sales Documents
    Public Shared Sub CO_ApplySalesDocumentOperations(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Unlike the other transaction handlers, this one sets no table names on its extension
        ' object, so it relies on whatever the shared object already holds.
        Try
            ' Set the sender of this elastic to track who called it
            CO_advTitaniumGP_TitaniumGP.CO_TGPRMCashApply_Sender = sender

            ' Three trimmed keys follow, in this order: the customer number, the header document
            ' number, and the document number of the current row in the applied-document scroll.
            Call CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply, CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument)

            'The function below is used to display a record.

            Call CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument, CO_advTitaniumGP_TitaniumGP.CO_bln_Scrollable_Array, _
                CO_advTitaniumGP_TitaniumGP.CO_tnRMCashApplyWindow.CustomerNumber.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnRMCashApplyWindow.DocumentNumber.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnRMCashApplyWindow.RmAppliedDocumentScroll.DocumentNumber.Value.Trim)


        Catch ex As Exception
        End Try

    End Sub

    ' Sales Transaction Entry
    Public Shared Sub CO_tnSOPEntry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the sender capture is inside this try block. The configuration check and the
        ' delayed extend below are outside it, so exceptions from them reach the caller.
        Try
            ' The sender is captured only once. A value already stored, including one set by
            ' CO_SOPEntryOperations, is kept.
            If CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionEntry_Sender Is Nothing Then
                ' If the sender is not a Window, TryCast yields Nothing. The Parent access then
                ' throws, the exception is caught, and the shared sender stays Nothing until a
                ' later call.
                Dim win As Microsoft.Dexterity.Bridge.Window = TryCast(sender, Microsoft.Dexterity.Bridge.Window)
                ' The stored value is the window's parent form, not the window itself. CType
                ' throws if that parent is not a DictionaryForm, which leaves the field unset.
                CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionEntry_Sender = CType(win.Parent, DictionaryForm)
            End If
        Catch ex As Exception
        End Try
        ' The And operator evaluates both CO_tgpCheckConfig and CO_IsWindowExtended on every call.
        ' The delayed extend happens only when the configuration result equals
        ' CO_TGPClassSOPConfig and the extension is already extended.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_advClassFactory.CO_TGPSOPCheckRMCustomer, CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry, Dynamics.UserId.Value.ToString) = CO_advClassFactory.CO_TGPClassSOPConfig And _
           CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry) = CO_cBln_True Then
            ' CO_DelayExtendWindow is used here instead of CO_ExtendWindow, and no record is
            ' displayed from this handler.
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)
        End If
    End Sub

    ' Sales Transaction Inquiry
    Public Shared Sub CO_tnSOPInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This mirrors CO_tnSOPEntry_OpenElastic but uses the inquiry window name, sender field
        ' and extension object.
        Try
            ' The parent form is stored only when no inquiry sender has been recorded yet.
            If CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionInquiry_Sender Is Nothing Then
                ' A sender that is not a Window makes win Nothing, and the following line throws
                ' into the empty catch.
                Dim win As Microsoft.Dexterity.Bridge.Window = TryCast(sender, Microsoft.Dexterity.Bridge.Window)
                ' The parent is cast to DictionaryForm, and a cast failure is also discarded by
                ' the catch.
                CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionInquiry_Sender = CType(win.Parent, DictionaryForm)
            End If
        Catch ex As Exception
        End Try
        ' Both conditions are evaluated because And does not short-circuit. The configuration key
        ' is the same SOP check constant used for the entry window.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_advClassFactory.CO_TGPSOPCheckRMCustomer, CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry, Dynamics.UserId.Value.ToString) = CO_advClassFactory.CO_TGPClassSOPConfig And _
           CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry) = CO_cBln_True Then
            ' The call runs only when the inquiry extension is already extended and the
            ' configuration matches.
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry)
        End If
    End Sub

#Region " Start Of Receivables Elastic Windows Calls "


    ' Receivables Transaction Entry
    Public Shared Sub CO_ReceivablesOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the sender assignment is protected here. Exceptions from CO_ExtendWindow or
        ' CO_DisplayRecord below propagate to the caller.
        Try
            ' This is stored before the window is extended so the sender is available during the
            ' calls that follow.
            CO_advTitaniumGP_TitaniumGP.CO_TGPReceivablesTransactionEntry_Sender = sender
        Catch error_Renamed As Exception
            ' A failure is logged with the receivables entry identifier and a blank detail, and
            ' execution then continues to extend the window.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_advClassFactory.CO_TGPTitaniumGP, CO_advClassFactory.CO_TGPReceivablesTransactionEntry, CO_cStr_Blank, error_Renamed.Message)
        End Try
        'Purpose
        '   This function will extend the Window and bring
        '   it to focus.
        CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables)
        'Setup the file
        CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables.CO_GPTable1 = CO_advClassFactory.CO_TGPReceivablesTransactionTable
        ' The document type, working document number and customer number are passed as trimmed
        ' strings in that order, after the second table is cleared.
        CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables.CO_GPTable2 = CO_cStr_Blank
        '   this function will display the record that is
        '   passed to it.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables, CO_advTitaniumGP_TitaniumGP.CO_bln_Scrollable_Array _
                         , CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.DocumentType.Value.ToString.Trim _
                         , CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.RmDocumentNumberWork.Value.Trim _
                         , CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.CustomerNumber.Value.Trim _
                         )
    End Sub

    ' Receivables Transaction Inquiry
    Public Shared Sub CO_ReceivablesInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This holds the numeric document type passed to CO_DisplayRecord. The window shows the
        ' type as a name, so it must be mapped first.
        Dim varType As Integer
        ' Only the sender assignment is guarded. Failures from the mapping, extend or display
        ' calls are not caught here.
        Try
            ' This overwrites the previously stored receivables inquiry sender.
            CO_advTitaniumGP_TitaniumGP.CO_TGPReceivablesTransactionInquiry_Sender = sender
        Catch error_Renamed As Exception
            ' A logged failure does not stop the handler, which goes on to map the type and extend
            ' the window.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_advClassFactory.CO_TGPTitaniumGP, CO_advClassFactory.CO_TGPReceivablesTransactionInquiry, CO_cStr_Blank, error_Renamed.Message)
        End Try
        'Document Type 'Invoice
        varType = CO_advClassFactory.CO_TGPSOPTypeReceivables
        ' The trimmed type name is compared against the class-factory names in order, and the
        ' first match wins. A name matching none of the cases keeps the default
        ' CO_TGPSOPTypeReceivables.
        Select Case CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesInquiryWindow.DocumentTypeName.Value.ToString.Trim
            ' For example, a name equal to CO_TGPClassSOPTypeReturn sets varType to
            ' CO_TGPSOPTypeReturn, and its ToString becomes the first key passed below.
            Case CO_advClassFactory.CO_TGPClassSOPTypeInvoice : varType = CO_advClassFactory.CO_TGPSOPTypeInvoice
                'Document Type 'Return" 
            Case CO_advClassFactory.CO_TGPClassSOPTypeReturn : varType = CO_advClassFactory.CO_TGPSOPTypeReturn
                'Document Type "Credit Memo" 
            Case CO_advClassFactory.CO_TGPClassSOPTypeCreditMemo : varType = CO_advClassFactory.CO_TGPSOPTypeCreditMemo
                'Document Type "Finance Charge" 
            Case CO_advClassFactory.CO_TGPClassSOPTypeFinanceCharge : varType = CO_advClassFactory.CO_TGPSOPTypeFinanceCharge
            ' Debit memo, warranty and service/repair names map to their own type codes in the
            ' same way as the cases above.
            Case CO_advClassFactory.CO_TGPClassSOPTypeDebitMemo : varType = CO_advClassFactory.CO_TGPSOPTypeDebitMemo
            ' A warranty name selects CO_TGPSOPTypeWarranty.
            Case CO_advClassFactory.CO_TGPClassSOPTypeWarranty : varType = CO_advClassFactory.CO_TGPSOPTypeWarranty
            ' A service/repair name selects CO_TGPSOPTypeServiceRepair. Anything after this case
            ' falls back to the default set before the Select.
            Case CO_advClassFactory.CO_TGPClassSOPTypeServiceRepair : varType = CO_advClassFactory.CO_TGPSOPTypeServiceRepair
        End Select

        'Purpose
        '   This function will extend the Window and bring
        '   it to focus.
        CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry)
        'Setup the file
        CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry.CO_GPTable1 = CO_advClassFactory.CO_TGPReceivablesTransactionTable
        ' The mapped type code leads the key list, followed by the trimmed document number and
        ' customer number, in the same order the entry handler uses.
        CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry.CO_GPTable2 = CO_cStr_Blank
        '   this function will display the record that is
        '   passed to it.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtReceivablesInquiry, CO_advTitaniumGP_TitaniumGP.CO_bln_Scrollable_Array _
                        , varType.ToString.Trim _
                         , CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesInquiryWindow.DocumentNumber.Value.Trim _
                         , CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesInquiryWindow.CustomerNumber.Value.Trim _
                         )
    End Sub

#End Region

#Region " Start Of SOP Designated Windows Calls "


    ' Sales Transaction Entry
    Public Shared Sub CO_SOPEntryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unlike the receivables handlers, the whole sequence here is inside the try, so any
        ' failure is logged rather than propagated.
        Try
            ' This assignment overwrites the sender unconditionally, unlike
            ' CO_tnSOPEntry_OpenElastic, which only fills it when it is empty.
            CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionEntry_Sender = sender
            'Purpose
            '   This function will extend the Window and bring
            '   it to focus.
            CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)
            'Setup the file
            CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry.CO_GPTable1 = CO_advClassFactory.CO_TGPSOP30200
            ' Two tables are set because the record is keyed by header values plus line values.
            ' Six untrimmed keys follow: the SOP type, SOP number, customer, the item and sequence
            ' of the current line-scroll row, and a master number.
            CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry.CO_GPTable2 = CO_advClassFactory.CO_TGPSOP30300
            '   this function will display the record that is
            '   passed to it.
            CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, CO_advTitaniumGP_TitaniumGP.CO_bln_Scrollable_Array _
                             , CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString _
                             , CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString _
                             , CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString _
                             , CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString _
                             , CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString _
                             , CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber( _
                                                            CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString _
                                                            , CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString _
                                                                                           )
                             )
        Catch error_Renamed As Exception
            ' The master number is fetched with the same SOP type and number before
            ' CO_DisplayRecord runs, so a lookup failure lands here too and is logged under the
            ' sales transaction entry identifier.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_advClassFactory.CO_TGPTitaniumGP, CO_advClassFactory.CO_TGPSalesTransaction_Entry, CO_cStr_Blank, error_Renamed.Message)
        End Try
    End Sub


#End Region

#End Region

End Class
End Namespace
