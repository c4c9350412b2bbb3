' Event handlers that keep extension forms in step with their host Dexterity windows. Each save
' handler checks that the sender window holds a complete, current, changed record. It then passes
' the matching extension form and that record's key values to CO_UpdateRecord, and finally calls
' CO_ClearExtensionForm. The inquiry Active handlers call CO_ReleaseFocus and then
' CO_OrganizeWindows on an extension form once it exists. Collection management works differently:
' it prompts the user before saving, and it tracks its state through static members of
' CO_advTitaniumGP_TitaniumGP.
#Region "Imports"
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics

Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Bridge

Imports VB = Microsoft.VisualBasic


#End Region


Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region " 					HR - Employee Discipline "

	''' <summary>
	''' Runs after the discipline window saves; the extension record is keyed on two values,
	''' employee id and entry number.
	''' </summary>
	Public Shared Sub CO_tnDiscipline_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try

			' sender is typed Object, so IsCurrent, IsIncomplete and IsChanged are resolved by
			' late binding at run time; if any of the three tests fails, nothing is written and
			' the form is not cleared.
			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then

				' CO_UpdateRecord takes the form plus six key strings; unused key positions are
				' filled with empty strings, here leaving four of them empty.
				Dim ReturnValue As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline _
				, CO_advTitaniumGP_TitaniumGP.CO_tnHRDisciplineWindow.EmpId.Value.ToString _
			, CO_advTitaniumGP_TitaniumGP.CO_tnHRDisciplineWindow.EntryNumber.Value.ToString _
				 , "", "", "", "")

				' Clearing only follows the update call, so the extension form is emptied once its
				' values have been handed to CO_UpdateRecord.
				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline)


			End If
		Catch
			' A bare Throw rethrows the original exception with its stack unchanged, so errors
			' still reach the event source.
			Throw
		End Try
	End Sub

#End Region

#Region " 					SOP Payment Terms Save "

	Public Shared Sub CO_tnSyPaymentTerms_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try

			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then

				' Unlike the other handlers, the key is trimmed, so padding spaces in the payment
				' terms id are not passed to CO_UpdateRecord.
				Dim ReturnValue As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms _
				, CO_advTitaniumGP_TitaniumGP.CO_tnSYPaymentTermsWindow.PaymentTermsId.Value.Trim _
				 , "", "", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms)


			End If
		Catch
			Throw
		End Try
	End Sub

#End Region

#Region " 					User Setup - Save "

	Public Shared Sub CO_tnUserSetup_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try

			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then

				' Call discards the update result; the form is cleared whether or not the update
				' succeeded.
				Call CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup _
				, CO_advTitaniumGP_TitaniumGP.CO_tnUserSetupWindow.UserId.Value.ToString _
				 , "", "", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup)


			End If
		Catch
			Throw
		End Try
	End Sub

#End Region

#Region "  					NEW ELASTIC WINDOWS  "
	Public Shared Sub CO_tnCustomer_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then
				Dim ReturnValue As Object

				' Single-key record: the customer number fills the first key slot and the other
				' five are empty.
				ReturnValue = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer _
					, CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value.ToString _
					, "", "", "", "", "")
				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer)
			End If
		Catch
			Throw
		End Try
	End Sub


	Public Shared Sub CO_tnCustomerInquiry_Active(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			' Skips the work while the extension form has not been created, so activating the
			' inquiry window before then does nothing.
			If CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry Is Nothing = False Then
				' Focus is released before the windows are organized, in that order.
				CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.CO_ReleaseFocus()
				CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.CO_OrganizeWindows()
			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnItemInquiry_Active(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry Is Nothing = False Then
				CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry.CO_ReleaseFocus()
				' The result of CO_OrganizeWindows is stored in rv but not read.
				Dim rv As Object = CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry.CO_OrganizeWindows()
			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnVendorInquiry_Active(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry Is Nothing = False Then
				CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.CO_ReleaseFocus()
				Dim rv As Object = CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.CO_OrganizeWindows()
			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnEmployeeInquiry_Active(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry Is Nothing = False Then
				CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry.CO_ReleaseFocus()
				CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry.CO_OrganizeWindows()
			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnCustomerItem_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
				sender.IsChanged = True Then

				' Two-part key: the customer number and then the customer's item number, with four
				' empty slots after them.
				Call CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem _
					, CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.CustomerNumber.Value.ToString _
					, CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.CustomerItemNumber.Value.ToString _
					, "", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem)

			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnProspects_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then
				' Keyed on the prospect id alone.
				Dim ReturnValue As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtProspects _
				, CO_advTitaniumGP_TitaniumGP.CO_tnProspectsWindow.ProspectId.Value.ToString _
				 , "", "", "", "", "")
				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtProspects)
			End If

		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnSalesPerson_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then
				' Keyed on the salesperson id alone.
				Dim ReturnValue As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs _
				, CO_advTitaniumGP_TitaniumGP.CO_tnSalesPersonWindow.SalespersonId.Value.ToString _
				 , "", "", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtSalesPrs)
			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnTerritory_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
				sender.IsChanged = True Then

				' Keyed on the sales territory alone.
				Dim ReturnValue As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory _
				, CO_advTitaniumGP_TitaniumGP.CO_tnTerritoryWindow.SalesTerritory.Value.ToString _
				 , "", "", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory)


			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnCustAddr_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then

				' Two-part key: customer number and address code, so each address of a customer
				' maps to its own extension record.
				Call CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr _
				, CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.CustomerNumber.Value.ToString _
				 , CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.AddressCode.Value.ToString _
				 , "", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr)


			End If
		Catch
			Throw
		End Try
	End Sub

	Public Shared Sub CO_tnItem_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try

			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then

			' Keyed on the item number alone.
			Dim ReturnValue As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItem _
			, CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.ToString _
			 , "", "", "", "", "")

			CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtItem)

			End If

		Catch
			Throw
		End Try
	End Sub

