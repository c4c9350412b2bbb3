' Responds to host-window events for the add-in's forms in three groups. Inquiry handlers read a
' late-bound property of the sender and, when it is True, pass the current window's key fields to
' SaveFormData and then clear the matching form. Two customer-notes handlers refresh the customer
' form, the second first asking whether to save pending changes. Before/after pairs around modal
' dialogs share flags on DictionaryAddIn: the before handler resets a flag and lowers its owner
' form's TopMost, and the after handler sets the flag only when the dialog text contains a given
' string-table text and the third button was chosen.
Imports System.Windows.Forms
Imports Microsoft.Dexterity.Bridge

Namespace App
  Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' The property name comes from string-table entry 111830 and is resolved at run time by
    ''' CallByName, so any sender type is accepted; when the value is not True nothing is saved or
    ''' cleared. SaveFormData takes a form and six string keys, and here the customer number and
    ''' customer item number fill the first two, with the rest empty.
    ''' </summary>
    Public Shared Sub ShowCustomerItemInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        SaveFormData(DictionaryAddIn.CustomerItemForm, DictionaryAddIn.CustomerItemMaintenanceWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerItemMaintenanceWindow.CustomerItemNumber.Value.ToString(), "", "", "", "")
        ClearForm(DictionaryAddIn.CustomerItemForm)
      End If
    End Sub

    ''' <summary>
    ''' Only the prospect ID is passed, in the first key slot, and the other five slots are empty
    ''' strings. The same one-key pattern is used for salesperson, territory, location, database and
    ''' vendor.
    ''' </summary>
    Public Shared Sub ShowProspectInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.ProspectForm, DictionaryAddIn.ProspectMaintenanceWindow.ProspectId.Value.ToString(), "", "", "", "", "")
        ClearForm(DictionaryAddIn.ProspectForm)
      End If
    End Sub

    Public Shared Sub ShowSalespersonInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.SalespersonForm, DictionaryAddIn.SalespersonMaintenanceWindow.SalespersonId.Value.ToString(), "", "", "", "", "")
        ClearForm(DictionaryAddIn.SalespersonForm)
      End If
    End Sub

    Public Shared Sub ShowSalesTerritoryInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.SalesTerritoryForm, DictionaryAddIn.SalesTerritoryMaintenanceWindow.SalesTerritory.Value.ToString(), "", "", "", "", "")
        ClearForm(DictionaryAddIn.SalesTerritoryForm)
      End If
    End Sub

    ''' <summary>
    ''' Customer number and address code fill two key slots here, as for item/location and vendor
    ''' address.
    ''' </summary>
    Public Shared Sub ShowCustomerAddressInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.SecondGridForm, DictionaryAddIn.CustomerAddressMaintenanceWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerAddressMaintenanceWindow.AddressCode.Value.ToString(), "", "", "", "")
        ClearForm(DictionaryAddIn.SecondGridForm)
      End If
    End Sub

    ''' <summary>
    ''' Unlike the other inquiry handlers, this one has no sender property check, so every call
    ''' saves the item key and clears the fifth grid form.
    ''' </summary>
    Public Shared Sub ShowItemInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim result As Object = SaveFormData(DictionaryAddIn.FifthGridForm, DictionaryAddIn.ItemMaintenanceWindow.ItemNumber.Value.ToString(), "", "", "", "", "")
      ClearForm(DictionaryAddIn.FifthGridForm)
    End Sub

    ''' <summary>
    ''' Reloads the customer form for the notes window's customer number, then marks the window
    ''' unchanged so a later PromptSaveCustomerChanges does not ask to save.
    ''' </summary>
    Public Shared Sub RefreshCustomerWindow(ByVal sender As Object, ByVal e As System.EventArgs)
      OpenSpecs(DictionaryAddIn.CustomerForm, False, DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString(), "", "", "", "", "", "")
      DictionaryAddIn.CustomerNotesWindow.IsChanged = False
    End Sub

    ''' <summary>
    ''' When the notes window has changes, TopMost is dropped and AllowTopMost cleared so the Yes/No
    ''' box is not hidden behind the form. Yes saves. No leaves IsChanged True but still restores
    ''' TopMost and reloads. Any exception is swallowed, so a failure anywhere leaves TopMost in
    ''' whatever state it reached.
    ''' </summary>
    Public Shared Sub PromptSaveCustomerChanges(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
        If DictionaryAddIn.CustomerNotesWindow.IsChanged Then
          DictionaryAddIn.CustomerForm.TopMost = False
          DictionaryAddIn.AllowTopMost = False
          If MessageBox.Show(StringTable.ReadString(781891), StringTable.ReadString(782021), MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            DictionaryAddIn.AllowTopMost = True
            ' Records the customer being saved; the comparison only avoids rewriting an equal
            ' value.
            If DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString() <> DictionaryAddIn.LastCustomerNumber Then
              DictionaryAddIn.LastCustomerNumber = DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString()
            End If
            ' On failure the method returns here, leaving SaveFailed and IsChanged set,
            ' CustomerForm not TopMost, and the OpenSpecs reload skipped.
            If Not SaveFormData(DictionaryAddIn.CustomerForm, DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString(), "", "", "", "", "") Then
              DictionaryAddIn.SaveFailed = True
              DictionaryAddIn.CustomerNotesWindow.IsChanged = True
              Return
            End If
            ' Cleared only after a successful save, so a failed save keeps the window marked dirty
            ' for the next prompt.
            DictionaryAddIn.CustomerNotesWindow.IsChanged = False
          End If
          DictionaryAddIn.AllowTopMost = True
          DictionaryAddIn.CustomerForm.TopMost = True
        End If
        ' Runs both when there were no changes and after Yes or No, reloading the form for the
        ' current customer number.
        OpenSpecs(DictionaryAddIn.CustomerForm, False, DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString(), "", "", "", "", "", "")
      Catch ex As Exception
      End Try
    End Sub

    Public Shared Sub ShowLocationInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.LocationForm, DictionaryAddIn.LocationMaintenanceWindow.LocationCode.Value.ToString(), "", "", "", "", "")
        ClearForm(DictionaryAddIn.LocationForm)
      End If
    End Sub

    Public Shared Sub ShowItemLocationInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.ItemLocationForm, DictionaryAddIn.ItemLocationWindow.ItemNumber.Value.ToString(), DictionaryAddIn.ItemLocationWindow.LocationCode.Value.ToString(), "", "", "", "")
        ClearForm(DictionaryAddIn.ItemLocationForm)
      End If
    End Sub

    ''' <summary>
    ''' The key here is DictionaryAddIn.DatabaseName, not a window field.
    ''' </summary>
    Public Shared Sub ShowDefaultInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        SaveFormData(DictionaryAddIn.DatabaseForm, DictionaryAddIn.DatabaseName, "", "", "", "", "")
        ClearForm(DictionaryAddIn.DatabaseForm)
      End If
    End Sub

    Public Shared Sub ShowVendorInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        Dim result As Object = SaveFormData(DictionaryAddIn.ThirdGridForm, DictionaryAddIn.VendorMaintenanceWindow.VendorId.Value.ToString(), "", "", "", "", "")
        ClearForm(DictionaryAddIn.ThirdGridForm)
      End If
    End Sub

    Public Shared Sub ShowVendorAddressInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
      If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
        SaveFormData(DictionaryAddIn.FourthGridForm, DictionaryAddIn.VendorAddressMaintenanceWindow.VendorId.Value.ToString(), DictionaryAddIn.VendorAddressMaintenanceWindow.AddressCode.Value.ToString(), "", "", "", "")
        ClearForm(DictionaryAddIn.FourthGridForm)
      End If
    End Sub

    ''' <summary>
    ''' VB's And evaluates both operands. The flag becomes True only when both hold: for example,
    ''' Button3 on a dialog whose message lacks the string-table 782082 text sets it False. Every
    ''' call overwrites the flag, so it reflects only the latest dialog.
    ''' </summary>
    Public Shared Sub FlagCancelledAfterDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.FirstDialogCancelled = True
        Return
      End If
      DictionaryAddIn.FirstDialogCancelled = False
    End Sub

    ''' <summary>
    ''' Runs before the host shows its modal dialog. Lowering TopMost on a visible owner form keeps
    ''' that form from covering the dialog. A hidden owner is left unchanged.
    ''' </summary>
    Public Shared Sub ReleaseTopMostBeforeDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)
      DictionaryAddIn.DialogCancelled = False
      If IsFormVisible(DictionaryAddIn.FirstOwnerForm) Then
        DictionaryAddIn.FirstOwnerForm.TopMost = False
      End If
    End Sub

    ''' <summary>
    ''' Writes the same DialogSkipped flag as FlagSkippedAfterSecondDialog, so whichever of the two
    ''' dialogs closes last decides its value.
    ''' </summary>
    Public Shared Sub FlagSkippedAfterDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.DialogSkipped = True
        Return
      End If
      DictionaryAddIn.DialogSkipped = False
    End Sub

    ''' <summary>
    ''' Resets DialogSkipped before the dialog, so a True value afterward can only come from this
    ''' dialog's response.
    ''' </summary>
    Public Shared Sub ReleaseTopMostBeforeSecondDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)
      DictionaryAddIn.DialogSkipped = False
      If IsFormVisible(DictionaryAddIn.SecondOwnerForm) Then
        DictionaryAddIn.SecondOwnerForm.TopMost = False
      End If
    End Sub

    Public Shared Sub FlagSkippedAfterSecondDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.DialogSkipped = True
        Return
      End If
      DictionaryAddIn.DialogSkipped = False
    End Sub

    ''' <summary>
    ''' Clears ThirdDialogCancelled, which FlagCancelledAfterThirdDialog sets again after the dialog
    ''' closes.
    ''' </summary>
    Public Shared Sub ReleaseTopMostBeforeThirdDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)
      DictionaryAddIn.ThirdDialogCancelled = False
      If IsFormVisible(DictionaryAddIn.ThirdOwnerForm) Then
        DictionaryAddIn.ThirdOwnerForm.TopMost = False
      End If
    End Sub

    Public Shared Sub FlagCancelledAfterThirdDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.ThirdDialogCancelled = True
        Return
      End If
      DictionaryAddIn.ThirdDialogCancelled = False
    End Sub

    ''' <summary>
    ''' The two checks are independent. Button1 on a message containing string-table text 782137
    ''' saves the first grid form with the customer number in the second key slot and the first slot
    ''' empty. The cancel check then runs regardless, so one message containing both texts could
    ''' both save and set the flag.
    ''' </summary>
    Public Shared Sub HandleAfterDialogWithReopen(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782137)) And e.Response = DialogResponse.Button1 Then
        Dim result As Object = SaveForm(DictionaryAddIn.FirstGridForm, False, "", DictionaryAddIn.CustomerMaintenanceWindow.CustomerNumber.Value.ToString(), "", "", "", "", "")
      End If
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.ReopenDialogCancelled = True
        Return
      End If
      DictionaryAddIn.ReopenDialogCancelled = False
    End Sub

    ''' <summary>
    ''' Empty, so this dialog gets no flag reset and no TopMost change.
    ''' </summary>
    Public Shared Sub NoOpBeforeDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)
    End Sub

    ''' <summary>
    ''' Same cancel test as the other after handlers, with the result held in FourthDialogCancelled.
    ''' </summary>
    Public Shared Sub FlagCancelledAfterFourthDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.FourthDialogCancelled = True
        Return
      End If
      DictionaryAddIn.FourthDialogCancelled = False
    End Sub

    ''' <summary>
    ''' Pairs with FlagCancelledAfterFourthDialog and resets that flag before the dialog shows.
    ''' </summary>
    Public Shared Sub ReleaseTopMostBeforeFourthDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)
      DictionaryAddIn.FourthDialogCancelled = False
      If IsFormVisible(DictionaryAddIn.FourthOwnerForm) Then
        DictionaryAddIn.FourthOwnerForm.TopMost = False
      End If
    End Sub

    ''' <summary>
    ''' Sets FifthDialogCancelled only for Button3 on a message containing the 782082 text, and
    ''' False otherwise.
    ''' </summary>
    Public Shared Sub FlagCancelledAfterFifthDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.FifthDialogCancelled = True
        Return
      End If
      DictionaryAddIn.FifthDialogCancelled = False
    End Sub

    ''' <summary>
    ''' Resets FifthDialogCancelled and lowers TopMost on FifthOwnerForm only while it is visible.
    ''' </summary>
    Public Shared Sub ReleaseTopMostBeforeFifthDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)
      DictionaryAddIn.FifthDialogCancelled = False
      If IsFormVisible(DictionaryAddIn.FifthOwnerForm) Then
        DictionaryAddIn.FifthOwnerForm.TopMost = False
      End If
    End Sub

    ''' <summary>
    ''' Records the cancel result for the sixth dialog and overwrites any earlier value on each
    ''' call.
    ''' </summary>
    Public Shared Sub FlagCancelledAfterSixthDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)
      If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = DialogResponse.Button3 Then
        DictionaryAddIn.SixthDialogCancelled = True
        Return
      End If
      DictionaryAddIn.SixthDialogCancelled = False
    End Sub

    ''' <summary>
    ''' Last before-dialog handler, the counterpart of FlagCancelledAfterSixthDialog, with the same
    ''' reset and TopMost release.
    ''' </summary>
    Public Shared Sub ReleaseTopMostBeforeSixthDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)
      DictionaryAddIn.SixthDialogCancelled = False
      If IsFormVisible(DictionaryAddIn.SixthOwnerForm) Then
        DictionaryAddIn.SixthOwnerForm.TopMost = False
      End If
    End Sub

  End Class
End Namespace
