Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.Windows.Forms

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "PostMods and BeforeMods Procedures"

    '(character)
#Region "Character Window"

    '(field)
#Region "Field Window"

    '(global)
#Region "Global Window"

    '(list)
#Region "List  Window"

    ''' <summary>
    ''' Runs after each modal dialog on the PO line entry window. Only a Yes to the invoice delete
    ''' prompt goes further; any other dialog or answer leaves the extension data alone.
    ''' </summary>
    Public Shared Sub CO_tnPOLineEntry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        ' The prompt is matched as a substring of the exact English text, so a reworded or
        ' translated message never triggers the delete.
        If e.Message.Contains("Do you want to delete this Invoice?") Then
            If e.Response = DialogResult.Yes Then
                ' The key values come from the PO entry window and its current scroll line, read
                ' after the dialog has closed, so they reflect whatever record and line are
                ' showing at that moment. All are passed as strings, with empty strings for the
                ' first and last text arguments.
                CO_DeleteRecord((CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry), True, "", CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.Ord.Value.ToString, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The flag is set only when the batch delete prompt is answered No. A Yes, or any other dialog
    ''' on this window, clears it, so the flag always holds the outcome of the latest dialog.
    ''' </summary>
    Public Shared Sub CO_tnSOPEntry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        ' And evaluates both sides, so g.Response is read even when the message does not match.
        ' The outcome is the same as with AndAlso.
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.No Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPEntry = True

        Else

            ' Without this reset, a No from an earlier prompt would keep cancelling the close
            ' after later, unrelated dialogs.
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPEntry = False

        End If
    End Sub

    ''' <summary>
    ''' Unlike the SOP entry and receivings handlers, this handler and the similar ones below set
    ''' their cancel flag on a Yes to the batch delete prompt and clear it otherwise.
    ''' </summary>
    Public Shared Sub CO_tnReceivables_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ReceivablesEntry = True
        Else

            ' Cleared for every other dialog or answer, so only the most recent dialog decides
            ' whether the close is cancelled.
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ReceivablesEntry = False

        End If
    End Sub

    Public Shared Sub CO_tnPayables_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PayablesEntry = True
        Else

            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_PayablesEntry = False

        End If
    End Sub

    Public Shared Sub CO_tnReceivings_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        ' Same rule as SOP entry: the flag is set only when the prompt is answered No.
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.No Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Receivings = True
        Else

            ' Any other dialog or a Yes clears the flag, so a stale No cannot carry over.
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Receivings = False

        End If
    End Sub

    Public Shared Sub CO_tnSalesPerson_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SalesPerson = True
        Else

            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SalesPerson = False

        End If
    End Sub

    Public Shared Sub CO_tnTerritory_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Territory = True
        Else

            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Territory = False

        End If
    End Sub

    Public Shared Sub CO_tnVendor_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Vendor = True
        Else
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Vendor = False
        End If
    End Sub

    Public Shared Sub CO_tnVendAddr_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendAddr = True
        Else

            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendAddr = False

        End If


    End Sub

    Public Shared Sub CO_tnSite_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Site = True
        Else

            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Site = False

        End If
    End Sub

    Public Shared Sub CO_tnItemResourcePlanning_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains("Do you want to delete this batch?") And e.Response = DialogResult.Yes Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemResourcePlanning = True
        Else
            CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemResourcePlanning = False
        End If
    End Sub

    ''' <summary>
    ''' Runs before each modal dialog of the SOP entry window. The SOP entry cancel flag is set here
    ''' unconditionally, and the AfterDialog handler replaces it once the dialog closes, so the flag
    ''' reads True while the dialog is open.
    ''' </summary>
    Public Shared Sub CO_tnSOPEntry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        ' The extension form is raised above other windows only when it exists for this window.
        ' TopMost stays True afterwards, since nothing here sets it back.
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry.TopMost = True
        End If


        '-----------------  Include your code below  -----------------
        If e.Message.Contains("Do you want to void this batch?") Then
            ' Setting the response in the before event supplies the answer to the host void
            ' prompt, using the answer given to the question below.
            ' This question is asked before the host answer is set, so its answer decides
            ' g.Response.
            Dim result As DialogResult = MessageBox.Show("Do you want to void and delete this batch?", "Void and Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                e.Response = DialogResponse.Yes
            Else
                e.Response = DialogResponse.No
            End If

        End If

        ' Set for every dialog, whatever its message, including the void prompt; the AfterDialog
        ' handler decides the final value.
        CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_SOPEntry = True

    End Sub


    ''' <summary>
    ''' The same pattern applies to each window below: a TopMost change on the matching extension
    ''' form only, with no message checks and no effect on any cancel flag.
    ''' </summary>
    Public Shared Sub CO_tnCustAddr_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        ' Checked first so an extension form that does not exist for this window is never touched.
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnProspects_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtProspects) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtProspects.TopMost = True
        End If


    End Sub

    Public Shared Sub CO_tnCustomerItem_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnEmployee_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnApplicant_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnDiscipline_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnInvTran_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnInvXfer_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnIvBinToBin_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBin) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBin.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnIvBinToBinInquiry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinInquiry) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinInquiry.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnIvBinToBinLot_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLot) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLot.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnIvBinToBinSerial_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerial) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerial.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnIvBinToBinLotInquiry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLotInquiry) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLotInquiry.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnIvBinToBinSerialInquiry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerialInquiry) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerialInquiry.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnSiteBinMaint_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtSiteBinMaint.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnItem_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtItem) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtItem.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' PO entry only keeps its extension form on top here; the delete of linked extension data
    ''' happens in the line entry AfterDialog handler.
    ''' </summary>
    Public Shared Sub CO_tnPOEntry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Payables has both this TopMost step and an AfterDialog handler that sets its cancel flag on
    ''' a Yes to the batch delete prompt.
    ''' </summary>
    Public Shared Sub CO_tnPayables_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPayables) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtPayables.TopMost = True
        End If
    End Sub

    Public Shared Sub CO_tnPayablesDist_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtPayablesDist.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Receivings raises its extension form here; its AfterDialog handler sets the cancel flag on a
    ''' No, not a Yes.
    ''' </summary>
    Public Shared Sub CO_tnReceivings_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran) Then
            '-----------------  DO NOT MODIFY ANYTHING BEFORE THIS BLOCK  -----------------

            '-----------------  Include your code below  -----------------
            CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran.TopMost = True
        End If
    End Sub

#End Region

#End Region

#End Region

#End Region

#End Region

End Class
End Namespace