#Region " 					Collection Management - Change "
	Public Shared Sub CO_tnCollMgt_Change(ByVal sender As Object, ByVal e As System.EventArgs)
		Try


			' Loads the extension form for the customer now shown in the collection window.
			CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt, False, CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
			' Resetting the flag matters because CO_tnCollMgt_Save tests IsChanged; without the
			' reset, a plain record change would trigger the save prompt.
			CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.IsChanged = False

		Catch
			Throw
		End Try
	End Sub
#End Region
#Region " 					Collection Management - Save "
	''' <summary>
	''' Unlike the other save handlers, this one ignores the sender's state and relies on the
	''' collection window's IsChanged flag, confirming with the user before writing.
	''' </summary>
	Public Shared Sub CO_tnCollMgt_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			Try
				If CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.IsChanged = True Then
					' The extension form is taken off TopMost and window repositioning is switched
					' off while the prompt is open; both are restored afterwards.
					CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt.TopMost = False
					CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = False
					' MessageBox.Show returns a DialogResult, which is compared with
					' MsgBoxResult.Yes; both enumerations give Yes the value 6. Answering No or
					' Cancel skips the save but still runs the restore and redisplay below.
					If MessageBox.Show("You Must Save Your Changes Or Lose Them, Continue To Save?" _
								 , "Saving Data", MessageBoxButtons.YesNoCancel _
								  , MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = _
					   MsgBoxResult.Yes Then
						CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = True
						If CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber.Value.ToString = CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtCustomer = True = False Then
							CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtCustomer = CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtCustomer
						End If
						' The update result is treated as a Boolean. On failure, the failure flag
						' is set and IsChanged stays True, and the handler leaves early. That path
						' skips the redisplay, and TopMost stays False.
						If Not CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt _
							, CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber.Value.ToString _
							 , "", "", "", "", "") Then
							CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindowUpdateFailed = True
							CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.IsChanged = True
							Exit Sub
						Else
							' On success the changed flag is cleared, so the next save does not
							' prompt again for the same edits.
							CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.IsChanged = False
						End If

					End If
					CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = True
					CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt.TopMost = True

				End If
				' Reached after any answer to the prompt, or when nothing changed; it redisplays
				' the extension form for the current customer number.
				CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt, False, CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber.Value.ToString, "", "", "", "", "")

			Catch ex As Exception
				' Restores repositioning and TopMost before rethrowing, so an error does not leave
				' the form lowered.
				CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow = True
				' Null check needed because the error may have come from a missing extension form.
				If CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt Is Nothing = False Then CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt.TopMost = True
				Throw
			End Try
		Catch
			Throw
		End Try
	End Sub

#End Region

#Region " 					SITE ---------------------------------------------------------------------"

	''' <summary>
	''' Keyed on the site's location code alone.
	''' </summary>
	Public Shared Sub CO_tnSite_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try

			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then

				Call CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSite _
				, CO_advTitaniumGP_TitaniumGP.CO_tnSiteWindow.LocationCode.Value.ToString _
				 , "", "", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtSite)


			End If
		Catch
			Throw
		End Try
	End Sub

#End Region

#Region " 					Item Quantities ---------------------------------------------------------------------"

	Public Shared Sub CO_tnItemQuantities_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try

			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
			sender.IsChanged = True Then

				' Two-part key: item number then location code, so quantities are stored per item
				' per site.
				Dim ReturnValue As Object = CO_UpdateRecord( _
				 CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities, _
				 CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.ItemNumber.Value.ToString, _
				 CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.LocationCode.Value.ToString, _
					"", "", "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities)


			End If
		Catch
			Throw
		End Try
	End Sub

#End Region

#Region " 					Company Options - Save "
	''' <summary>
	''' The key comes from the global intercompany id, not from a window field, so the record is
	''' tied to the company currently signed into.
	''' </summary>
	Public Shared Sub CO_tnCompany_Save(ByVal sender As Object, ByVal e As System.EventArgs)
		Try

			If sender.IsCurrent = True AndAlso sender.IsIncomplete = False AndAlso _
		   sender.IsChanged = True Then
				Dim ReturnValue As Object = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCompany, _
			 Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value, _
			 "", "", "", _
			 "", "")

				CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtCompany)
			End If


		Catch
			Throw
		End Try
	End Sub

#End Region

#End Region


End Class
End Namespace
