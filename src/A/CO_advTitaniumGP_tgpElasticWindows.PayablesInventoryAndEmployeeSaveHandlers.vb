Imports Dynamics = Microsoft.Dexterity.Applications
Imports System.Data.SqlClient
Imports System.Math
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Forms - Transactions"

#Region "Forms - Payables"

#Region "Record Save"

#Region "Void Record Save"

	''' <summary>
	''' Unlike the other save handlers here, this one has no visibility or action-key check, so it
	''' updates and clears on every call.
	''' </summary>
	Public Shared Sub CO_tnPayablesDist_SaveRecord(ByVal sender As Object, ByVal e As System.EventArgs)
		' The catch rethrows with a bare Throw, which keeps the original stack trace; any failure
		' reaches the caller and the lines after the failing call are skipped.
		Try		
			' The account goes through CO_CompositeToAccount rather than ToString. The sequence
			' number is read from the PmDistributionWorkOpen table buffer, not from the scrolling
			' window, so that key follows the buffer's current row.
			CO_UpdateRecord(CO_fExtPayablesDist, CO_tnPayablesDistWindow.DocumentType.Value.ToString, CO_tnPayablesDistWindow.VoucherNumber.Value.ToString, CO_CompositeToAccount(CO_tnPayablesDistWindow.DistributionScroll.DistributionAccountNumber.Value), CO_tn_frmPayablesDist.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString, "", "")
			' The form is cleared only after CO_UpdateRecord returns. If the update throws, the
			' rethrow skips this line and the entered values stay on the form.
			CO_ClearExtensionForm(CO_fExtPayablesDist)
		Catch ex As Exception : Throw
		End Try
	End Sub

#End Region

#End Region

#End Region

#Region "Forms - Inventory"

#Region "Record Save"

