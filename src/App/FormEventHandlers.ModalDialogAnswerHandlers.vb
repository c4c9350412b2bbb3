' Turns the user's answers to host modal dialogs into shared Boolean flags on DictionaryAddIn, and
' adjusts add-in grid windows before those dialogs open. Most after-dialog handlers follow one
' pattern: they set their own flag to True only when the dialog text contains string-table entry
' 782082 and the third button was pressed, and to False for any other dialog. The before-dialog
' handlers turn off TopMost on one visible grid form each, and some also clear a flag, so a dialog
' starts from a known state. One handler also calls SaveForm with values read from the purchasing
' window, depending on which dialog text appeared.
Namespace App
Partial Friend Class FormEventHandlers

#Region "Methods"

    ''' <summary>
    ''' Has no return value; the answer is written to
    ''' DictionaryAddIn.RmCustomerAddressPromptConfirmed, where other add-in code can read it after
    ''' the dialog has closed.
    ''' </summary>
    Public Shared Sub RecordRmCustomerAddressPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        ' Both conditions must hold. The dialog text is tested by substring, so longer text that
        ' contains the table string also matches. For example, the matching text answered with
        ' Button1 or Button2 gives False, and Button3 on a dialog with other text also gives
        ' False.
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.RmCustomerAddressPromptConfirmed = True
        Else
            ' Every dialog this handler sees overwrites the flag, so a True from an earlier prompt
            ' does not survive a later unrelated dialog.
            DictionaryAddIn.RmCustomerAddressPromptConfirmed = False
        End If
    End Sub

    ''' <summary>
    ''' Runs before the dialog appears. It resets ModalDialogFlag on every call and drops the main
    ''' grid form's always-on-top state, so that form no longer stays above other windows while the
    ''' dialog is up.
    ''' </summary>
    Public Shared Sub BeforeDialogClearTopMost(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        DictionaryAddIn.ModalDialogFlag = False

        ' The form is cast and changed only when IsFormVisible reports it visible. DirectCast
        ' needs MainGridForm to hold a Form or a derived type, or it throws InvalidCastException.
        ' TopMost is not switched back on anywhere in this handler set.
        If IsFormVisible(DictionaryAddIn.MainGridForm) Then
            DirectCast(DictionaryAddIn.MainGridForm, Form).TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Ignores both arguments and changes no state, so attaching it to a dialog has no effect on
    ''' any flag or form.
    ''' </summary>
    Public Shared Sub BeforeDialogNoOp(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
    End Sub

    ''' <summary>
    ''' Same test as the customer-address handler, but it writes only RmSalespersonPromptConfirmed
    ''' and leaves every other flag untouched.
    ''' </summary>
    Public Shared Sub RecordRmSalespersonPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.RmSalespersonPromptConfirmed = True

        Else
            DictionaryAddIn.RmSalespersonPromptConfirmed = False
        End If
    End Sub

    ''' <summary>
    ''' Writes RmSalesTerritoryPromptConfirmed. A False here can mean either a different dialog or a
    ''' different button, and the flag alone does not tell the two apart.
    ''' </summary>
    Public Shared Sub RecordRmSalesTerritoryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.RmSalesTerritoryPromptConfirmed = True
        Else
            DictionaryAddIn.RmSalesTerritoryPromptConfirmed = False
        End If

    End Sub

    ''' <summary>
    ''' Setting e.Cancel before showing the message means every close request through this handler
    ''' is refused, however the user dismisses the message box.
    ''' </summary>
    Public Shared Sub CancelCloseWithWarning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        e.Cancel = True
        Dim distributionchoice As DialogResult
        ' The single-argument MessageBox.Show shows only an OK button and blocks until the user
        ' dismisses it.
        distributionchoice = MessageBox.Show(StringTable.ReadString(782210))
    End Sub

    ''' <summary>
    ''' Writes RmSalesEntryPromptConfirmed using the same 782082 and Button3 test.
    ''' </summary>
    Public Shared Sub RecordRmSalesEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.RmSalesEntryPromptConfirmed = True

        Else
            DictionaryAddIn.RmSalesEntryPromptConfirmed = False
        End If
    End Sub


    ''' <summary>
    ''' None of the handlers in this file reads a flag. They only write one, so the order in which
    ''' the dialogs arrive decides each flag's value.
    ''' </summary>
    Public Shared Sub RecordPmVendorMaintenancePromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.PmVendorMaintenancePromptConfirmed = True

        Else
            DictionaryAddIn.PmVendorMaintenancePromptConfirmed = False
        End If
    End Sub

    Public Shared Sub RecordPmVendorInquiryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.PmVendorInquiryPromptConfirmed = True

        Else
            DictionaryAddIn.PmVendorInquiryPromptConfirmed = False
        End If
    End Sub

    ''' <summary>
    ''' Writes PmVendorAddressPromptConfirmed. The result depends only on the event arguments, not
    ''' on any window state.
    ''' </summary>
    Public Shared Sub RecordPmVendorAddressPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.PmVendorAddressPromptConfirmed = True

        Else
            DictionaryAddIn.PmVendorAddressPromptConfirmed = False
        End If

    End Sub

    Public Shared Sub RecordPmTransactionEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.PmTransactionEntryPromptConfirmed = True

        Else
            DictionaryAddIn.PmTransactionEntryPromptConfirmed = False
        End If

    End Sub

    ''' <summary>
    ''' Writes PopReceivingsEntryPromptConfirmed using the same matching rule.
    ''' </summary>
    Public Shared Sub RecordPopReceivingsEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.PopReceivingsEntryPromptConfirmed = True

        Else
            DictionaryAddIn.PopReceivingsEntryPromptConfirmed = False
        End If
    End Sub

    Public Shared Sub RecordIvItemMaintenancePromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvItemMaintenancePromptConfirmed = True

        Else
            DictionaryAddIn.IvItemMaintenancePromptConfirmed = False
        End If

    End Sub

    Public Shared Sub RecordIvItemInquiryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvItemInquiryPromptConfirmed = True

        Else
            DictionaryAddIn.IvItemInquiryPromptConfirmed = False
        End If

    End Sub


    ''' <summary>
    ''' Writes IvLocationSetupPromptConfirmed. When the message does not contain the table string,
    ''' the flag becomes False even if Button3 was pressed.
    ''' </summary>
    Public Shared Sub RecordIvLocationSetupPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvLocationSetupPromptConfirmed = True

        Else
            DictionaryAddIn.IvLocationSetupPromptConfirmed = False
        End If

    End Sub
    Public Shared Sub RecordIvSiteBinMntPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvSiteBinMntPromptConfirmed = True

        Else
            DictionaryAddIn.IvSiteBinMntPromptConfirmed = False
        End If
    End Sub
    Public Shared Sub RecordIvRpItemSiteMntPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvRpItemSiteMntPromptConfirmed = True

        Else
            DictionaryAddIn.IvRpItemSiteMntPromptConfirmed = False
        End If
    End Sub
    Public Shared Sub RecordIvTransactionEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvTransactionEntryPromptConfirmed = True

        Else
            DictionaryAddIn.IvTransactionEntryPromptConfirmed = False
        End If
    End Sub

    ''' <summary>
    ''' Has three separate If checks with no Else between them, so one dialog whose text contains
    ''' several of the table strings can set PoActionFlag and also trigger one or both SaveForm
    ''' calls.
    ''' </summary>
    Public Shared Sub AfterDialogSetFlagAndRunPoAction(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.PoActionFlag = True
        Else
            DictionaryAddIn.PoActionFlag = False
        End If


        If e.Message.Contains(StringTable.ReadString(781599)) Then   'order (SmartList)

            If e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button1 Then
                ' This call passes True and a trimmed PO number, with every other argument left
                ' empty. The line-number branch below passes the PO number untrimmed.
                SaveForm(DictionaryAddIn.PoForm, True, "", DictionaryAddIn.PurchasingWindow.PoNumber.Value.ToString.Trim, "", "", "", "", "")
            End If
        End If

        ' Runs only when the text contains entry 781688 and the first button was pressed. The
        ' values are read from the purchasing window at the moment the dialog closes.
        If e.Message.Contains(StringTable.ReadString(781688)) Then   'Line Numbers (Selection List)
            If e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button1 Then
                ' The arguments are the PO number, the vendor ID, the current scroll line's item
                ' number and line number, and Ord, each turned into a string. The first argument
                ' is False and the last is empty.
                Dim poSaved = SaveForm(DictionaryAddIn.PoForm, False, "", DictionaryAddIn.PurchasingWindow.PoNumber.Value.ToString, DictionaryAddIn.PurchasingWindow.VendorId.Value.ToString, DictionaryAddIn.PurchasingWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PurchasingWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PurchasingWindow.Ord.Value.ToString, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repeats the 781688 branch of AfterDialogSetFlagAndRunPoAction without touching PoActionFlag.
    ''' Attaching both handlers to the same dialog would call SaveForm twice with the same values.
    ''' </summary>
    Public Shared Sub AfterDialogLookupOrdinalItem(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        If e.Message.Contains(StringTable.ReadString(781688)) Then   'Line Numbers (Selection List)
            If e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button1 Then
                Dim poSaved = SaveForm(DictionaryAddIn.PoForm, False, "", DictionaryAddIn.PurchasingWindow.PoNumber.Value.ToString, DictionaryAddIn.PurchasingWindow.VendorId.Value.ToString, DictionaryAddIn.PurchasingWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PurchasingWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PurchasingWindow.Ord.Value.ToString, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' BeforeDialogResetTopMostAndFlag also clears this flag before the dialog opens. A True here
    ''' therefore comes only from the dialog that has just closed.
    ''' </summary>
    Public Shared Sub RecordSopEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.SopEntryPromptConfirmed = True

        Else
            DictionaryAddIn.SopEntryPromptConfirmed = False
        End If
    End Sub
    ''' <summary>
    ''' Writes IvTransferEntryPromptConfirmed.
    ''' </summary>
    Public Shared Sub RecordIvTransferEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvTransferEntryPromptConfirmed = True

        Else
            DictionaryAddIn.IvTransferEntryPromptConfirmed = False
        End If

    End Sub

    Public Shared Sub RecordIvBinToBinTransferEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvBinToBinTransferEntryPromptConfirmed = True

        Else
            DictionaryAddIn.IvBinToBinTransferEntryPromptConfirmed = False
        End If

    End Sub
    ''' <summary>
    ''' Writes IvBinToBinLotEntryPromptConfirmed. The lot, serial and transfer variants each have
    ''' their own flag, so answers in one window do not affect the others.
    ''' </summary>
    Public Shared Sub RecordIvBinToBinLotEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvBinToBinLotEntryPromptConfirmed = True

        Else
            DictionaryAddIn.IvBinToBinLotEntryPromptConfirmed = False
        End If
    End Sub
    Public Shared Sub RecordIvBinToBinSerialEntryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvBinToBinSerialEntryPromptConfirmed = True

        Else
            DictionaryAddIn.IvBinToBinSerialEntryPromptConfirmed = False
        End If
    End Sub

    ''' <summary>
    ''' Writes IvBinToBinTransferInquiryPromptConfirmed using the same matching rule.
    ''' </summary>
    Public Shared Sub RecordIvBinToBinTransferInquiryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvBinToBinTransferInquiryPromptConfirmed = True

        Else
            DictionaryAddIn.IvBinToBinTransferInquiryPromptConfirmed = False
        End If

    End Sub
    Public Shared Sub RecordIvBinToBinLotInquiryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvBinToBinLotInquiryPromptConfirmed = True

        Else
            DictionaryAddIn.IvBinToBinLotInquiryPromptConfirmed = False
        End If

    End Sub
    Public Shared Sub RecordIvBinToBinSerialInquiryPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.IvBinToBinSerialInquiryPromptConfirmed = True

        Else
            DictionaryAddIn.IvBinToBinSerialInquiryPromptConfirmed = False
        End If
    End Sub
    ''' <summary>
    ''' Writes UprInquiryEmployeePromptConfirmed.
    ''' </summary>
    Public Shared Sub RecordUprInquiryEmployeePromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.UprInquiryEmployeePromptConfirmed = True

        Else
            DictionaryAddIn.UprInquiryEmployeePromptConfirmed = False
        End If
    End Sub
    ''' <summary>
    ''' Writes SyCompanyOptionsPromptConfirmed using the same test.
    ''' </summary>
    Public Shared Sub RecordSyCompanyOptionsPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.SyCompanyOptionsPromptConfirmed = True

        Else
            DictionaryAddIn.SyCompanyOptionsPromptConfirmed = False
        End If
    End Sub
    ''' <summary>
    ''' The method name carries a Pa prefix, but the flag it writes is
    ''' DictionaryAddIn.UprEmployeeMntPromptConfirmed.
    ''' </summary>
    Public Shared Sub RecordPaUprEmployeeMntPromptAnswer(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
        If e.Message.Contains(StringTable.ReadString(782082)) And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Button3 Then
            DictionaryAddIn.UprEmployeeMntPromptConfirmed = True

        Else
            DictionaryAddIn.UprEmployeeMntPromptConfirmed = False
        End If
    End Sub
    ''' <summary>
    ''' Clears SopEntryPromptConfirmed before the dialog opens. If the dialog is cancelled before the
    ''' after-dialog handler runs, no earlier confirmation is left behind.
    ''' </summary>
    Public Shared Sub BeforeDialogResetTopMostAndFlag(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

        ' The TopMost change applies to SixthGridForm and only when that form is visible.
        If IsFormVisible(DictionaryAddIn.SixthGridForm) Then
            DirectCast(DictionaryAddIn.SixthGridForm, Form).TopMost = False
        End If
        ' Cleared unconditionally, after the visibility check, so the flag is reset even when
        ' SixthGridForm is hidden or was never shown.
        DictionaryAddIn.SopEntryPromptConfirmed = False
    End Sub
    ''' <summary>
    ''' Does the same TopMost reset for SecondGridForm. Unlike BeforeDialogClearTopMost, it leaves
    ''' ModalDialogFlag unchanged.
    ''' </summary>
    Public Shared Sub BeforeDialogClearTopMostB(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

        If IsFormVisible(DictionaryAddIn.SecondGridForm) Then
            DirectCast(DictionaryAddIn.SecondGridForm, Form).TopMost = False
        End If
    End Sub
    ''' <summary>
    ''' Does the same for DetailGridForm and changes no flags. If the form is not visible, the
    ''' handler does nothing.
    ''' </summary>
    Public Shared Sub BeforeDialogClearTopMostC(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

        If IsFormVisible(DictionaryAddIn.DetailGridForm) Then
            DirectCast(DictionaryAddIn.DetailGridForm, Form).TopMost = False
        End If

    End Sub
#End Region
End Class
End Namespace
