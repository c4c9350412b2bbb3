' Maps a string key to one of the add-in's forms, opens that form and hands back the
' DictionaryForm definition that describes it, using the DictionaryForm type from the Dexterity
' Bridge library imported here. OpenFormByKey is the single entry point. The key goes into a
' Select Case over key constants held by DictionaryAddIn, and the matching branch calls Open on a
' form object exposed by DictionaryAddIn, then picks a definition, which becomes the return value.
' Four keys are not opened here; they are passed to OpenDictionaryForm or SelectDictionaryForm,
' whose result is returned as is. Any exception is swallowed, so callers must read Nothing as
' either "no matching key" or "opening failed".
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class LookupHandlers

    ''' <summary>
    ''' Returns the definition paired with the form opened for formKey. It returns Nothing when
    ''' formKey matches no Case or when anything inside the lookup throws. Callers cannot tell these
    ''' two outcomes apart from the result alone. Being Shared, it is called without a
    ''' LookupHandlers instance.
    ''' </summary>
    Friend Shared Function OpenFormByKey(ByVal formKey As String) As DictionaryForm

        ' Holds the chosen definition until after the Select, so the function's return value is
        ' written in one place for every ordinary branch.
        Dim selectedForm As DictionaryForm = Nothing
        ' Presetting the return value to Nothing means an exception that jumps straight to the
        ' Catch returns Nothing. The final assignment after the Select is then skipped, so this
        ' preset is the value the caller sees on failure.
        OpenFormByKey = selectedForm

        ' Every Open call and both helper calls run inside this Try, so a failure in any of them
        ' ends the lookup quietly instead of propagating to the caller.
        Try


            ' Select Case compares formKey with each DictionaryAddIn constant in the order written
            ' and runs only the first Case whose value is equal. A Case placed after an earlier
            ' one with the same value never runs. There is no Case Else, so an unrecognised key
            ' opens nothing and falls through with selectedForm still Nothing.
            Select Case formKey

                ' Each branch keeps the same order: it opens the form first and then records the
                ' definition. Because the assignment follows Open, a throwing Open skips it. For
                ' example, if EftInfoSetupForm.Open() raises, control goes to the Catch with
                ' selectedForm still Nothing and the caller gets Nothing. Keep this order when
                ' adding a branch so a definition is never returned for a form that failed to
                ' open.
                Case DictionaryAddIn.EftInfoSetupKey
                    DictionaryAddIn.EftInfoSetupForm.Open()
                    selectedForm = DictionaryAddIn.EftInfoSetupDefinition

                Case DictionaryAddIn.TransNumberSetupKey
                    DictionaryAddIn.TransNumberSetupForm.Open()
                    selectedForm = DictionaryAddIn.TransNumberSetupDefinition

                Case DictionaryAddIn.VendorGlobalSetupKey
                    DictionaryAddIn.VendorGlobalSetupForm.Open()
                    selectedForm = DictionaryAddIn.VendorGlobalSetupDefinition

                Case DictionaryAddIn.AssetSetupKey
                    DictionaryAddIn.AssetSetupForm.Open()
                    selectedForm = DictionaryAddIn.AssetSetupDefinition

                Case DictionaryAddIn.MessageKey29
                    DictionaryAddIn.ReceivableGlobalSetupForm.Open()
                    selectedForm = DictionaryAddIn.ReceivableGlobalSetupDefinition

                Case DictionaryAddIn.MessageKey30
                    DictionaryAddIn.PayrollSystemSetupForm.Open()
                    selectedForm = DictionaryAddIn.PayrollSystemSetupDefinition

                Case DictionaryAddIn.MessageKey01
                    DictionaryAddIn.ExpensesSetupForm.Open()
                    selectedForm = DictionaryAddIn.ExpensesSetupDefinition

                ' This key and MessageKey03 below open the same CreditCardConfigurationForm
                ' object. They differ only in the definition returned: CardReaderSetupDefinition
                ' here and CreditCardSecuritySetupDefinition for the other. The returned
                ' definition, not the opened form, distinguishes the two requests.
                Case DictionaryAddIn.MessageKey02
                    DictionaryAddIn.CreditCardConfigurationForm.Open()
                    selectedForm = DictionaryAddIn.CardReaderSetupDefinition

                Case DictionaryAddIn.MessageKey03
                    DictionaryAddIn.CreditCardConfigurationForm.Open()
                    selectedForm = DictionaryAddIn.CreditCardSecuritySetupDefinition

                Case DictionaryAddIn.MessageKey04
                    DictionaryAddIn.CreditCardViewerSetupForm.Open()
                    selectedForm = DictionaryAddIn.CreditCardViewerSetupDefinition

                Case DictionaryAddIn.MessageKey05
                    DictionaryAddIn.AdjustmentsSetupForm.Open()
                    selectedForm = DictionaryAddIn.AdjustmentsSetupDefinition

                Case DictionaryAddIn.GlobalViewSetupKey
                    DictionaryAddIn.GlobalViewBatchForm.Open()
                    selectedForm = DictionaryAddIn.GlobalViewSetupDefinition

                Case DictionaryAddIn.MessageKey06
                    DictionaryAddIn.EftColumnForm.Open()
                    selectedForm = DictionaryAddIn.EftColumnDefinition

                Case DictionaryAddIn.MessageKey10
                    DictionaryAddIn.PaymentAmountsColumnForm.Open()
                    selectedForm = DictionaryAddIn.PaymentAmountsColumnDefinition

                Case DictionaryAddIn.LayoutSetupKey
                    DictionaryAddIn.LayoutSetupForm.Open()
                    selectedForm = DictionaryAddIn.LayoutSetupDefinition

                Case DictionaryAddIn.ReceivableColumnKey
                    DictionaryAddIn.ReceivableColumnForm.Open()
                    selectedForm = DictionaryAddIn.ReceivableColumnDefinition

                Case DictionaryAddIn.PayablesColumnKey
                    DictionaryAddIn.PayablesColumnForm.Open()
                    selectedForm = DictionaryAddIn.PayablesColumnDefinition

                Case DictionaryAddIn.DistributionsColumnKey
                    DictionaryAddIn.DistributionsColumnForm.Open()
                    selectedForm = DictionaryAddIn.DistributionsColumnDefinition

                Case DictionaryAddIn.PurchaseOrderColumnKey
                    DictionaryAddIn.PurchaseOrderColumnForm.Open()
                    selectedForm = DictionaryAddIn.PurchaseOrderColumnDefinition

                Case DictionaryAddIn.MessageKey17
                    DictionaryAddIn.TitleEntityForm.Open()
                    selectedForm = DictionaryAddIn.TitleEntityDefinition

                Case DictionaryAddIn.MessageKey15
                    DictionaryAddIn.VendorSetupForm.Open()
                    selectedForm = DictionaryAddIn.VendorSetupDefinition

                Case DictionaryAddIn.MessageKey19
                    DictionaryAddIn.SelectWindowSetupForm.Open()
                    selectedForm = DictionaryAddIn.SelectWindowSetupDefinition

                Case DictionaryAddIn.TitleEntityControlKey
                    DictionaryAddIn.TitleEntityControlForm.Open()
                    selectedForm = DictionaryAddIn.TitleEntityControlDefinition

                Case DictionaryAddIn.TerritorySetupKey
                    DictionaryAddIn.TerritorySetupForm.Open()
                    selectedForm = DictionaryAddIn.TerritorySetupDefinition

                Case DictionaryAddIn.ApprovalSetupKey
                    DictionaryAddIn.ApprovalSetupForm.Open()
                    selectedForm = DictionaryAddIn.ApprovalSetupDefinition

                Case DictionaryAddIn.MessageKey18
                    DictionaryAddIn.CheckColumnForm.Open()
                    selectedForm = DictionaryAddIn.CheckColumnDefinition

                Case DictionaryAddIn.MessageKey20
                    DictionaryAddIn.EmailSetupForm.Open()
                    selectedForm = DictionaryAddIn.EmailSetupDefinition

                ' This branch and several after it open members named as windows rather than
                ' forms. They are opened through the same Open() call and paired with a definition
                ' in the same way, so nothing else in the method treats them differently.
                Case DictionaryAddIn.FormulaSetupKey
                    DictionaryAddIn.FormulaSetupWindow.Open()
                    selectedForm = DictionaryAddIn.FormulaSetupDefinition

                Case DictionaryAddIn.DepositColumnKey
                    DictionaryAddIn.DepositColumnWindow.Open()
                    selectedForm = DictionaryAddIn.DepositColumnDefinition

                Case DictionaryAddIn.MessageKey22
                    DictionaryAddIn.CreditCardStatementForm.Open()
                    selectedForm = DictionaryAddIn.CreditCardStatementDefinition

                Case DictionaryAddIn.CreditCardStatementWindowKey
                    DictionaryAddIn.CreditCardStatementWindow.Open()
                    selectedForm = DictionaryAddIn.CreditCardStatementWindowDefinition

                Case DictionaryAddIn.GoodsSetupKey
                    DictionaryAddIn.GoodsSetupWindow.Open()
                    selectedForm = DictionaryAddIn.GoodsSetupDefinition

                Case DictionaryAddIn.UdfMaintenanceKey
                    DictionaryAddIn.UdfMaintenanceForm.Open()
                    selectedForm = DictionaryAddIn.UdfMaintenanceDefinition

                Case DictionaryAddIn.AccountSetupKey
                    DictionaryAddIn.AccountSetupForm.Open()
                    selectedForm = DictionaryAddIn.AccountSetupDefinition

                Case DictionaryAddIn.FreightSetupKey
                    DictionaryAddIn.FreightSetupForm.Open()
                    selectedForm = DictionaryAddIn.FreightSetupDefinition

                Case DictionaryAddIn.DimensionSetupKey
                    DictionaryAddIn.DimensionSetupForm.Open()
                    selectedForm = DictionaryAddIn.DimensionSetupDefinition

                Case DictionaryAddIn.MessageKey23
                    DictionaryAddIn.AutoNumberForm.Open()
                    selectedForm = DictionaryAddIn.AutoNumberDefinition

                Case DictionaryAddIn.ItemSetupKey
                    DictionaryAddIn.ItemSetupForm.Open()
                    selectedForm = DictionaryAddIn.ItemSetupDefinition

                Case DictionaryAddIn.MessageKey27
                    DictionaryAddIn.PriceListForm.Open()
                    selectedForm = DictionaryAddIn.PriceListDefinition

                Case DictionaryAddIn.MessageKey26
                    DictionaryAddIn.PaymentUseTypeForm.Open()
                    selectedForm = DictionaryAddIn.PaymentUseTypeDefinition

                Case DictionaryAddIn.MessageKey24
                    DictionaryAddIn.OrderToCashSetupForm.Open()
                    selectedForm = DictionaryAddIn.OrderToCashSetupDefinition

                Case DictionaryAddIn.OrderToCashFaxKey
                    DictionaryAddIn.OrderToCashFaxForm.Open()
                    selectedForm = DictionaryAddIn.OrderToCashFaxDefinition

                Case DictionaryAddIn.ItemSetupKey
                    DictionaryAddIn.ItemSetupForm.Open()
                    selectedForm = DictionaryAddIn.OrderToCashFaxDefinition

                Case DictionaryAddIn.OrderToCashKey
                    DictionaryAddIn.OrderToCashForm.Open()
                    selectedForm = DictionaryAddIn.OrderToCashDefinition

                Case DictionaryAddIn.TerritorySetupKey
                    DictionaryAddIn.TerritorySetupForm.Open()
                    selectedForm = DictionaryAddIn.TerritorySetupDefinition

                Case DictionaryAddIn.MessageKey32
                    DictionaryAddIn.ProjectAuditSetupForm.Open()
                    selectedForm = DictionaryAddIn.ProjectAuditSetupDefinition

                Case DictionaryAddIn.SyncSetupKey
                    DictionaryAddIn.SyncSetupForm.Open()
                    selectedForm = DictionaryAddIn.SyncSetupDefinition

                Case DictionaryAddIn.MessageKey36
                    DictionaryAddIn.GeoCodeSetupForm.Open()
                    selectedForm = DictionaryAddIn.GeoCodeSetupDefinition

                Case DictionaryAddIn.MessageKey33
                    DictionaryAddIn.PayablesBatchesForm.Open()
                    selectedForm = DictionaryAddIn.PayablesBatchesDefinition

                Case DictionaryAddIn.BatchesSetupKey
                    DictionaryAddIn.BatchesSetupForm.Open()
                    selectedForm = DictionaryAddIn.BatchesSetupDefinition

                Case DictionaryAddIn.SubAccountsKey
                    DictionaryAddIn.SubAccountsForm.Open()
                    selectedForm = DictionaryAddIn.SubAccountsDefinition

                Case DictionaryAddIn.AssetEngineSetupKey
                    DictionaryAddIn.AssetEngineSetupForm.Open()
                    selectedForm = DictionaryAddIn.AssetEngineSetupDefinition

                Case DictionaryAddIn.EquipmentColumnsKey
                    selectedForm = DictionaryAddIn.EquipmentColumnsDefinition

                Case DictionaryAddIn.CardProcessorSetupKey
                    DictionaryAddIn.CardProcessorSetupForm.Open()
                    selectedForm = DictionaryAddIn.CardProcessorSetupDefinition

                Case DictionaryAddIn.MessageKey35
                    DictionaryAddIn.ThemeSetupForm.Open()
                    selectedForm = DictionaryAddIn.ThemeSetupDefinition

                Case DictionaryAddIn.MessageKey52
                    DictionaryAddIn.BuildViewForm.Open()
                    selectedForm = DictionaryAddIn.BuildViewDefinition

                Case DictionaryAddIn.AccountIqSetupKey
                    DictionaryAddIn.AccountIqForm.Open()
                    selectedForm = DictionaryAddIn.AccountIqDefinition

                Case DictionaryAddIn.MessageKey47
                    DictionaryAddIn.InvoiceSetupForm.Open()
                    selectedForm = DictionaryAddIn.InvoiceSetupDefinition

                Case DictionaryAddIn.MessageKey40
                    DictionaryAddIn.ItemMaintColumnForm.Open()
                    selectedForm = DictionaryAddIn.ItemMaintColumnDefinition

                Case DictionaryAddIn.TitleListKey
                    DictionaryAddIn.TitleListForm.Open()
                    selectedForm = DictionaryAddIn.TitleListDefinition

                Case DictionaryAddIn.MessageKey41
                    DictionaryAddIn.TitleSetupForm.Open()
                    selectedForm = DictionaryAddIn.TitleSetupDefinition

                Case DictionaryAddIn.MessageKey42
                    DictionaryAddIn.UserDefinedListsForm.Open()
                    selectedForm = DictionaryAddIn.UserDefinedListsDefinition

                Case DictionaryAddIn.MessageKey43
                    DictionaryAddIn.UserFieldsForm.Open()
                    selectedForm = DictionaryAddIn.UserFieldsDefinition

                Case DictionaryAddIn.SmartSetupKey
                    DictionaryAddIn.SmartSetupForm.Open()
                    selectedForm = DictionaryAddIn.SmartSetupDefinition

                Case DictionaryAddIn.MessageKey39
                    DictionaryAddIn.DistributionSetupForm.Open()
                    selectedForm = DictionaryAddIn.DistributionSetupDefinition

                Case DictionaryAddIn.UserDefinedSetupKey
                    DictionaryAddIn.UserDefinedSetupForm.Open()
                    selectedForm = DictionaryAddIn.UserDefinedSetupDefinition

                Case DictionaryAddIn.MessageKey44
                    DictionaryAddIn.PaymentMaintenanceForm.Open()
                    selectedForm = DictionaryAddIn.PaymentMaintenanceDefinition

                Case DictionaryAddIn.MessageKey45
                    DictionaryAddIn.SmartListShortcutForm.Open()
                    selectedForm = DictionaryAddIn.SmartListShortcutDefinition

                Case DictionaryAddIn.MessageKey46
                    DictionaryAddIn.SalespeopleSetupForm.Open()
                    selectedForm = DictionaryAddIn.SalespeopleSetupDefinition

                Case DictionaryAddIn.AllocateSetupKey
                    DictionaryAddIn.AllocateSetupForm.Open()
                    selectedForm = DictionaryAddIn.AllocateSetupDefinition

                Case DictionaryAddIn.PriceMethodSetupKey
                    DictionaryAddIn.PriceMethodSetupForm.Open()
                    selectedForm = DictionaryAddIn.PriceMethodSetupDefinition

                Case DictionaryAddIn.ReportBrowserKey
                    DictionaryAddIn.ReportBrowserForm.Open()
                    selectedForm = DictionaryAddIn.ReportBrowserDefinition

                Case DictionaryAddIn.TrxLinkKey
                    DictionaryAddIn.TrxLinkForm.Open()
                    selectedForm = DictionaryAddIn.TrxLinkDefinition

                Case DictionaryAddIn.MessageKey48
                    DictionaryAddIn.SystemOptionsForm.Open()
                    selectedForm = DictionaryAddIn.SystemOptionsDefinition

                Case DictionaryAddIn.BatchesSetupKey
                    DictionaryAddIn.BatchesSetupForm.Open()
                    selectedForm = DictionaryAddIn.SystemOptionsDefinition

                Case DictionaryAddIn.MessageKey49
                    DictionaryAddIn.GeneralSetupForm.Open()
                    selectedForm = DictionaryAddIn.GeneralSetupDefinition

                Case DictionaryAddIn.MessageKey50
                    DictionaryAddIn.CheckSharingSetupForm.Open()
                    selectedForm = DictionaryAddIn.CheckSharingSetupDefinition

                Case DictionaryAddIn.MessageKey51
                    DictionaryAddIn.LinkingSetupForm.Open()
                    selectedForm = DictionaryAddIn.LinkingSetupDefinition

                Case DictionaryAddIn.MessageKey37
                    DictionaryAddIn.RmaUpdateForm.Open()
                    selectedForm = DictionaryAddIn.RmaUpdateDefinition

                Case DictionaryAddIn.MessageKey38
                    DictionaryAddIn.RtvMaintenanceForm.Open()
                    selectedForm = DictionaryAddIn.RtvMaintenanceDefinition

                Case DictionaryAddIn.RtvReceivingKey
                    DictionaryAddIn.RtvReceivingForm.Open()
                    selectedForm = DictionaryAddIn.RtvReceivingDefinition

                Case DictionaryAddIn.RtvShippingMultiUserKey
                    DictionaryAddIn.RtvShippingMultiUserForm.Open()
                    selectedForm = DictionaryAddIn.RtvShippingMultiUserDefinition

                Case DictionaryAddIn.RtvCloseKey
                    DictionaryAddIn.RtvCloseForm.Open()
                    selectedForm = DictionaryAddIn.RtvCloseDefinition

                Case DictionaryAddIn.MessageKey12
                    DictionaryAddIn.TransferEntryForm.Open()
                    selectedForm = DictionaryAddIn.TransferEntryDefinition

                Case DictionaryAddIn.FolderBrowserKey
                    DictionaryAddIn.FolderBrowserForm.Open()
                    selectedForm = DictionaryAddIn.FolderBrowserDefinition
                    OpenFormByKey = selectedForm

                ' This key opens nothing itself. formKey is passed unchanged to
                ' OpenDictionaryForm, and whatever comes back, including Nothing, becomes the
                ' result. An exception raised inside that call is caught by this method's Catch
                ' and turns the result into Nothing.
                Case DictionaryAddIn.DictionaryLookupKey
                    selectedForm = OpenDictionaryForm(formKey)

                ' One Case covers three keys. SelectDictionaryForm receives the original formKey,
                ' because that value is the only thing that tells it which of the three keys
                ' arrived; the shared Case does not record it. Its return value is used directly,
                ' so Nothing from it passes through to the caller.
                Case DictionaryAddIn.LookupSelectKey, DictionaryAddIn.LookupBrowseKey, DictionaryAddIn.LookupSearchKey
                    selectedForm = SelectDictionaryForm(formKey)

            End Select
            ' Copies the branch result into the return value once the Select has finished. A key
            ' that matched no Case reaches this point with selectedForm still Nothing, so the
            ' caller gets Nothing and no form is opened. This assignment runs only when no
            ' exception occurred above.
            OpenFormByKey = selectedForm

        Catch
            ' Err.Clear resets the VB Err object so the swallowed exception does not linger for
            ' later code that checks Err.Number. The function then exits with the return value
            ' still Nothing, because every throwing call in the Try sits before any statement that
            ' sets the return value.
            Err.Clear()
        End Try

    End Function

End Class
End Namespace
