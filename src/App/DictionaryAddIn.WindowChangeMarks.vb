Namespace App

Partial Friend Class DictionaryAddIn
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    ''' <summary>
    ''' Maps a changed window's name to that window's IsChanged flag. Only names that exactly match
    ''' a key after the prefix is removed have any effect, and unknown names are ignored. The
    ''' caller's string is not modified because the name is passed ByVal.
    ''' </summary>
    Public Shared Sub MarkChangedByName(windowName As String)

        ' Any exception thrown by the string table lookup or by a flag assignment is discarded.
        ' The window then just stays unmarked, and the caller sees no error.
        Try


            ' Manage Payables Transactions

            If Not IsReloading Then Exit Sub

            'Replace Window's Name
            windowName = Replace(windowName, StringTable.ReadString(110276), "")

            ' Only the first Case whose key equals the name runs. If two keys share a value, the
            ' later branch is never reached. String comparison follows the file's Option Compare
            ' setting.
            Select Case windowName
                Case MessageKey01    ' Transaction Entry
                    TransactionEntryWindow.IsChanged = True

                Case MessageKey11    ' Cash Requirements
                    CashRequirementsWindow.IsChanged = True

                Case Choice42    ' Payables Apply Batches
                    ApplyBatchesWindow.IsChanged = True

                Case Choice44    ' Payables Apply_Open
                    ApplyOpenWindow.IsChanged = True

                Case MessageKey48    ' Payables Apply_Historical
                    ApplyHistoricalWindow.IsChanged = True

                Case MessageKey05    ' Apply_Finance Charge
                    ApplyFinanceChargeWindow.IsChanged = True

                Case MessageKey03    ' Apply_Non_Discountable
                    ApplyNonDiscountableWindow.IsChanged = True

                Case MessageKey16    ' Vendor Account lookup window
                    VendorAccountLookupWindow.IsChanged = True

                Case MessageKey50    ' Summary tab
                    SummaryWindow.IsChanged = True

                Case MessageKey09    ' Item Detail
                    ItemDetailWindow.IsChanged = True

                Case MessageKey02    ' Accounts tab
                    AccountsWindow.IsChanged = True

                Case MessageKey40    ' Vendor Payment Entry
                    PaymentEntryWindow.IsChanged = True

                Case MessageKey04    ' PM_Open_Entry_Split_Frame Window
                    OpenEntrySplitWindow.IsChanged = True

                Case MessageKey39   ' Approvals_Batch
                    ApprovalsBatchWindow.IsChanged = True

                Case MessageKey41   ' Approvals_Document
                    ApprovalsDocumentWindow.IsChanged = True

                Case MessageKey42   ' Approvals_Detail_Screen
                    EntryWindow.IsChanged = True

                Case Choice50  ' 1099 Form Boxes
                    FormBoxesWindow.IsChanged = True

                Case MessageKey43    'Void Batches (Option 1)
                    VoidBatchesWindow.IsChanged = True

                Case MessageKey51  'Void Unreleased Voucher Setup (Option 2)
                    VoidUnreleasedSetupWindow.IsChanged = True

                Case MessageKey49   ' Void Batches (Option 3)
                    VoidBatchesOptionWindow.IsChanged = True

                Case MessageKey33   'Void Paid Voucher Setup (Option 4)
                    VoidPaidSetupWindow.IsChanged = True

                Case ScreenTitleSkipAt   'Historical Transactions Setup
                    HistoricalSetupWindow.IsChanged = True

                Case MessageKey32 'Open Document Query
                    OpenDocumentQueryWindow.IsChanged = True

                Case MessageKey27  'Historical Document Query
                    TransactionsScreen.IsChanged = True

                Case MessageKey26 ' Checkbook Maintenance 
                    PaymentScreen.IsChanged = True

                Case MessageKey35 ' Payables Correction Setup 
                    CorrectionSetupWindow.IsChanged = True

                Case MessageKey52 ' Payables to Process 
                    PayablesToProcessWindow.IsChanged = True

                Case MessageKey36 ' Posted Payables
                    PostedPayablesWindow.IsChanged = True
                Case ScreenTitleSkipAq 'Hist Trx Services
                    PaPopInvoiceEntryWindow.IsChanged = True

                Case ScreenTitleSkipAr 'Hist Trx Lines Tab
                    PopReceiptScreen.IsChanged = True

                Case MessageKey17   'Hist Trx Distribution
                    HistDistributionWindow.IsChanged = True

                Case MessageKey46  'Match Document Detail
                    MatchDocumentDetailWindow.IsChanged = True

                Case MessageKey29  ' Open Document Distributions
                    OpenDistributionsWindow.IsChanged = True

                Case MessageKey30  'Audit Trail Entire Transaction
                    AuditTrailWindow.IsChanged = True

                Case MessageKey31     ' Create New Batch
                    CreateBatchWindow.IsChanged = True

                Case MessageKey15     ' Batch Entry Window
                    BatchEntryWindow.IsChanged = True

                Case MessageKey19     ' Vendor Payment Entry SPLIT Window
                    PaymentEntrySplitWindow.IsChanged = True

                Case MessageKey44   ' Close Old Batch
                    CloseBatchWindow.IsChanged = True

                Case MessageKey45     ' Reverse a Batch
                    ReverseBatchWindow.IsChanged = True

                Case MessageKey23     ' Void Entire Batch Window
                    VoucherScreen.IsChanged = True

                Case MessageKey06   ' Payables Correction Window
                    BatchScreen.IsChanged = True

                Case MessageKey18  ' Void Document Setup
                    VoidDocumentSetupWindow.IsChanged = True

                Case MessageKey20 ' void payable voucher window 
                    InventoryVoucherScreen.IsChanged = True

                Case ScreenTitleSkipR   ' Payables Void Document Entry 
                    LotSelectionScreen.IsChanged = True

                Case ScreenTitleSkipT   ' Post a Batch Window 
                    SerialSelectionScreen.IsChanged = True

                Case MessageKey21   ' Apply Unposted Prepayment Window 
                    InventoryDocumentScreen.IsChanged = True

                Case EdiSetupKey   ' Set up Payables EDI Window 1 
                    LotInquiryScreen.IsChanged = True

                Case SplitTransactionKey   ' Split Transaction Window
                    SerialInquiryScreen.IsChanged = True

                Case MessageKey22   ' Vendor Onetime Address Window
                    TransferScreen.IsChanged = True

                Case ScreenTitleSkipS   ' Vendor Onetime Address Entry
                    OnetimeAddressEntryWindow.IsChanged = True

                Case ScreenTitleSkipU   ' Vendor Payment Entry Onetime Form Window
                    OnetimeFormWindow.IsChanged = True

                Case MessageKey30   ' Audit Trail Detail Window
                    AuditTrailWindow.IsChanged = True

                Case ScreenTitleSkipBn  ' Payments Apply to Purchases Batch Window
                    ApplyPurchasesBatchWindow.IsChanged = True

                Case MessageKey10   ' Post Multiple Batches window
                    PaUprEmployeeMntWindow.IsChanged = True

                Case MessageKey08  ' Apply Prepayment Open Amounts 
                    ApplyPrepaymentWindow.IsChanged = True

                Case MessageKey07  ' Apply Sales and Purchases Open Amounts
                    ApplySalesPurchasesWindow.IsChanged = True

                Case MessageKey47 ' Purchases Invoice Lookup
                    InvoiceLookupWindow.IsChanged = True

                Case ScreenTitleMain  'Vendor Sharing Setup
                    VendorSharingSetupWindow.IsChanged = True

                Case MessageKey37 'Cbook Cards Setup
                    RmaEntryDropDownWindow.IsChanged = True

                Case MessageKey38 'place holder window
                    RtvMaintenanceWindow.IsChanged = True

                Case Choice53 ' Void Handled Entire Batch window 
                    RtvReceivingMultiUserWindow.IsChanged = True

                Case Choice54 'Payables Authorized Signatures Window
                    RtvShippingMultiUserWindow.IsChanged = True

                Case Choice55 '1099 Form Box Transaction Window
                    RtvClosingMultiUserWindow.IsChanged = True

                Case MessageKey12 'Clear Full Reconciled Transactions Starting Year
                    TransferEntryWindow.IsChanged = True

                Case MessageKey13 'Clear Full Reconciled Transactions Starting Period
                    SerialMaintenanceWindow.IsChanged = True

                Case MessageKey14   ' Cash Requirements Setup
                    ' This routine strips the prefix again and checks IsReloading again, so it can
                    ' also be called directly with a raw name.
                    MarkSingleWindowChanged(windowName)

                Case Choice46, Choice47 ' Payables Account Setup, GL Entry Display Option - Only for TAX Changes
                    ' The receiving routine chooses the window by matching the name again. Both
                    ' keys here need their own Case there, or nothing is marked.
                    MarkPairWindowChanged(windowName)

                Case Choice43, ScreenTitleSkipB   ' Display File Description in Place option
                    ' Only keys that MarkSecondaryWindowChanged matches set a flag. A name it does
                    ' not list passes through without any effect.
                    MarkSecondaryWindowChanged(windowName)

                Case Choice48   ' Work Form Description Field Option
                    MarkWorkFormWindowChanged(windowName)

                Case ScreenTitleSkipAm, ScreenTitleSkipAn, ScreenTitleSkipAo, ScreenTitleSkipAk, ScreenTitleSkipAj, LabelsKeyA, LabelsKeyB   ' Labels choice Option
                    ' The label keys are resolved one by one inside MarkListWindowChanged. A key
                    ' with no Case there marks nothing.
                    MarkListWindowChanged(windowName)
            End Select

        Catch ex As Exception

        End Try

        ' This runs outside the Try, so it still runs after an exception in the lookup. An Exit
        ' Sub inside the Try leaves the whole method, so this line is never reached when the
        ' reload guard exits early. It receives the name with the prefix already removed.
        If AnalyticalAccountingEnabled Then
            MarkOtherWindowChanged(windowName)
        End If

    End Sub


    ''' <summary>
    ''' Only the Choice06 name sets a flag. Every other name, including all the payables screens,
    ''' falls through unchanged.
    ''' </summary>
    Public Shared Sub MarkOtherWindowChanged(windowName As String)
        ' Work Forms

        Try


            ' The guard is repeated so this routine keeps the reload rule when it is called
            ' directly, not only from MarkChangedByName.
            If Not IsReloading Then Exit Sub

            'Replace Window's Name
            windowName = Replace(windowName, StringTable.ReadString(110276), "")

            Select Case windowName
                Case Choice06
                    DimensionCodeWindow.IsChanged = True

            End Select

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub MarkSecondaryWindowChanged(windowName As String)

        ' Display File Description In Place

        Try


            If Not IsReloading Then Exit Sub

            'Replace Window's Name
            windowName = Replace(windowName, StringTable.ReadString(110276), "")

            Select Case windowName
                Case Choice43
                    GeneralMaintenanceWindow.IsChanged = True

                Case ScreenTitleSkipB
                    BookMaintenanceWindow.IsChanged = True

            End Select

        Catch ex As Exception

        End Try

    End Sub


    Public Shared Sub MarkListWindowChanged(windowName As String)

        ' Labels Option

        Try
            ' Each helper applies the same reload guard and prefix stripping, so the helpers are
            ' independent of their caller's state.
            If Not IsReloading Then Exit Sub

            'Replace Window's Name
            windowName = Replace(windowName, StringTable.ReadString(110276), "")

            Select Case windowName
                Case ScreenTitleSkipAm ' All Checks Labels
                    LabelsWindow1.IsChanged = True

                Case ScreenTitleSkipAo
                    LabelsWindow2.IsChanged = True

                Case ScreenTitleSkipAj
                    LabelsWindow3.IsChanged = True

                Case LabelsKeyB
                    LabelsWindow4.IsChanged = True

                Case LabelsKeyA
                    LabelsWindow5.IsChanged = True
            End Select

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub MarkPairWindowChanged(windowName As String)
        ' GL Entry Display Option (for Tax changes)
        ' Payables Account Setup

        Try

            If Not IsReloading Then Exit Sub

            'Replace Window's Name
            windowName = Replace(windowName, StringTable.ReadString(110276), "")

            Select Case windowName

                Case Choice46
                    AccountSetupWindow.IsChanged = True

                Case Choice47
                    GlEntryDisplayWindow.IsChanged = True

            End Select


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This routine has no Try of its own. A failure here reaches the caller, and MarkChangedByName
    ''' swallows it because the call sits inside that method's Try.
    ''' </summary>
    Public Shared Sub MarkSingleWindowChanged(windowName As String)
        ' Cash Requirements Setup

        If Not IsReloading Then Exit Sub

        'Replace Window's Name
        windowName = Replace(windowName, StringTable.ReadString(110276), "")

        ' The window name is never consulted here, so any call made during a reload sets this
        ' flag.
        PrePaymentEntryWindow.IsChanged = True

    End Sub

End Class

End Namespace