#Region "Void Record Save"

	''' <summary>
	''' Updates the complementary record in the extended table when the original
	''' record is saved
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transaction Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTran_Save(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			' Saves made while the window is hidden are ignored. The key test below reads
			' e.ActionKey, or e.Key when built with GPVER = 8. Because e is typed Object, that
			' member is bound at run time, and a missing member throws rather than failing the
			' build.
			If CO_tnInvTransactionWindow.Visible = True Then

#If Not GPVER = 8 Then
                ' MOD01 > >
				If sender.ActionKey = 77702 Then
#Else
                ' MOD01 < <
                If sender.Key = 77702 Then
#End If
					' The record is keyed by document type, document number, item number and line
					' sequence number. The last two key slots are passed empty.
					CO_UpdateRecord(CO_fExtInvTransaction, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")
					' MOD02 > >
					CO_ClearExtensionForm(CO_fExtInvTransaction)	
					' MOD02 < <
				
				End If	
			End If

		Catch ex As Exception : Throw
		End Try

	End	 Sub


	''' <summary>
	''' Updates the Extended table
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transaction Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTran_Line_Update(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			Dim vSaveOK	As	Object

			' The line is saved but the extension form is not cleared, so its values stay on
			' screen while the user remains on the line.
			vSaveOK = CO_UpdateRecord(CO_fExtInvTransaction, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")

		Catch ex As Exception : Throw
		End Try

	End	 Sub


#End Region


#Region "Void Record Save"


	''' <summary>
	''' When the line is changed, check if the status changed in the header
	''' and call new vsped to save header exX record.
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transaction Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTran_Line_Change(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			' MOD01 >>
			If CO_tnInvTransactionWindow.IsChanged = True Then
				' The line is saved and the form cleared only when the window reports a change.
				' The display call below then runs in every case and loads the extension data for
				' the line that is now current.
				CO_UpdateRecord(CO_fExtInvTransaction, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")
				' MOD04 >>
				CO_ClearExtensionForm(CO_fExtInvTransaction)	
				' MOD04 <<			
			End If			
			' MOD01 <<

			' MOD02 >>
			CO_DisplayRecord(CO_fExtInvTransaction, CBool(CO_tn_frmInvTran.Visible), CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")				
			' MOD02 <<
			

		Catch ex As Exception : Throw
		End Try

	End	 Sub

#End Region

#End Region

#Region "Record Delete"

#Region "Inventory Transaction"

	''' <summary>
	''' Deletes the inventory transaction lots if the user clicks on the 'Remove All' button
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transaction Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransactions_LotsRemoveAll(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			' The key is the current line: document number, item number and line sequence number.
			' The trailing empty strings fill key slots this table does not use.
			CO_DeleteRecord(CO_fExtInvTransactionLot, CBool(CO_tnInvTransactionWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "", "")			
			
		Catch ex As Exception : Throw
		End Try

	End	 Sub

	''' <summary>
	''' Deletes the inventory transaction lots if the user click on the Lots button      
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transaction Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransactions_LotsRemoveOne(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			' The delete uses the same table and key arguments as the Remove All handler above.
			CO_DeleteRecord(CO_fExtInvTransactionLot, CBool(CO_tnInvTransactionWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "", "")
			
		Catch ex As Exception : Throw
		End Try

	End	 Sub

	''' <summary>
	''' Deletes the inventory transaction serials if the user click the 'Remove All' button
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transaction Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransactions_SerialsRemoveAll(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			' This deletes from the serial extension table, keyed the same way as the lot deletes.
			CO_DeleteRecord(CO_fExtInvTransactionSerial, CBool(CO_tnInvTransactionWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "", "")			

		Catch ex As Exception : Throw
		End Try

	End	 Sub
	''' <summary>
	''' Deletes the inventory transaction serials if the user click on the Serials button      
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transaction Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransactions_SerialsRemoveOne(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			CO_DeleteRecord(CO_fExtInvTransactionSerial, CBool(CO_tnInvTransactionWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "", "")
			
		Catch ex As Exception : Throw
		End Try

	End	 Sub

#End Region

	''' <summary>
	''' Updates the extended table if the Inventory Transfer record is saved.
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transfer Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvXfer_Save(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			
			

			' Same visibility and action-key gate as the inventory transaction save. The key test
			' reads e.ActionKey, or e.Key when GPVER = 8.
			If CO_tnInvTransferWindow.Visible = True Then
#If Not GPVER = 8 Then
                ' MOD01 > >
				If sender.ActionKey = 77702 Then
#Else
                ' MOD01 < <
                If sender.Key = 77702 Then
#End If					
					Dim vSaveOK	As	Object

					vSaveOK = CO_UpdateRecord(CO_fExtInvTransfer, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "")
					' Runs only after the update has returned. A thrown update leaves the form as
					' the user left it.
					CO_ClearExtensionForm(CO_fExtInvTransfer)	
					
				End If	
			End If

		Catch ex As Exception : Throw
		End Try

	End	 Sub

	''' <summary>
	''' Updates the extended table if the site bin record is saved.
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnSiteBinMaint_Save(ByVal sender As Object, ByVal e As System.EventArgs)

		Try					

			Dim vstrLoc		As	String	=	""
			Dim vstrBin		As	String	=	""
			Dim vSaveOK	As	Object

			' Location and bin are trimmed before use, so trailing spaces from the window fields
			' do not produce a different key.
			vstrLoc = CO_tnSiteBinMaintWindow.LocationCode.Value.Trim
			vstrBin = CO_tnSiteBinMaintWindow.LineScroll.Bin.Value.Trim

			' This record is keyed by location and bin only. The other four key slots are empty.
			vSaveOK = CO_UpdateRecord(CO_fExtSiteBinMaint, vstrLoc, vstrBin, "", "", "", "")
			CO_ClearExtensionForm(CO_fExtSiteBinMaint)	

		Catch ex As Exception : Throw
		End Try

	End	 Sub

#End Region

#Region "Record Save"
	''' <summary>
	''' Updating the inventory transfer
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transfer Enrty</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransfer_Line_Update(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			
			Dim vSaveOK	As	Object

			' As with the inventory transaction line update, nothing is cleared here, so the form
			' keeps its values for the current line.
			vSaveOK = CO_UpdateRecord(CO_fExtInvTransfer, CO_tnInvTransferWindow.IvDocumentType.Value.ToString(), CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString(), CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString(), CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "")
		Catch ex As Exception : Throw
		End Try

	End	 Sub
	''' <summary>
	''' Updating the Inventory transfer
	''' <P>SmartList Builder/SmartConnect Object: Inventory -  Inventory Transfer Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransfer_Line_Change(ByVal sender As Object, ByVal e	As System.EventArgs)

		Try

			' This handler only displays data and never saves. It passes the transfer window's own
			' Visible value, while the transaction version passes the visibility of
			' CO_tn_frmInvTran.
			CO_DisplayRecord(CO_fExtInvTransfer, CO_tnInvTransferWindow.Visible, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "")

		Catch ex As Exception : Throw
		End Try
	End Sub
#End Region

#Region "Record Delete"
	''' <summary>
	''' Deleting  the Inventory_Transfer_Lot record 
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transfer Entry.</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public Shared Sub CO_tnInvTransfers_LotsRemoveAll(ByVal sender As Object, ByVal e As System.EventArgs)

		Try

			' This is the transfer counterpart of the transaction lot delete. It targets
			' CO_fExtInvTransferLot, with keys taken from the transfer window and its scroll.
			CO_DeleteRecord(CO_fExtInvTransferLot, CBool(CO_tnInvTransferWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "", "")

		Catch ex As Exception : Throw
		End Try

	End Sub
	''' <summary>
	''' Deleting the inventory Transfer Lot
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transfer Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransfers_LotsRemoveOne(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			Dim vDeleteOK As Object
			vDeleteOK	=	CO_DeleteRecord(CO_fExtInvTransferLot, CBool(CO_tnInvTransferWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "", "")

		Catch ex As Exception : Throw
		End Try

	End	 Sub
	''' <summary>
	''' Deleting the Inventory Transfer Serial when the Remove ALL button is Pushed
	''' <P>SmartList Builder/SmartConnect Object: Inventory -  Inventory Transfer Entry</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransfers_SerialsRemoveAll(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			' Serial extension rows for the current transfer line are removed, using the same key
			' layout as the transfer lot delete.
			CO_DeleteRecord(CO_fExtInvTransferSerial, CBool(CO_tnInvTransferWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "", "")

		Catch ex As Exception : Throw
		End Try

	End	 Sub

	''' <summary>
	''' Deleting the Inventory_Transfer_Serial Records
	''' <P>SmartList Builder/SmartConnect Object: Inventory - Inventory Transfer Entry.</P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnInvTransfers_SerialsRemoveOne(ByVal sender As Object, ByVal e As System.EventArgs)

		Try			

			Dim vDeleteOK As Object

			vDeleteOK	= CO_DeleteRecord(CO_fExtInvTransferSerial, CBool(CO_tnInvTransferWindow.IvDocumentType.Value.ToString), "", CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "", "")
			

		Catch ex As Exception : Throw
		End Try

	End	 Sub
#End Region

#End Region


#Region "Forms - Human Resources"

#Region "Record Save"

#Region "Void Record Save"

		''' <summary>
		''' To save records in the Employee table
		''' <P>SmartList Builder/SmartConnect Object: Payroll - Employee Maintenance </P>
		''' </summary>
		''' <param name="e">The object on which the event occurred.</param>
		''' <param name="g">The System.EventArgs of the event.</param>
	Public Shared Sub	CO_tnEmployee_Save(ByVal sender As Object, ByVal e	As System.EventArgs)

		Try

			' The update runs only while the employee window is visible and the event's action key
			' is 77702. Which member holds the key depends on GPVER at build time.
			If CO_tnEmployeeWindow.Visible = True Then
#If Not GPVER = 8 Then
                ' MOD01 > >
                If sender.ActionKey = 77702 Then
#Else
                ' MOD01 < <
                If sender.Key = 77702 Then
#End If
					' The employee ID is the whole key. The remaining five slots are empty.
					CO_UpdateRecord(CO_fExtEmployee, CO_tnEmployeeWindow.EmployeeId.Value.ToString, "", "", "", "", "")
					CO_ClearExtensionForm(CO_fExtEmployee)
				End If
			End If

		Catch ex As Exception : Throw
		End Try

	End Sub

	''' <summary>
	''' To save records in the Employee_Deduction table
	''' <P>SmartList Builder/SmartConnect Object: Payroll - Employee Maintenance </P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public Shared Sub	CO_tnEmployeeDeduction_Save(ByVal e As Object, ByVal g	As System.EventArgs)

		Try

			If CO_tnEmployeeDeductionWindow.Visible = True Then
#If Not GPVER = 8 Then
                ' MOD01 > >
                If e.ActionKey = 77702 Then
#Else
                ' MOD01 < <
                If e.Key = 77702 Then
#End If
					' The key is the employee ID plus the deduction, so each deduction of an
					' employee gets its own extension row.
					CO_UpdateRecord(CO_fExtEmployeeDeduction, CO_tnEmployeeDeductionWindow.EmployeeId.Value.ToString, CO_tnEmployeeDeductionWindow.Deduction.Value.ToString, "", "", "", "")
					CO_ClearExtensionForm(CO_fExtEmployeeDeduction)
				End If
			End If

		Catch ex As Exception : Throw
		End Try

	End Sub

	''' <summary>
	''' To save records in the EMPLOYEE_BENEFIT table
	''' <P>SmartList Builder/SmartConnect Object: Payroll - Employee Maintenance </P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnEmployeeBenefit_Save(ByVal e As Object, ByVal g	As System.EventArgs)

		Try

			If CO_tnEmployeeBenefitWindow.Visible = True Then
#If Not GPVER = 8 Then
                ' MOD01 > >
				If e.ActionKey = 77702 Then
#Else
                ' MOD01 < <
                If e.Key = 77702 Then
#End If
					' The key is the employee ID plus the benefit, giving one extension row per
					' benefit of each employee.
					CO_UpdateRecord(CO_fExtEmployeeBenefit, CO_tnEmployeeBenefitWindow.EmployeeId.Value.ToString, CO_tnEmployeeBenefitWindow.Benefit.Value.ToString, "", "", "", "")
					CO_ClearExtensionForm(CO_fExtEmployeeBenefit)

				End If
			End If

		Catch ex As Exception : Throw
		End Try

	End Sub

	''' <summary>
	''' To save records in the Applicant table
	''' <P>SmartList Builder/SmartConnect Object: Human Resources - Applicant Maintenance </P>
	''' </summary>
	''' <param name="e">The object on which the event occurred.</param>
	''' <param name="g">The System.EventArgs of the event.</param>
	Public	Shared	Sub	CO_tnApplicant_Save(ByVal e As Object, ByVal g	As System.EventArgs)

		Try

			If CO_tnHRApplicantWindow.Visible = True Then
#If Not GPVER = 8 Then
                ' MOD01 > >
                If e.ActionKey = 77702 Then
#Else
                ' MOD01 < <
                If e.Key = 77702 Then
#End If
					' The applicant number is the only key. The form is cleared afterwards, just
					' as in the employee handlers.
					CO_UpdateRecord(CO_fExtApplicant, CO_tnHRApplicantWindow.ApplicantNumber.Value.ToString, "", "", "", "", "")
					CO_ClearExtensionForm(CO_fExtApplicant)

				End If
			End If

		Catch ex As Exception : Throw
		End Try

	End Sub

#End Region

#End Region

#End Region

#End Region

	End Class
End Namespace
