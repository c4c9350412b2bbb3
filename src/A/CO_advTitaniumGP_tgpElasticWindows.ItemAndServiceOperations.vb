' Event handlers, one per host window, that wire extension forms to the windows read through
' Dynamics.Globals and CO_advTitaniumGP_TitaniumGP. Each *Operations handler calls CO_ExtendWindow
' with a window-name constant and its form, may set the form's CO_GPTable1/CO_GPTable2, then calls
' CO_DisplayRecord with True and six string keys read from that window's fields. The *_OpenElastic
' handlers store the sender in a shared field and call CO_DelayExtendWindow only when
' CO_tgpCheckConfig returns "SVC00300" and CO_IsWindowExtended returns False. Every handler
' reports a failure through a CO_advTitaniumGP_tgpFunctions routine and then rethrows it.
Imports System.Data.SqlClient
Imports Dexterity.Utilities
Imports Microsoft.Dexterity.Bridge
Imports Dynamicobjects
Imports Microsoft.Win32

Imports Microsoft.Dexterity.Applications

Namespace A
	Partial Public Class CO_advTitaniumGP_tgpElasticWindows

		''' <summary>
		''' Passes three keys to CO_DisplayRecord: the transaction id, the header item number and
		''' the item number on the current scroll row. The last three slots get empty strings, as in
		''' every handler with fewer than six keys.
		''' </summary>
		Public Shared Sub CO_AssemblyInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq)
				' Each key is converted with ToString, so CO_DisplayRecord always receives strings
				' whatever the field's own type.
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq, True, CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.TrxId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.BmTrxInquiryScroll.ItemNumber.Value.ToString, "", "", "")
			Catch ex As Exception
				' The error is reported first and then rethrown with a bare Throw, which keeps the
				' original stack trace and lets the caller still see the failure.
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' The table values are assigned after CO_ExtendWindow and before CO_DisplayRecord, so
		''' CO_DisplayRecord runs with these values already on the form.
		''' </summary>
		Public Shared Sub CO_ItemOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtItem)
				CO_advTitaniumGP_TitaniumGP.CO_fExtItem.CO_GPTable1 = "SVC00300"
				' CO_GPTable2 is cleared so no second table value stays on the shared form from an
				' earlier assignment.
				CO_advTitaniumGP_TitaniumGP.CO_fExtItem.CO_GPTable2 = ""
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItem, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.ToString, "", "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Follows the same order as the item handler, but uses "SVC00400" and the location code as
		''' the only key.
		''' </summary>
		Public Shared Sub CO_SiteOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtSite)
				CO_advTitaniumGP_TitaniumGP.CO_fExtSite.CO_GPTable1 = "SVC00400"
				CO_advTitaniumGP_TitaniumGP.CO_fExtSite.CO_GPTable2 = ""
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSite, True, CO_advTitaniumGP_TitaniumGP.CO_tnSiteWindow.LocationCode.Value.ToString, "", "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Fills four of the six key slots: item number, location code, buyer id and planner, in
		''' that order.
		''' </summary>
		Public Shared Sub CO_ItemResourcePlanningOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning, CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP)
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.LocationCode.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.BuyerId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.LocalPlanner.Value.ToString, "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Keyed by item number and location code; the form's table values are left unchanged.
		''' </summary>
		Public Shared Sub CO_ItemQuantitiesOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities)
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemQuantities, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.LocationCode.Value.ToString, "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Uses "SVC00401" with item number and vendor id as the first two keys, and clears
		''' CO_GPTable2 as the item and site handlers do.
		''' </summary>
		Public Shared Sub CO_ItemVendorOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor)
				CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor.CO_GPTable1 = "SVC00401"
				CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor.CO_GPTable2 = ""
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtItemVendor, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.VendorId.Value.ToString, "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' The second key comes from the price sheet scroll, so it is the item number of whichever
		''' row is current when the event fires.
		''' </summary>
		Public Shared Sub CO_tnPriceSheetOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt, CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet)
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtPriceSheet, True, CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetScroll.ItemNumber.Value.ToString, "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Pairs the item number with the price level of the current price list scroll row.
		''' </summary>
		Public Shared Sub CO_tnPriceListOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList, CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList)
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList, True, CO_advTitaniumGP_TitaniumGP.CO_tnItemPriceListWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnItemPriceListWindow.PriceListScroll.PriceLevel.Value.ToString, "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Saves the sender in a shared field before any other step, so the object is stored even
		''' if CO_ExtendWindow or CO_DisplayRecord throws afterward.
		''' </summary>
		Public Shared Sub CO_CompanyOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_TGPCompanySetup_Sender = sender
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup, CO_advTitaniumGP_TitaniumGP.CO_fExtCompany)
				' Only CO_GPTable1 is set here; CO_GPTable2 keeps whatever value the form already
				' held.
				CO_advTitaniumGP_TitaniumGP.CO_fExtCompany.CO_GPTable1 = "SVC00500"
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCompany, True, CO_advTitaniumGP_TitaniumGP.CO_tnCompanyWindow.CompanyId.Value.ToString, "", "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Stores the sender first, as the company handler does, then blanks CO_GPTable1 before the
		''' record is shown.
		''' </summary>
		Public Shared Sub CO_InternetAddressOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_TGPInternetInfo_Sender = sender
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress, CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress)
				CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress.CO_GPTable1 = ""
				' Example of key order: master type goes to slot one, master id to slot two and
				' address code to slot three, with the last three slots empty.
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInternetAddress, True, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.LocalMasterType.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.MasterId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.AddressCode.Value.ToString, "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Writes to the same shared RMA field as CO_tnRMAEntryUpdateOperations, but stores the
		''' parent DictionaryForm rather than the sender, so the field's object depends on which
		''' handler ran last.
		''' </summary>
		Public Shared Sub CO_tnRMAEntryUpdate_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
			Dim CO_Frm As Window
			' Both locals start as Nothing and are passed to CO_ErrorMessageFORM as they stand, so
			' that routine can receive Nothing for either.
			Dim Caught As Exception
			Try
				Try
					' TryCast returns Nothing when sender is not a Window; reading Parent on
					' Nothing then throws, and the inner catch keeps that exception in Caught
					' instead of ending the handler.
					CO_Frm = TryCast(sender, Window)
					CO_advTitaniumGP_TitaniumGP.CO_TGPRMAEntry_Sender = CType(CO_Frm.Parent, DictionaryForm)
				Catch ex As Exception
					' The exception is kept and not rethrown, so the configuration check below
					' still runs after a failed cast.
					Caught = ex
				End Try
				' And evaluates both operands, so CO_IsWindowExtended is called even when
				' CO_tgpCheckConfig does not return "SVC00300". The extension is delayed only when
				' both conditions hold, so a form that is already extended is not extended again.
				If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("SVC00300", CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry, Dynamics.Globals.UserId.Value.ToString, "", True, True) = "SVC00300" And CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate) = False Then
					CO_advTitaniumGP_tgpElasticWindows.CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate)
				End If
			Catch ex As Exception
				' The outer catch passes the form and any earlier inner exception together, so the
				' report can include both failures.
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessageFORM(ex, sender, e, CO_Frm, Caught)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Follows the RMA open handler except that the sender itself is stored, so a sender that
		''' is not a Window still reaches the shared field.
		''' </summary>
		Public Shared Sub CO_tnInTransitEntry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
			Dim CO_Frm As Window
			Dim Caught As Exception
			Try
				Try
					CO_Frm = TryCast(sender, Window)
					CO_advTitaniumGP_TitaniumGP.CO_TGPInTransit_Sender = sender
				Catch ex As Exception
					Caught = ex
				End Try
				' The config call receives the same "SVC00300" value as the RMA open handler,
				' together with the in-transit window name and the current user id.
				If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("SVC00300", CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit, Dynamics.Globals.UserId.Value.ToString, "", True, True) = "SVC00300" And CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit) = False Then
					CO_advTitaniumGP_tgpElasticWindows.CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit, CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit)
				End If
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessageFORM(ex, sender, e, CO_Frm, Caught)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Same sequence as the in-transit open handler, applied to the deferrals window, its form
		''' and its own shared sender field.
		''' </summary>
		Public Shared Sub CO_tnDeferrals_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
			Dim CO_Frm As Window
			Dim Caught As Exception
			Try
				Try
					CO_Frm = TryCast(sender, Window)
					CO_advTitaniumGP_TitaniumGP.CO_TGPDeferrals_Sender = sender
				Catch ex As Exception
					Caught = ex
				End Try
				If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("SVC00300", CO_advTitaniumGP_TitaniumGP.CO_sWNDeferrals, Dynamics.Globals.UserId.Value.ToString, "", True, True) = "SVC00300" And CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtDeferrals) = False Then
					CO_advTitaniumGP_tgpElasticWindows.CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNDeferrals, CO_advTitaniumGP_TitaniumGP.CO_fExtDeferrals)
				End If
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessageFORM(ex, sender, e, CO_Frm, Caught)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Same sequence again for equipment maintenance; the shared sender field is also written
		''' by CO_tnEquipmentMaintOperations.
		''' </summary>
		Public Shared Sub CO_tnEquipmentMaint_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)
			Dim CO_Frm As Window
			Dim Caught As Exception
			Try
				Try
					CO_Frm = TryCast(sender, Window)
					CO_advTitaniumGP_TitaniumGP.CO_TGPEquipmentMaint_Sender = sender
				Catch ex As Exception
					Caught = ex
				End Try
				If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("SVC00300", CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance, Dynamics.Globals.UserId.Value.ToString, "", True, True) = "SVC00300" And CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint) = False Then
					CO_advTitaniumGP_tgpElasticWindows.CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint)
				End If
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessageFORM(ex, sender, e, CO_Frm, Caught)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Overwrites the RMA sender field with the sender itself before the form is extended and
		''' the record is shown.
		''' </summary>
		Public Shared Sub CO_tnRMAEntryUpdateOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_TGPRMAEntry_Sender = sender
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate)
				' Keys are the return document id, the customer number and the return item number
				' of the current scroll line.
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtRMAEntryUpdate, True, CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.ReturnDocumentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.SvcRmaLineScroll.ReturnItemNumber.Value.ToString, "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Supplies five keys: order document id, source location, destination location, and the
		''' item number and line sequence of the current scroll row.
		''' </summary>
		Public Shared Sub CO_tnInTransitEntryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_TGPInTransit_Sender = sender
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit, CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit)
				' The line sequence is passed as its ToString text, so the position among the six
				' keys is all that links it to the matching field in CO_DisplayRecord.
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtInTransit, True, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.LocationCode.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' The only handler that fills all six key slots: equipment id, item number, customer
		''' number, vendor id, service area and technician id.
		''' </summary>
		Public Shared Sub CO_tnEquipmentMaintOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_TitaniumGP.CO_TGPEquipmentMaint_Sender = sender
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint)
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtEquipmentMaint, True, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.EquipmentId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.ServiceArea.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.TechId.Value.ToString)
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub

		''' <summary>
		''' Keyed by the manufacture order alone; no sender is stored and the form's table values
		''' are left unchanged.
		''' </summary>
		Public Shared Sub CO_MOEntryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
			Try
				CO_advTitaniumGP_tgpElasticWindows.CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtMOEntry)
				CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtMOEntry, True, CO_advTitaniumGP_TitaniumGP.CO_tnMFGOrderEntryWindow.ManufactureOrder.Value.ToString, "", "", "", "", "")
			Catch ex As Exception
				CO_advTitaniumGP_tgpFunctions.CO_ErrorMessage(ex, sender, e)
				Throw
			End Try
		End Sub


	End Class
End Namespace
