' Each handler runs when a Dynamics form loads or one of its windows is validated, and records the
' form in a shared DictionaryAddIn field. Most load handlers then show a companion lookup grid
' with ShowElasticWindow. Some also set the grid's GPTable1 and GPTable2 names. Then they call
' OpenSpecs with the grid, False, and seven string slots, filling the leading slots with key
' values read from the form's window fields and the rest with empty strings. The three validation
' handlers capture the parent form only once, then schedule a delayed extend of a distribution
' grid when a LookupValue2 check returns "0" and that grid is not yet visible.
Option Strict Off
Imports System
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class FormEventHandlers

#Region "Inquiry_Lookup Code"

        ''' <summary>
        ''' This handler leaves TransferLookupGrid's GPTable1 and GPTable2 untouched, so they keep
        ''' whatever values they held before this call.
        ''' </summary>
        Public Shared Sub OnTransferFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Any exception is logged and ends the handler. That includes sender not being
            ' a DictionaryForm or a window field that cannot be read. A failure before OpenSpecs
            ' leaves the grid unfilled.
            Try

                DictionaryAddIn.TransferForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.TransferLookupTitle, DictionaryAddIn.TransferLookupGrid)
                ' Key order matters to OpenSpecs: the transfer composite's value goes in the first
                ' slot and the checkbook ID in the second. The remaining five slots are empty
                ' strings.
                OpenSpecs(DictionaryAddIn.TransferLookupGrid, False, DirectCast(DictionaryAddIn.TransferWindow.CmXfrTransfer, Microsoft.Dexterity.Applications.DynamicsDictionary.CmXfrTransferComposite).Value.ToString, DirectCast(DictionaryAddIn.TransferWindow.CheckbookId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, "", "", "", "", "")

            Catch ex As Exception
                ' Every handler logs under the same first argument, and the second argument names
                ' the handler, so the log entry shows which form failed.
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnTransferFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' This handler stores a member of sender rather than sender itself, and it opens no grid.
        ''' </summary>
        Public Shared Sub OnFormLoadedLateBound(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                ' Option Strict Off lets APBankAccountLookupWindow bind at run time. If sender has
                ' no such member, the exception is logged and BankAccountLookupForm keeps its
                ' earlier value.
                DictionaryAddIn.BankAccountLookupForm = CType(sender.APBankAccountLookupWindow, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnFormLoadedLateBound", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Of all the handlers here, only this one gives GPTable2 a non-empty value. The grid reads
        ''' from two sources, while the other grids get either an empty second name or none.
        ''' </summary>
        Public Shared Sub OnCustomerInquiryFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.CustomerInquiryForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.MessageKey05, DictionaryAddIn.FirstGridForm)
                ' Both table names are assigned after the grid is shown but before OpenSpecs
                ' receives the grid.
                DictionaryAddIn.FirstGridForm.GPTable1 = "GP_AR00102_AR00104"
                DictionaryAddIn.FirstGridForm.GPTable2 = "RM00101"
                ' The customer number is the only key; it is passed untrimmed, and the other six
                ' slots are empty.
                OpenSpecs(DictionaryAddIn.FirstGridForm, False, DirectCast(DictionaryAddIn.CustomerInquiryWindow.CustomerNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, "", "", "", "", "", "")

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnCustomerInquiryFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' This handler only records the form. No grid is shown and OpenSpecs is not called, so a
        ''' failed cast changes nothing except the log.
        ''' </summary>
        Public Shared Sub OnSimpleFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.AccountLookupForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnSimpleFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' The handler shows ItemLookupGrid, names one source table, and passes the item number as
        ''' the single key.
        ''' </summary>
        Public Shared Sub OnItemFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.ItemForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.MessageKey16, DictionaryAddIn.ItemLookupGrid)
                DictionaryAddIn.ItemLookupGrid.GPTable1 = "GP_POP30310_POP30300"
                ' GPTable2 is set to an empty string explicitly, so a value left on this grid
                ' object by an earlier load cannot carry over.
                DictionaryAddIn.ItemLookupGrid.GPTable2 = ""
                OpenSpecs(DictionaryAddIn.ItemLookupGrid, False, DirectCast(DictionaryAddIn.ItemWindow.ItemNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, "", "", "", "", "", "")

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnItemFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' This handler passes three keys: item number, location code, and the lot number from the
        ''' inquiry scroll. GPTable1 and GPTable2 are not set.
        ''' </summary>
        Public Shared Sub OnLotInquiryFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.LotInquiryForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.ScreenTitleProcB, DictionaryAddIn.LotLookupGrid)
                ' Only the lot number is trimmed. For example, "L100   " goes to OpenSpecs as
                ' "L100", while the item number and location code go through with any padding they
                ' have.
                OpenSpecs(DictionaryAddIn.LotLookupGrid, False, DirectCast(DictionaryAddIn.LotInquiryWindow.ItemNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, DirectCast(DictionaryAddIn.LotInquiryWindow.LocationCode, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, DirectCast(DictionaryAddIn.LotInquiryWindow.IvLotNumberInquiryScroll.LotNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString.Trim, "", "", "", "")

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnLotInquiryFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' This handler passes two keys, the item number and then the trimmed serial number from
        ''' the inquiry scroll, and leaves the grid's table names unchanged.
        ''' </summary>
        Public Shared Sub OnSerialInquiryFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.SerialInquiryForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.ScreenTitleProcC, DictionaryAddIn.SerialLookupGrid)
                OpenSpecs(DictionaryAddIn.SerialLookupGrid, False, DirectCast(DictionaryAddIn.SerialInquiryWindow.ItemNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, DirectCast(DictionaryAddIn.SerialInquiryWindow.IvSerialNumberInquiryScroll.SerialNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString.Trim, "", "", "", "", "")

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnSerialInquiryFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' This handler follows the item handler's pattern and uses the same GPTable1 value. Its
        ''' single key is the vendor ID.
        ''' </summary>
        Public Shared Sub OnVendorFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.VendorForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.MessageKey50, DictionaryAddIn.VendorLookupGrid)
                DictionaryAddIn.VendorLookupGrid.GPTable1 = "GP_POP30310_POP30300"
                DictionaryAddIn.VendorLookupGrid.GPTable2 = ""
                OpenSpecs(DictionaryAddIn.VendorLookupGrid, False, DirectCast(DictionaryAddIn.VendorWindow.VendorId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, "", "", "", "", "", "")

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnVendorFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' The handler shows EmployeeLookupGrid, sets its source table, and clears GPTable2. The
        ''' employee ID is the only key passed.
        ''' </summary>
        Public Shared Sub OnEmployeeFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.EmployeeForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.MessageKey09, DictionaryAddIn.EmployeeLookupGrid)
                DictionaryAddIn.EmployeeLookupGrid.GPTable1 = "GP_UPR00102_UPR00100"
                DictionaryAddIn.EmployeeLookupGrid.GPTable2 = ""
                OpenSpecs(DictionaryAddIn.EmployeeLookupGrid, False, DirectCast(DictionaryAddIn.EmployeeWindow.EmployeeId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, "", "", "", "", "", "")


            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnEmployeeFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' This handler uses the same GPTable1 as OnCustomerInquiryFormLoaded but clears GPTable2,
        ''' so this grid reads from one source. The customer number is the key.
        ''' </summary>
        Public Shared Sub OnCustomerNumberFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.CustomerNumberForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.MessageKey03, DictionaryAddIn.CustomerNumberLookupGrid)
                DictionaryAddIn.CustomerNumberLookupGrid.GPTable1 = "GP_AR00102_AR00104"
                DictionaryAddIn.CustomerNumberLookupGrid.GPTable2 = ""
                OpenSpecs(DictionaryAddIn.CustomerNumberLookupGrid, False, DirectCast(DictionaryAddIn.CustomerNumberWindow.CustomerNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, "", "", "", "", "", "")


            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnCustomerNumberFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' The prospect ID is the single key, and GPTable2 is cleared.
        ''' </summary>
        Public Shared Sub OnProspectFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.ProspectForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.MessageKey40, DictionaryAddIn.ProspectLookupGrid)
                DictionaryAddIn.ProspectLookupGrid.GPTable1 = "GP_CRM_Customer_MSTR"
                DictionaryAddIn.ProspectLookupGrid.GPTable2 = ""
                OpenSpecs(DictionaryAddIn.ProspectLookupGrid, False, DirectCast(DictionaryAddIn.ProspectWindow.ProspectId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString, "", "", "", "", "", "")


            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnProspectFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' All three keys are trimmed straight from Value without ToString: customer number,
        ''' document number, and the scroll's document number. No table names are set.
        ''' </summary>
        Public Shared Sub OnAppliedDocumentFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                DictionaryAddIn.AppliedDocumentForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
                ShowElasticWindow(DictionaryAddIn.Choice15, DictionaryAddIn.AppliedDocumentLookupGrid)
                OpenSpecs(DictionaryAddIn.AppliedDocumentLookupGrid, False, DirectCast(DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim, DirectCast(DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim, DirectCast(DictionaryAddIn.PaRmApplyDocumentWindow.RmAppliedDocumentScroll.DocumentNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim, "", "", "", "")

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "OnAppliedDocumentFormLoaded", "", ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' The first successful validation stores the parent form, and later validations keep that
        ''' first value. If sender is not a Window, TryCast yields Nothing and reading Parent
        ''' throws. The empty Catch swallows that error, so the field stays Nothing and the grid
        ''' check below still runs.
        ''' </summary>
        Public Shared Sub OnParentFormValidated(ByVal sender As Object, ByVal e As System.EventArgs)


            Try
                ' The Nothing test makes the assignment happen at most once per stored value.
                ' Later validations skip the cast entirely.
                If DictionaryAddIn.PrimaryDistributionForm Is Nothing Then
                    DictionaryAddIn.PrimaryDistributionForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
                End If
            Catch ex As Exception
            End Try
            Dim element_id As String = "GP_PA_EXPENSE_DISTRIBUTION"
            ' This check sits outside any Try, so a failure in LookupValue2 or IsFormVisible
            ' propagates to the caller. Because And does not short-circuit, IsFormVisible is
            ' called even when the lookup does not return "0". For example, "0" with the grid
            ' hidden schedules the extend, while "0" with the grid already shown, or any other
            ' result, does nothing.
            If LookupHandlers.LookupValue2(element_id, DictionaryAddIn.MessageKey42, DictionaryAddIn.ClientName, "", False, False) = "0" And Not IsFormVisible(DictionaryAddIn.SixthGridForm) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey42, DictionaryAddIn.SixthGridForm)
            End If

        End Sub
        ''' <summary>
        ''' This is the same pattern as OnParentFormValidated. It fills SecondaryDistributionForm
        ''' and checks SecondaryDistributionGrid under SecondaryDistributionKey.
        ''' </summary>
        Public Shared Sub OnSecondaryFormValidated(ByVal sender As Object, ByVal e As System.EventArgs)


            Try
                If DictionaryAddIn.SecondaryDistributionForm Is Nothing Then
                    DictionaryAddIn.SecondaryDistributionForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
                End If
            Catch ex As Exception
            End Try
            ' The element ID is the same in all three validation handlers. Only the key passed to
            ' LookupValue2 and the grid being checked differ.
            Dim element_id As String = "GP_PA_EXPENSE_DISTRIBUTION"
            If LookupHandlers.LookupValue2(element_id, DictionaryAddIn.SecondaryDistributionKey, DictionaryAddIn.ClientName, "", False, False) = "0" And Not IsFormVisible(DictionaryAddIn.SecondaryDistributionGrid) Then
                ScheduleDelayedExtend(DictionaryAddIn.SecondaryDistributionKey, DictionaryAddIn.SecondaryDistributionGrid)
            End If

        End Sub
        ''' <summary>
        ''' This is the same pattern again, storing TertiaryDistributionForm and using Choice49 as
        ''' the lookup key and extend key for TertiaryDistributionGrid.
        ''' </summary>
        Public Shared Sub OnTertiaryFormValidated(ByVal sender As Object, ByVal e As System.EventArgs)


            Try
                If DictionaryAddIn.TertiaryDistributionForm Is Nothing Then
                    DictionaryAddIn.TertiaryDistributionForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
                End If
            Catch ex As Exception
            End Try
            Dim element_id As String = "GP_PA_EXPENSE_DISTRIBUTION"
            If LookupHandlers.LookupValue2(element_id, DictionaryAddIn.Choice49, DictionaryAddIn.ClientName, "", False, False) = "0" And Not IsFormVisible(DictionaryAddIn.TertiaryDistributionGrid) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice49, DictionaryAddIn.TertiaryDistributionGrid)
            End If

        End Sub
        ''' <summary>
        ''' Only the cast is guarded here. ShowElasticWindow, the table assignments and OpenSpecs
        ''' still run after a failed cast. An error from any of them reaches the caller instead of
        ''' the session log.
        ''' </summary>
        Public Shared Sub OnDocumentSearchFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.DocumentSearchForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
            Catch ex As Exception
                ' The second log argument is a fixed label, not the handler name used elsewhere.
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "VALUE_PASSED_FROM_C", "", ex.Message)
            End Try
            ShowElasticWindow(DictionaryAddIn.Choice14, DictionaryAddIn.DocumentSearchGrid)
            DictionaryAddIn.DocumentSearchGrid.GPTable1 = "A_CM_DCMNT_ID_GENERIC"
            DictionaryAddIn.DocumentSearchGrid.GPTable2 = ""

            ' The document type is a Short field, so it is turned into text before trimming; a
            ' value of 3 goes to OpenSpecs as "3". The document number and customer number follow
            ' in the second and third slots.
            OpenSpecs(DictionaryAddIn.DocumentSearchGrid, False, DirectCast(DictionaryAddIn.DocumentSearchWindow.RmDocumentTypeAll, Microsoft.Dexterity.Bridge.FieldReadWrite(Of Short)).Value.ToString.Trim, DirectCast(DictionaryAddIn.DocumentSearchWindow.RmDocumentNumberWork, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim, DirectCast(DictionaryAddIn.DocumentSearchWindow.CustomerNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim, "", "", "", "")
        End Sub
        ''' <summary>
        ''' This handler mirrors OnDocumentSearchFormLoaded with the same source table and the same
        ''' unguarded grid steps. It reads from DocumentTypeWindow, taking its second key from
        ''' DocumentNumber instead of RmDocumentNumberWork.
        ''' </summary>
        Public Shared Sub OnDocumentTypeFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.DocumentTypeForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("DEX_SQL_LENGTH", "VALUE_PASSED_FROM_C1", "", ex.Message)
            End Try
            ShowElasticWindow(DictionaryAddIn.Choice16, DictionaryAddIn.DocumentTypeGrid)
            DictionaryAddIn.DocumentTypeGrid.GPTable1 = "A_CM_DCMNT_ID_GENERIC"
            DictionaryAddIn.DocumentTypeGrid.GPTable2 = ""

            ' Key order is document type, then document number, then customer number, and all
            ' three are trimmed. An exception here is not caught in this handler.
            OpenSpecs(DictionaryAddIn.DocumentTypeGrid, False, DirectCast(DictionaryAddIn.DocumentTypeWindow.RmDocumentTypeAll, Microsoft.Dexterity.Bridge.FieldReadWrite(Of Short)).Value.ToString.Trim, DirectCast(DictionaryAddIn.DocumentTypeWindow.DocumentNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim, DirectCast(DictionaryAddIn.DocumentTypeWindow.CustomerNumber, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim, "", "", "", "")

        End Sub
#End Region
    End Class
End Namespace
