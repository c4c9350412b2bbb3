' When the delayed-extend timer fires, this handler turns the timer off, strips a string-table
' text from the pending window name and saves the result as DictionaryAddIn.ActiveWindowName. It
' then matches that name against a list of window keys held on DictionaryAddIn. For most keys it
' shows the matching extension form with ShowElasticWindow. If the host window's identifying field
' is filled in, it then calls OpenSpecs with that form, False and seven key strings read from the
' host window's fields, with unused positions set to empty strings. A few keys run an export
' routine or OpenRecordForm instead, and a name that matches no key does nothing. All data comes
' from DictionaryAddIn's shared members at tick time, so the keys sent are whatever the host
' window fields hold when the timer fires, not when it was scheduled.
Imports Microsoft.Dexterity.Bridge


Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Tick handler with the standard event-handler signature; sender and e are never read, because
    ''' everything it needs is in DictionaryAddIn's shared members: the stop flag, the timer itself,
    ''' the pending name and the host windows and extension forms.
    ''' </summary>
    Public Shared Sub OnDelayExtendTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' While DictionaryAddIn.IsStopping is set, the whole body is skipped. A tick that arrives
        ' during shutdown then reads no window field, shows no extension form and leaves the
        ' timer's interval and enabled state as they were.
        If Not DictionaryAddIn.IsStopping Then
            ' The interval is reset before the timer is disabled. The timer therefore stays off
            ' after this tick, and the dispatch below runs once per scheduling; another run needs
            ' other code to enable the timer again.
            DictionaryAddIn.tmrDelayExtend.Interval = 3000000
            ' The timer is disabled before any window work starts, so a slow branch below cannot
            ' be followed by a second tick of this same timer while it runs.
            DictionaryAddIn.tmrDelayExtend.Enabled = False
            ' The window name ScheduleDelayedExtend stored is kept as ActiveWindowName with the
            ' text of string-table entry 110276 removed, so every Case below, and every later
            ' reader of ActiveWindowName, sees only the stripped form. A Case key that still
            ' contained that text would never match.
            Dim windowKey As String = Replace(DictionaryAddIn.PendingExtendName, StringTable.ReadString(110276), "")
            ' Every branch below reads the name back from ActiveWindowName and passes it on to
            ' ShowElasticWindow, DispatchExport or OpenRecordForm, so those callees receive the
            ' stripped name rather than PendingExtendName itself.
            DictionaryAddIn.ActiveWindowName = windowKey

            ' The timer is already off when this block starts, so an exception in any branch
            ' leaves it off. Calls after the failing one in that branch do not run, for example
            ' OpenSpecs after a ShowElasticWindow that throws, or after a cast that fails.
            Try
                ' Select Case compares the stripped name with each DictionaryAddIn key from top to
                ' bottom and runs only the first branch whose key is equal. A name equal to none
                ' of the keys falls out of the Select with no window shown and no call made.
                Select Case DictionaryAddIn.ActiveWindowName
                    ' Company branch: unlike most branches, OpenSpecs is called with no field
                    ' check. The only key is DictionaryAddIn.DatabaseName, placed in the first key
                    ' position, with the other six left empty.
                    Case DictionaryAddIn.MessageKey01
                        ' In each branch that calls both, ShowElasticWindow comes first and gets
                        ' the stripped window name plus the same extension form that OpenSpecs
                        ' then receives. The form is shown even when the key check below fails and
                        ' OpenSpecs is skipped.
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.CompanyElastic)
                        ' In every OpenSpecs call in this handler the second argument is False.
                        ' The seven arguments after it are key strings, filled from the first
                        ' position onward and padded with empty strings.
                        OpenSpecs(DictionaryAddIn.CompanyElastic, False, DictionaryAddIn.DatabaseName, "", "", "", "", "", "")

                    ' Address branch: like the company branch, it has no blank check, so OpenSpecs
                    ' runs even when the address master fields are empty.
                    Case DictionaryAddIn.MessageKey11
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.AddressElastic)
                        ' The three keys are the local master type, master id and address code
                        ' from AddressMasterWindow. Each field is cast to FieldReadWrite(Of
                        ' String) to reach its typed Value; a field of another type would make the
                        ' cast throw and end the branch.
                        OpenSpecs(DictionaryAddIn.AddressElastic, False, CType(DictionaryAddIn.AddressMasterWindow.LocalMasterType, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.AddressMasterWindow.MasterId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.AddressMasterWindow.AddressCode, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "")

                    Case DictionaryAddIn.Choice42
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.AccountElastic)

                        ' The account composite's text form is used only to decide whether an
                        ' account is entered. The key actually sent is rebuilt from the same
                        ' composite by LookupHandlers.FormatAccountNumber.
                        Dim accountText As String = CType(DictionaryAddIn.GlAccountMaintenanceWindow.AccountNumberCs, Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberCsComposite).Value.ToString()
                        ' A blank or all-space account leaves the extension form shown but makes
                        ' no OpenSpecs call.
                        If accountText.Trim() <> "" Then
                            ' The account branch sends a single key, the formatted account text,
                            ' without passing it through GetSqlColumnText as the journal branches
                            ' do; key positions two to seven stay empty.
                            OpenSpecs(DictionaryAddIn.AccountElastic, False, LookupHandlers.FormatAccountNumber(CType(DictionaryAddIn.GlAccountMaintenanceWindow.AccountNumberCs, Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberCsComposite).Value).ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice44
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SegmentElastic)
                        ' The segment id is trimmed only for the blank test. The value sent below
                        ' is read again from the field and keeps any padding.
                        Dim segmentId As String = CType(DictionaryAddIn.SegmentWindow.SegmentId, FieldReadWrite(Of String)).Value.ToString().Trim()

                        If segmentId <> "" Then
                            ' Keys are the segment id and the segment number. The number is read
                            ' through FieldWithEvents(Of Short), and its Value is turned into text
                            ' with ToString, so 3 is sent as "3".
                            OpenSpecs(DictionaryAddIn.SegmentElastic, False, CType(DictionaryAddIn.SegmentWindow.SegmentId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SegmentWindow.SegmentNumber, FieldWithEvents(Of Short)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey48
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.JournalInquiryElastic)
                        ' The journal entry is an Integer field, so it is converted to text before
                        ' the blank test; the same field is cast as FieldReadWrite(Of Integer)
                        ' when it is read for the key.
                        If CType(DictionaryAddIn.JournalInquiryWindow.JournalEntry, FieldWithEvents(Of Integer)).Value.ToString().Trim() <> "" Then
                            ' Keys are the journal entry, the transaction scroll's account index
                            ' and its SequenceLine. SequenceLine is a Decimal, so it goes as its
                            ' ToString text, for example 16384 becomes "16384".
                            OpenSpecs(DictionaryAddIn.JournalInquiryElastic, False, CType(DictionaryAddIn.JournalInquiryWindow.JournalEntry, FieldReadWrite(Of Integer)).Value.ToString(), CType(DictionaryAddIn.JournalInquiryWindow.TransactionScroll.AccountIndex, FieldWithEvents(Of Integer)).Value.ToString(), CType(DictionaryAddIn.JournalInquiryWindow.TransactionScroll.SequenceLine, FieldWithEvents(Of Decimal)).Value.ToString(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice03
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.JournalEntryElastic)

                        ' The journal entry number is converted to text here only for the blank
                        ' test that follows.
                        Dim journalEntry As String = CType(DictionaryAddIn.JournalEntryWindow.JournalEntry, FieldWithEvents(Of Integer)).Value.ToString()
                        If journalEntry.Trim() <> "" Then
                            ' The second key is the scroll's account composite, formatted by
                            ' LookupHandlers.FormatAccountNumber and then passed through
                            ' LookupHandlers.GetSqlColumnText. The third key is the Integer
                            ' SequenceNumber as text.
                            OpenSpecs(DictionaryAddIn.JournalEntryElastic, False, CType(DictionaryAddIn.JournalEntryWindow.JournalEntry, FieldReadWrite(Of Integer)).Value.ToString(), LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(CType(DictionaryAddIn.JournalEntryWindow.TransactionScroll.AccountNumber, Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite).Value)), CType(DictionaryAddIn.JournalEntryWindow.TransactionScroll.SequenceNumber, FieldReadWrite(Of Integer)).Value.ToString(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice04
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.JournalHistoryElastic)
                        ' Journal history reads its entry number through FieldReadWrite(Of
                        ' Integer), both for the test and for the key.
                        If CType(DictionaryAddIn.JournalHistoryWindow.JournalEntry, FieldReadWrite(Of Integer)).Value.ToString().Trim() <> "" Then
                            ' Same key layout as the journal entry branch: entry number, then the
                            ' formatted account passed through GetSqlColumnText. The sequence key
                            ' here is the Decimal SequenceLine rather than an Integer
                            ' SequenceNumber.
                            OpenSpecs(DictionaryAddIn.JournalHistoryElastic, False, CType(DictionaryAddIn.JournalHistoryWindow.JournalEntry, FieldReadWrite(Of Integer)).Value.ToString(), LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(CType(DictionaryAddIn.JournalHistoryWindow.TransactionScroll.AccountNumber, Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite).Value)), CType(DictionaryAddIn.JournalHistoryWindow.TransactionScroll.SequenceLine, FieldWithEvents(Of Decimal)).Value.ToString(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleIndexC
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.JournalAccountElastic)

                        ' Journal account branch: the entry number is read as FieldReadWrite(Of
                        ' Integer) and tested as text.
                        If CType(DictionaryAddIn.JournalAccountWindow.JournalEntry, FieldReadWrite(Of Integer)).Value.ToString().Trim() <> "" Then
                            ' The account travels as the AccountScroll's AccountIndex, not as
                            ' formatted account text. It is followed by the scroll's Decimal
                            ' SequenceLine.
                            OpenSpecs(DictionaryAddIn.JournalAccountElastic, False, CType(DictionaryAddIn.JournalAccountWindow.JournalEntry, FieldReadWrite(Of Integer)).Value.ToString(), CType(DictionaryAddIn.JournalAccountWindow.AccountScroll.AccountIndex, FieldWithEvents(Of Integer)).Value.ToString(), CType(DictionaryAddIn.JournalAccountWindow.AccountScroll.SequenceLine, FieldReadWrite(Of Decimal)).Value.ToString(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice05
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.CheckbookTrxElastic)

                        ' The check uses the transaction number, but the first key sent is the
                        ' checkbook id, so the checkbook id is sent whatever its content once a
                        ' transaction number is present.
                        If CType(DictionaryAddIn.CheckbookTrxWindow.CmTrxNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are checkbook id, transaction number, the distribution account
                            ' (formatted and passed through GetSqlColumnText) and the distribution
                            ' sequence number. The sequence number is an Integer passed without
                            ' ToString; Visual Basic converts it to String implicitly, giving the
                            ' same text, so 500 arrives as "500".
                            OpenSpecs(DictionaryAddIn.CheckbookTrxElastic, False, CType(DictionaryAddIn.CheckbookTrxWindow.CheckbookId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.CheckbookTrxWindow.CmTrxNumber, FieldReadWrite(Of String)).Value.ToString(), LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(CType(DictionaryAddIn.CheckbookTrxWindow.CmTrxDistributions.AccountNumber, Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite).Value)), CType(DictionaryAddIn.CheckbookTrxWindow.CmTrxDistributions.DistributionSequenceNumber, FieldReadWrite(Of Integer)).Value, "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey05
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.FirstGridForm)

                        ' Customer branch: the customer number is trimmed both in the test and in
                        ' the key, so trailing padding never reaches OpenSpecs.
                        If CType(DictionaryAddIn.CustomerMaintenanceWindow.CustomerNumber, FieldReadWrite(Of String)).Value.Trim() <> "" Then
                            ' FirstGridForm receives one key; the remaining six positions are
                            ' empty.
                            OpenSpecs(DictionaryAddIn.FirstGridForm, False, CType(DictionaryAddIn.CustomerMaintenanceWindow.CustomerNumber, FieldReadWrite(Of String)).Value.Trim(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey03
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.CustomerInquiryElastic)

                        ' Customer inquiry tests the trimmed customer number, but the key below is
                        ' the untrimmed value, unlike the customer maintenance branch.
                        If CType(DictionaryAddIn.CustomerInquiryWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            OpenSpecs(DictionaryAddIn.CustomerInquiryElastic, False, CType(DictionaryAddIn.CustomerInquiryWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey16
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ItemElastic)

                        ' Item branch: a blank item number leaves only the extension form shown.
                        If CType(DictionaryAddIn.ItemMaintenanceWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the item number exactly as stored in the field.
                            OpenSpecs(DictionaryAddIn.ItemElastic, False, CType(DictionaryAddIn.ItemMaintenanceWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleProcB
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.LotInquiryElastic)

                        ' Lot inquiry requires only the item number; location and lot number are
                        ' sent even when blank.
                        If CType(DictionaryAddIn.LotInquiryWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are item, location and the lot number from the lot inquiry
                            ' scroll. Only the lot number is trimmed before sending.
                            OpenSpecs(DictionaryAddIn.LotInquiryElastic, False, CType(DictionaryAddIn.LotInquiryWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.LotInquiryWindow.LocationCode, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.LotInquiryWindow.IvLotNumberInquiryScroll.LotNumber, FieldReadWrite(Of String)).Value.ToString().Trim(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey19
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ItemVendorElastic)

                        ' Item vendor branch checks only the item number; vendor id and vendor
                        ' item number are not tested.
                        If CType(DictionaryAddIn.ItemVendorWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are item number, vendor id and the trimmed vendor item number;
                            ' the first two are passed untrimmed.
                            OpenSpecs(DictionaryAddIn.ItemVendorElastic, False, CType(DictionaryAddIn.ItemVendorWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ItemVendorWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ItemVendorWindow.VendorItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleProcC
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SerialInquiryElastic)

                        ' Serial inquiry checks only the item number, so the serial number from
                        ' the inquiry scroll may be blank when sent.
                        If CType(DictionaryAddIn.SerialInquiryWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Second key is the serial number read from the
                            ' IvSerialNumberInquiryScroll.
                            OpenSpecs(DictionaryAddIn.SerialInquiryElastic, False, CType(DictionaryAddIn.SerialInquiryWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SerialInquiryWindow.IvSerialNumberInquiryScroll.SerialNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey50
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.VendorElastic)

                        ' Vendor branch: the vendor id is trimmed for the test but sent untrimmed
                        ' as the only key.
                        If CType(DictionaryAddIn.VendorMaintenanceWindow.VendorId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            OpenSpecs(DictionaryAddIn.VendorElastic, False, CType(DictionaryAddIn.VendorMaintenanceWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey09
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.EmployeeElastic)

                        ' Employee branch trims Value directly because the field is already typed
                        ' as String; ToString is then redundant and is used only when the value is
                        ' read again for the key.
                        If CType(DictionaryAddIn.EmployeeMaintenanceWindow.EmployeeId, FieldReadWrite(Of String)).Value.Trim() <> "" Then
                            OpenSpecs(DictionaryAddIn.EmployeeElastic, False, CType(DictionaryAddIn.EmployeeMaintenanceWindow.EmployeeId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey02
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SecondGridForm)

                        ' Customer address needs both the customer number and the address code to
                        ' be non-blank. And (not AndAlso) evaluates both field reads even when the
                        ' first is already blank.
                        If CType(DictionaryAddIn.CustomerAddressWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.CustomerAddressWindow.AddressCode, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' SecondGridForm receives customer number and address code, both
                            ' untrimmed.
                            OpenSpecs(DictionaryAddIn.SecondGridForm, False, CType(DictionaryAddIn.CustomerAddressWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.CustomerAddressWindow.AddressCode, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey10
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.EmployeeInquiryElastic)

                        ' Employee inquiry reads the id from PaUprEmployeeMntWindow, not from
                        ' EmployeeMaintenanceWindow.
                        If CType(DictionaryAddIn.PaUprEmployeeMntWindow.EmployeeId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the untrimmed employee id.
                            OpenSpecs(DictionaryAddIn.EmployeeInquiryElastic, False, CType(DictionaryAddIn.PaUprEmployeeMntWindow.EmployeeId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey08
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.DeductionElastic)

                        ' Deduction branch checks only the employee id; the deduction code is sent
                        ' even if it is blank.
                        If CType(DictionaryAddIn.DeductionWindow.EmployeeId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are employee id and deduction code, both untrimmed.
                            OpenSpecs(DictionaryAddIn.DeductionElastic, False, CType(DictionaryAddIn.DeductionWindow.EmployeeId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.DeductionWindow.Deduction, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey07
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.BenefitElastic)

                        ' Benefit branch checks only the employee id, with the same two-key layout
                        ' as deductions.
                        If CType(DictionaryAddIn.BenefitWindow.EmployeeId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are employee id and benefit code.
                            OpenSpecs(DictionaryAddIn.BenefitElastic, False, CType(DictionaryAddIn.BenefitWindow.EmployeeId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BenefitWindow.Benefit, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey40
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ProspectElastic)

                        ' Prospect branch needs a non-blank prospect id.
                        If CType(DictionaryAddIn.ProspectWindow.ProspectId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the untrimmed prospect id.
                            OpenSpecs(DictionaryAddIn.ProspectElastic, False, CType(DictionaryAddIn.ProspectWindow.ProspectId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey04
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.CustomerItemElastic)

                        ' The test requires both the customer number and the customer item number,
                        ' using non-short-circuit And.
                        If CType(DictionaryAddIn.CustomerItemWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.CustomerItemWindow.CustomerItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the customer number and the window's ItemNumber field; the
                            ' customer item number takes part only in the test.
                            OpenSpecs(DictionaryAddIn.CustomerItemElastic, False, CType(DictionaryAddIn.CustomerItemWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.CustomerItemWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey46
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.StockCountElastic)

                        ' Stock count branch checks only the stock count id.
                        If CType(DictionaryAddIn.StockCountWindow.StockCountId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the stock count id and the line scroll's item number,
                            ' trimmed.
                            OpenSpecs(DictionaryAddIn.StockCountElastic, False, CType(DictionaryAddIn.StockCountWindow.StockCountId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.StockCountWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey39
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SalespersonElastic)

                        ' Salesperson branch needs a non-blank salesperson id.
                        If CType(DictionaryAddIn.SalespersonWindow.SalespersonId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the untrimmed salesperson id.
                            OpenSpecs(DictionaryAddIn.SalespersonElastic, False, CType(DictionaryAddIn.SalespersonWindow.SalespersonId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey41
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.TerritoryElastic)

                        ' Territory branch needs a non-blank sales territory.
                        If CType(DictionaryAddIn.TerritoryWindow.SalesTerritory, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the untrimmed sales territory.
                            OpenSpecs(DictionaryAddIn.TerritoryElastic, False, CType(DictionaryAddIn.TerritoryWindow.SalesTerritory, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey42
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SixthGridForm)

                        ' The document type is read through FieldWithEvents(Of Short) for the test
                        ' and through FieldReadWrite(Of Short) for the key; both casts have to
                        ' succeed on the same field. The document number must also be non-blank.
                        If CType(DictionaryAddIn.EntryWindow.SopTypeDatabase, FieldWithEvents(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.EntryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys in order are the document number, the type, the customer, the
                            ' line item, the line item sequence and, sixth, the result of
                            ' LookupHandlers.ReadRecordValue for the same type and number,
                            ' converted with CStr. The number comes before the type here, the
                            ' reverse of the order in the test.
                            OpenSpecs(DictionaryAddIn.SixthGridForm, False, CType(DictionaryAddIn.EntryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.EntryWindow.SopTypeDatabase, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.EntryWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.EntryWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence, FieldReadWrite(Of Integer)).Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CType(DictionaryAddIn.EntryWindow.SopTypeDatabase, FieldReadWrite(Of Short)).Value, CType(DictionaryAddIn.EntryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString())), "")
                        End If

                    Case DictionaryAddIn.SalesLotEntryKey
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SalesLotElastic)

                        ' Sales lot entry uses the same document check as sales entry, on
                        ' EntryWindow's type and number.
                        If CType(DictionaryAddIn.EntryWindow.SopTypeDatabase, FieldWithEvents(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.EntryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Document number, type and line item sequence come from EntryWindow;
                            ' item, lot number and lot sequence come from SalesLotEntryWindow's
                            ' selected scroll. One call therefore mixes fields from two windows.
                            OpenSpecs(DictionaryAddIn.SalesLotElastic, False, CType(DictionaryAddIn.EntryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.EntryWindow.SopTypeDatabase, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.SalesLotEntryWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SalesLotEntryWindow.SelectedScroll.SerialLotNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SalesLotEntryWindow.SelectedScroll.SerialLotSeqNumber, FieldReadWrite(Of Integer)).Value.ToString(), CType(DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence, FieldReadWrite(Of Integer)).Value.ToString(), "")
                        End If

                    Case DictionaryAddIn.Choice50
                        ' The list branch only shows its extension form and sends no keys to
                        ' OpenSpecs.
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ListElastic)

                    Case DictionaryAddIn.MessageKey43
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SalesDocumentElastic)

                        ' Sales document calls OpenSpecs with no blank check, so empty fields are
                        ' passed on as empty keys. Keys are the document number, type and
                        ' customer.
                        OpenSpecs(DictionaryAddIn.SalesDocumentElastic, False, CType(DictionaryAddIn.SalesDocumentWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SalesDocumentWindow.SopType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.SalesDocumentWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "")

                    Case DictionaryAddIn.Choice49
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SalesInquiryElastic)

                        ' Sales inquiry needs both the type text and the document number to be
                        ' non-blank.
                        If CType(DictionaryAddIn.SalesInquiryWindow.SopType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.SalesInquiryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Same six-key layout as sales entry, read from SalesInquiryWindow;
                            ' here the line item number is read as FieldWithEvents(Of String), and
                            ' ReadRecordValue again supplies the sixth key.
                            OpenSpecs(DictionaryAddIn.SalesInquiryElastic, False, CType(DictionaryAddIn.SalesInquiryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SalesInquiryWindow.SopType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.SalesInquiryWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SalesInquiryWindow.LineScroll.ItemNumber, FieldWithEvents(Of String)).Value.ToString(), CType(DictionaryAddIn.SalesInquiryWindow.LineScroll.LineItemSequence, FieldReadWrite(Of Integer)).Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CType(DictionaryAddIn.SalesInquiryWindow.SopType, FieldReadWrite(Of Short)).Value, CType(DictionaryAddIn.SalesInquiryWindow.SopNumber, FieldReadWrite(Of String)).Value.ToString())), "")
                        End If

                    Case DictionaryAddIn.MessageKey23
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.PayablesVoucherElastic)

                        ' The document type is tested through FieldReadWrite(Of Short) and, below,
                        ' read for the key through SingleSelectList(Of Short). The voucher work
                        ' number must be non-blank.
                        If CType(DictionaryAddIn.PayablesEntryWindow.DocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.PayablesEntryWindow.VoucherNumberWork, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the document type as text, the voucher work number and the
                            ' vendor id.
                            OpenSpecs(DictionaryAddIn.PayablesVoucherElastic, False, CType(DictionaryAddIn.PayablesEntryWindow.DocumentType, SingleSelectList(Of Short)).Value.ToString(), CType(DictionaryAddIn.PayablesEntryWindow.VoucherNumberWork, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.PayablesEntryWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice18
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.PayablesPaymentElastic)

                        ' Payment branch needs both the vendor id and the payment number to be
                        ' non-blank.
                        If CType(DictionaryAddIn.PayablesPaymentWindow.VendorId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.PayablesPaymentWindow.PaymentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the vendor id and the window's VoucherNumber field; the
                            ' payment number takes part only in the test.
                            OpenSpecs(DictionaryAddIn.PayablesPaymentElastic, False, CType(DictionaryAddIn.PayablesPaymentWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.PayablesPaymentWindow.VoucherNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey24
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.PayablesDistributionElastic)

                        ' Payables distribution needs a document type and a voucher number before
                        ' any account work is done.
                        If CType(DictionaryAddIn.PayablesDistributionWindow.DocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.PayablesDistributionWindow.VoucherNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' The distribution account composite is formatted once by
                            ' LookupHandlers.FormatAccountNumber; this formatted text is the
                            ' default third key.
                            Dim accountNumber As String = LookupHandlers.FormatAccountNumber(CType(DictionaryAddIn.PayablesDistributionWindow.DistributionScroll.DistributionAccountNumber, Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite).Value)
                            ' A copy of the formatted account has every occurrence of two
                            ' string-table texts removed; accountNumber itself is left unchanged
                            ' by this step.
                            Dim strippedAccount As String = accountNumber.Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(96365), "")
                            ' If only whitespace is left after the removal, the key becomes the
                            ' scroll's plain AccountNumberString field. Otherwise the formatted
                            ' text is sent in full, including the removed texts.
                            If strippedAccount.Trim() = "" Then accountNumber = CType(DictionaryAddIn.PayablesDistributionWindow.DistributionScroll.AccountNumberString, FieldReadWrite(Of String)).Value
                            ' Keys are the document type, the voucher number, the chosen account
                            ' text and the distribution sequence number. The sequence number is
                            ' read from the PmDistributionWorkOpen table buffer of
                            ' PayablesDistributionForm rather than from a window field, and
                            ' converted with CStr.
                            OpenSpecs(DictionaryAddIn.PayablesDistributionElastic, False, CType(DictionaryAddIn.PayablesDistributionWindow.DocumentType, SingleSelectList(Of Short)).Value.ToString(), CType(DictionaryAddIn.PayablesDistributionWindow.VoucherNumber, FieldReadWrite(Of String)).Value.ToString(), accountNumber, CStr(DictionaryAddIn.PayablesDistributionForm.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value), "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipAu
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.PayablesInquiryDistributionElastic)

                        ' The inquiry check uses the document type description text rather than a
                        ' numeric type, together with the voucher number.
                        If CType(DictionaryAddIn.PayablesInquiryDistributionWindow.LocalDocumentTypeDescription, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.PayablesInquiryDistributionWindow.VoucherNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' The default account key is the formatted distribution account, as in
                            ' the entry distribution branch.
                            Dim accountNumber As String = LookupHandlers.FormatAccountNumber(CType(DictionaryAddIn.PayablesInquiryDistributionWindow.DistributionScroll.DistributionAccountNumber, Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite).Value)

                            ' The same two-step removal as in the entry branch, split over two
                            ' statements; the first removes one string-table text.
                            Dim withoutFirst As String = accountNumber.Replace(StringTable.ReadString(108101), "")
                            ' The second step removes the other text, so strippedAccount holds
                            ' what remains of the formatted account.
                            Dim strippedAccount As String = withoutFirst.Replace(StringTable.ReadString(96365), "")

                            ' If only whitespace remains, the scroll's AccountNumberString
                            ' replaces the formatted account as the key.
                            If strippedAccount.Trim() = "" Then accountNumber = CType(DictionaryAddIn.PayablesInquiryDistributionWindow.DistributionScroll.AccountNumberString, FieldReadWrite(Of String)).Value

                            ' The first key is the document type description converted by
                            ' ParseDocumentType, not a numeric type read from a field. The sequence
                            ' number again comes from the PmDistributionWorkOpen buffer on
                            ' PayablesDistributionForm.
                            OpenSpecs(DictionaryAddIn.PayablesInquiryDistributionElastic, False, ParseDocumentType(CType(DictionaryAddIn.PayablesInquiryDistributionWindow.LocalDocumentTypeDescription, FieldReadWrite(Of String)).Value.ToString()), CType(DictionaryAddIn.PayablesInquiryDistributionWindow.VoucherNumber, FieldReadWrite(Of String)).Value.ToString(), accountNumber, CStr(DictionaryAddIn.PayablesDistributionForm.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value), "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey06
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.CheckBatchElastic)

                        ' Check batch trims the batch number directly on the typed String value.
                        If CType(DictionaryAddIn.CheckBatchWindow.BatchNumber, FieldReadWrite(Of String)).Value.Trim() <> "" Then
                            ' Keys are the batch number, the vendor id from the Vendors scroll and
                            ' the voucher number from the Debits scroll, all trimmed before
                            ' sending.
                            OpenSpecs(DictionaryAddIn.CheckBatchElastic, False, CType(DictionaryAddIn.CheckBatchWindow.BatchNumber, FieldReadWrite(Of String)).Value.Trim(), CType(DictionaryAddIn.CheckBatchWindow.Vendors.VendorId, FieldReadWrite(Of String)).Value.Trim(), CType(DictionaryAddIn.CheckBatchWindow.Debits.VoucherNumber, FieldReadWrite(Of String)).Value.Trim(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey51
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ThirdGridForm)

                        ' Vendor inquiry needs a non-blank vendor id.
                        If CType(DictionaryAddIn.VendorInquiryWindow.VendorId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' ThirdGridForm receives one key, the untrimmed vendor id.
                            OpenSpecs(DictionaryAddIn.ThirdGridForm, False, CType(DictionaryAddIn.VendorInquiryWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey49
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.FourthGridForm)

                        ' Vendor address needs both the vendor id and the address code to be
                        ' non-blank.
                        If CType(DictionaryAddIn.VendorAddressWindow.VendorId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.VendorAddressWindow.AddressCode, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' FourthGridForm receives the vendor id and the address code.
                            OpenSpecs(DictionaryAddIn.FourthGridForm, False, CType(DictionaryAddIn.VendorAddressWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.VendorAddressWindow.AddressCode, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey33
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.RequisitionElastic)

                        ' Requisition branch checks only the requisition number.
                        If CType(DictionaryAddIn.RequisitionWindow.PopRequisitionNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the requisition number, the line scroll's item number, its
                            ' Short line number as text, and the window's Integer Ord field as
                            ' text.
                            OpenSpecs(DictionaryAddIn.RequisitionElastic, False, CType(DictionaryAddIn.RequisitionWindow.PopRequisitionNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RequisitionWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RequisitionWindow.LineScroll.LineNumber, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.RequisitionWindow.Ord, FieldReadWrite(Of Integer)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipAt
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.RequisitionInquiryElastic)

                        ' Requisition inquiry has the same check and key layout as requisition
                        ' entry, read from RequisitionInquiryWindow.
                        If CType(DictionaryAddIn.RequisitionInquiryWindow.PopRequisitionNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the requisition number, line item, line number and Ord.
                            OpenSpecs(DictionaryAddIn.RequisitionInquiryElastic, False, CType(DictionaryAddIn.RequisitionInquiryWindow.PopRequisitionNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RequisitionInquiryWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RequisitionInquiryWindow.LineScroll.LineNumber, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.RequisitionInquiryWindow.Ord, FieldReadWrite(Of Integer)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey32
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.PurchaseOrderElastic)

                        ' Purchase order needs both the PO number and the vendor id to be
                        ' non-blank.
                        If CType(DictionaryAddIn.PurchaseOrderWindow.PoNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.PurchaseOrderWindow.VendorId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the PO number, vendor id, line item, line number and Ord;
                            ' here Ord is read through FieldWithEvents(Of Integer).
                            OpenSpecs(DictionaryAddIn.PurchaseOrderElastic, False, CType(DictionaryAddIn.PurchaseOrderWindow.PoNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderWindow.LineScroll.LineNumber, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderWindow.Ord, FieldWithEvents(Of Integer)).Value.ToString(), "", "")
                        End If

                    Case DictionaryAddIn.MessageKey34
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.PurchaseOrderInquiryElastic)

                        ' Purchase order inquiry uses the same two-field check on
                        ' PurchaseOrderInquiryWindow.
                        If CType(DictionaryAddIn.PurchaseOrderInquiryWindow.PoNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.PurchaseOrderInquiryWindow.VendorId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Same five keys as the purchase order branch; the scroll's item and
                            ' line number are read through FieldWithEvents.
                            OpenSpecs(DictionaryAddIn.PurchaseOrderInquiryElastic, False, CType(DictionaryAddIn.PurchaseOrderInquiryWindow.PoNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderInquiryWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderInquiryWindow.LineScroll.ItemNumber, FieldWithEvents(Of String)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderInquiryWindow.LineScroll.LineNumber, FieldWithEvents(Of Short)).Value.ToString(), CType(DictionaryAddIn.PurchaseOrderInquiryWindow.Ord, FieldReadWrite(Of Integer)).Value.ToString(), "", "")
                        End If

                    Case DictionaryAddIn.MessageKey35
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReceiptElastic)

                        ' Receipt branch needs the receipt number and the PopType text to be
                        ' non-blank; PopType is tested but not sent.
                        If CType(DictionaryAddIn.ReceiptWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.ReceiptWindow.PopType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" Then
                            ' Keys are the receipt number, vendor id, line item and the Integer
                            ' receipt line number as text.
                            OpenSpecs(DictionaryAddIn.ReceiptElastic, False, CType(DictionaryAddIn.ReceiptWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptWindow.LineScroll.ReceiptLineNumber, FieldWithEvents(Of Integer)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey52
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReceiptInquiryElastic)

                        ' Receipt inquiry checks only the receipt number.
                        If CType(DictionaryAddIn.ReceiptInquiryWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Same four-key layout as the receipt branch, read from
                            ' ReceiptInquiryWindow.
                            OpenSpecs(DictionaryAddIn.ReceiptInquiryElastic, False, CType(DictionaryAddIn.ReceiptInquiryWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptInquiryWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptInquiryWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptInquiryWindow.LineScroll.ReceiptLineNumber, FieldWithEvents(Of Integer)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey36
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReturnElastic)

                        ' The return branch reads PopType through SingleSelectList(Of Short),
                        ' where the receipt branch uses FieldReadWrite(Of Short).
                        If CType(DictionaryAddIn.ReturnWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.ReturnWindow.PopType, SingleSelectList(Of Short)).Value.ToString().Trim() <> "" Then
                            ' Keys are the receipt number and vendor, then the item and receipt
                            ' line number from ReturnsScroll.
                            OpenSpecs(DictionaryAddIn.ReturnElastic, False, CType(DictionaryAddIn.ReturnWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReturnWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReturnWindow.ReturnsScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReturnWindow.ReturnsScroll.ReceiptLineNumber, FieldWithEvents(Of Integer)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipBe
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReceiptLotElastic)

                        ' Receipt lot reads the receipt number and line number from the
                        ' PopReceiptLineData composite's subfields and compares their text without
                        ' Trim.
                        If CType(DictionaryAddIn.ReceiptLotWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).PopReceiptNumber.Value.ToString() <> "" And CType(DictionaryAddIn.ReceiptLotWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).ReceiptLineNumber.Value.ToString() <> "" Then
                            ' Keys are the receipt number, the receipt line number, the item
                            ' number and the lot number selected in SelectedScroll.
                            OpenSpecs(DictionaryAddIn.ReceiptLotElastic, False, CType(DictionaryAddIn.ReceiptLotWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).PopReceiptNumber.Value.ToString(), CType(DictionaryAddIn.ReceiptLotWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).ReceiptLineNumber.Value.ToString(), CType(DictionaryAddIn.ReceiptLotWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptLotWindow.SelectedScroll.SerialLotNumber, FieldWithEvents(Of String)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipBf
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReceiptLotInquiryElastic)

                        ' The check reads the receipt number from ReceiptLotInquiryWindow and the
                        ' line number from ReceiptLotWindow's composite.
                        If CType(DictionaryAddIn.ReceiptLotInquiryWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString() <> "" And CType(DictionaryAddIn.ReceiptLotWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).ReceiptLineNumber.Value.ToString() <> "" Then
                            ' Keys are the receipt number and serial-lot number from
                            ' ReceiptLotInquiryWindow, followed by the item and selected lot from
                            ' ReceiptLotWindow.
                            OpenSpecs(DictionaryAddIn.ReceiptLotInquiryElastic, False, CType(DictionaryAddIn.ReceiptLotInquiryWindow.PopReceiptNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptLotInquiryWindow.SerialLotScroll.SerialLotNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptLotWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptLotWindow.SelectedScroll.SerialLotNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.Choice45
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReceiptSerialElastic)

                        ' Receipt serial uses the same composite-based check as receipt lot, on
                        ' ReceiptSerialWindow.
                        If CType(DictionaryAddIn.ReceiptSerialWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).PopReceiptNumber.Value.ToString() <> "" And CType(DictionaryAddIn.ReceiptSerialWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).ReceiptLineNumber.Value.ToString() <> "" Then
                            ' Keys are the receipt number, line number, item number, selected
                            ' serial number and its Integer sequence number.
                            OpenSpecs(DictionaryAddIn.ReceiptSerialElastic, False, CType(DictionaryAddIn.ReceiptSerialWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).PopReceiptNumber.Value.ToString(), CType(DictionaryAddIn.ReceiptSerialWindow.PopReceiptLineData, Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite).ReceiptLineNumber.Value.ToString(), CType(DictionaryAddIn.ReceiptSerialWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptSerialWindow.SelectedScroll.SerialLotNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ReceiptSerialWindow.SelectedScroll.SerialLotSeqNumber, FieldReadWrite(Of Integer)).Value.ToString(), "", "")
                        End If

                    Case DictionaryAddIn.MessageKey17
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.FifthGridForm)

                        ' Item inquiry needs a non-blank item number.
                        If CType(DictionaryAddIn.ItemInquiryWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' FifthGridForm receives one key, the untrimmed item number.
                            OpenSpecs(DictionaryAddIn.FifthGridForm, False, CType(DictionaryAddIn.ItemInquiryWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey46
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.StockCountElastic)

                        If CType(DictionaryAddIn.StockCountWindow.StockCountId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            OpenSpecs(DictionaryAddIn.StockCountElastic, False, CType(DictionaryAddIn.StockCountWindow.StockCountId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.StockCountWindow.LineScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey29
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ItemQuantityElastic)

                        ' Item quantity needs a non-blank item number.
                        If CType(DictionaryAddIn.ItemQuantityWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the item number.
                            OpenSpecs(DictionaryAddIn.ItemQuantityElastic, False, CType(DictionaryAddIn.ItemQuantityWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey30
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.TransactionElastic)

                        ' Transaction branch needs a non-blank transaction id.
                        If CType(DictionaryAddIn.TransactionWindow.TrxId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the untrimmed transaction id.
                            OpenSpecs(DictionaryAddIn.TransactionElastic, False, CType(DictionaryAddIn.TransactionWindow.TrxId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey31
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.TransactionInquiryElastic)

                        ' Transaction inquiry has the same one-key layout, read from
                        ' TransactionInquiryWindow.
                        If CType(DictionaryAddIn.TransactionInquiryWindow.TrxId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            OpenSpecs(DictionaryAddIn.TransactionInquiryElastic, False, CType(DictionaryAddIn.TransactionInquiryWindow.TrxId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey47
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.PaymentTermsElastic)

                        ' Payment terms branch needs a non-blank terms id.
                        If CType(DictionaryAddIn.PaymentTermsWindow.PaymentTermsId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Unlike most single-key branches, the payment terms id is trimmed
                            ' before it is sent.
                            OpenSpecs(DictionaryAddIn.PaymentTermsElastic, False, CType(DictionaryAddIn.PaymentTermsWindow.PaymentTermsId, FieldReadWrite(Of String)).Value.ToString().Trim(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice16
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReceivablesInquiryElastic)

                        ' Receivables inquiry checks only the document number; the document type
                        ' is not tested.
                        If CType(DictionaryAddIn.ReceivablesInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the Short document type as trimmed text, then the document
                            ' number and customer number, trimmed directly on their String values.
                            OpenSpecs(DictionaryAddIn.ReceivablesInquiryElastic, False, CType(DictionaryAddIn.ReceivablesInquiryWindow.RmDocumentTypeAll, FieldReadWrite(Of Short)).Value.ToString().Trim(), CType(DictionaryAddIn.ReceivablesInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.Trim(), CType(DictionaryAddIn.ReceivablesInquiryWindow.CustomerNumber, FieldReadWrite(Of String)).Value.Trim(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice14
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ReceivablesEntryElastic)

                        ' Receivables entry checks the work document number.
                        If CType(DictionaryAddIn.ReceivablesEntryWindow.RmDocumentNumberWork, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Same three-key layout as receivables inquiry, using the work fields
                            ' of ReceivablesEntryWindow.
                            OpenSpecs(DictionaryAddIn.ReceivablesEntryElastic, False, CType(DictionaryAddIn.ReceivablesEntryWindow.RmDocumentTypeAll, FieldReadWrite(Of Short)).Value.ToString().Trim(), CType(DictionaryAddIn.ReceivablesEntryWindow.RmDocumentNumberWork, FieldReadWrite(Of String)).Value.Trim(), CType(DictionaryAddIn.ReceivablesEntryWindow.CustomerNumber, FieldReadWrite(Of String)).Value.Trim(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey44
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.SiteElastic)

                        ' Site branch needs a non-blank location code.
                        If CType(DictionaryAddIn.SiteWindow.LocationCode, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the untrimmed location code.
                            OpenSpecs(DictionaryAddIn.SiteElastic, False, CType(DictionaryAddIn.SiteWindow.LocationCode, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey45
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ItemSiteElastic)

                        ' Item site branch checks only the item number; location, buyer and
                        ' planner are sent as they are.
                        If CType(DictionaryAddIn.ItemSiteWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the item number, location code, buyer id and local planner.
                            OpenSpecs(DictionaryAddIn.ItemSiteElastic, False, CType(DictionaryAddIn.ItemSiteWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ItemSiteWindow.LocationCode, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ItemSiteWindow.BuyerId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ItemSiteWindow.LocalPlanner, FieldReadWrite(Of String)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey37
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.RmaElastic)

                        ' RMA branch reads the return document id from RmaEntryDropDownWindow.
                        If CType(DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the return document id.
                            OpenSpecs(DictionaryAddIn.RmaElastic, False, CType(DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey38
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.RtvElastic)
                        ' RTV branch needs a non-blank RTV number.
                        If CType(DictionaryAddIn.RtvMaintenanceWindow.RtvNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' One key, the RTV number.
                            OpenSpecs(DictionaryAddIn.RtvElastic, False, CType(DictionaryAddIn.RtvMaintenanceWindow.RtvNumber, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice53
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.RtvReceivingElastic)

                        ' RTV receiving reads every value from the SvcRtvShippingScroll of the
                        ' multi-user receiving window.
                        If CType(DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the RTV number, item number and the Decimal RtvLine as
                            ' text.
                            OpenSpecs(DictionaryAddIn.RtvReceivingElastic, False, CType(DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvLine, FieldReadWrite(Of Decimal)).Value.ToString(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.Choice54
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.RtvShippingElastic)

                        ' RTV shipping uses the same scroll-based check on its own multi-user
                        ' window.
                        If CType(DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the RTV number, vendor id, item number and RtvLine.
                            OpenSpecs(DictionaryAddIn.RtvShippingElastic, False, CType(DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvLine, FieldReadWrite(Of Decimal)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.Choice55
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.RtvClosingElastic)

                        ' RTV closing checks the scroll's RTV number.
                        If CType(DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.RtvNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the RTV number, vendor id and item number; no line number
                            ' is sent here.
                            OpenSpecs(DictionaryAddIn.RtvClosingElastic, False, CType(DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.RtvNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.ItemNumber, FieldWithEvents(Of String)).Value.ToString(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey12
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.TransferElastic)

                        ' Transfer branch tests the document number.
                        If CType(DictionaryAddIn.TransferEntryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the order document id, the transfer-from location, the
                            ' location code, and the item and line item sequence from the transfer
                            ' scroll; the document number itself is not sent.
                            OpenSpecs(DictionaryAddIn.TransferElastic, False, CType(DictionaryAddIn.TransferEntryWindow.OrderDocumentId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.TransferEntryWindow.TransferFromLocation, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.TransferEntryWindow.LocationCode, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.LineItemSequence, FieldReadWrite(Of Integer)).Value.ToString(), "", "")
                        End If

                    Case DictionaryAddIn.MessageKey13
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.EquipmentElastic)

                        ' Equipment branch tests the Integer equipment id as text.
                        If CType(DictionaryAddIn.SerialMaintenanceWindow.EquipmentId, FieldReadWrite(Of Integer)).Value.ToString().Trim() <> "" Then
                            ' Six keys: equipment id, item number, customer number, vendor id,
                            ' service area and tech id; only the seventh position is empty.
                            OpenSpecs(DictionaryAddIn.EquipmentElastic, False, CType(DictionaryAddIn.SerialMaintenanceWindow.EquipmentId, FieldReadWrite(Of Integer)).Value.ToString(), CType(DictionaryAddIn.SerialMaintenanceWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SerialMaintenanceWindow.CustomerNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SerialMaintenanceWindow.VendorId, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SerialMaintenanceWindow.ServiceArea, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.SerialMaintenanceWindow.TechId, FieldReadWrite(Of String)).Value.ToString(), "")
                        End If

                    Case DictionaryAddIn.MessageKey18
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.ItemLocationElastic)

                        ' Item location branch needs a non-blank item number.
                        If CType(DictionaryAddIn.ItemLocationWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the item number and the location code.
                            OpenSpecs(DictionaryAddIn.ItemLocationElastic, False, CType(DictionaryAddIn.ItemLocationWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.ItemLocationWindow.LocationCode, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey20
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryTrxElastic)

                        ' Inventory transaction needs both the document type text and the document
                        ' number to be non-blank.
                        If CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the document type, document number, and the item and
                            ' Decimal line sequence from the transaction scroll, both read through
                            ' FieldWithEvents.
                            OpenSpecs(DictionaryAddIn.InventoryTrxElastic, False, CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvTransactionScroll.ItemNumber, FieldWithEvents(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvTransactionScroll.LineSeqNumber, FieldWithEvents(Of Decimal)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipR
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryTrxLotElastic)

                        ' Inventory lot uses the parent InventoryTrxWindow's document type and
                        ' number for its check.
                        If CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Document and line keys come from InventoryTrxWindow; the lot number
                            ' and lot sequence come from InventoryTrxLotWindow's selected lot.
                            OpenSpecs(DictionaryAddIn.InventoryTrxLotElastic, False, CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvTransactionScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvTransactionScroll.LineSeqNumber, FieldReadWrite(Of Decimal)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxLotWindow.IvTransactionLotSelected.SerialLotNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxLotWindow.IvTransactionLotSelected.SerialLotSeqNumber, FieldReadWrite(Of Integer)).Value.ToString(), "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipT
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryTrxSerialElastic)

                        ' Inventory serial has the same parent-window check as the lot branch.
                        If CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' The fourth key is LocalSerialNumbersSelected, a Decimal field sent
                            ' as trimmed text; the line sequence is not sent here.
                            OpenSpecs(DictionaryAddIn.InventoryTrxSerialElastic, False, CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxWindow.IvTransactionScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTrxSerialWindow.LocalSerialNumbersSelected, FieldReadWrite(Of Decimal)).Value.ToString().Trim(), "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey22
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryTransferElastic)

                        ' Inventory transfer needs the document type and number of
                        ' InventoryTransferWindow.
                        If CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the document type, document number, and the item and line
                            ' sequence from IvTransferScroll.
                            OpenSpecs(DictionaryAddIn.InventoryTransferElastic, False, CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvTransferScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvTransferScroll.LineSeqNumber, FieldReadWrite(Of Decimal)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipS
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryTransferLotElastic)

                        ' Transfer lot checks the parent InventoryTransferWindow's document
                        ' fields.
                        If CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' The lot number and its Integer sequence from
                            ' InventoryTransferLotWindow are sent trimmed, after the four document
                            ' and line keys.
                            OpenSpecs(DictionaryAddIn.InventoryTransferLotElastic, False, CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvTransferScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvTransferScroll.LineSeqNumber, FieldReadWrite(Of Decimal)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferLotWindow.IvTransferSelected.SerialLotNumber, FieldReadWrite(Of String)).Value.ToString().Trim(), CType(DictionaryAddIn.InventoryTransferLotWindow.IvTransferSelected.SerialLotSeqNumber, FieldReadWrite(Of Integer)).Value.ToString().Trim(), "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipU
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryTransferSerialElastic)

                        ' Transfer serial checks the same parent document fields.
                        If CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString().Trim() <> "" And CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' The fourth key is the Decimal LocalSerialNumbersSelected from
                            ' InventoryTransferSerialWindow, sent as trimmed text.
                            OpenSpecs(DictionaryAddIn.InventoryTransferSerialElastic, False, CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferWindow.IvTransferScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryTransferSerialWindow.LocalSerialNumbersSelected, FieldReadWrite(Of Decimal)).Value.ToString().Trim(), "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey21
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryInquiryElastic)

                        ' Inventory inquiry compares the document number's text without Trim.
                        If CType(DictionaryAddIn.InventoryInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString() <> "" Then
                            ' Keys are the Short document type, the document number, and the item
                            ' and line sequence from the transaction scroll.
                            OpenSpecs(DictionaryAddIn.InventoryInquiryElastic, False, CType(DictionaryAddIn.InventoryInquiryWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.IvTransactionScroll.ItemNumber, FieldWithEvents(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.IvTransactionScroll.LineSeqNumber, FieldReadWrite(Of Decimal)).Value.ToString(), "", "", "")
                        End If

                    Case DictionaryAddIn.InventoryLotInquiryKey
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventoryLotInquiryElastic)

                        ' Lot inquiry uses InventoryInquiryWindow's document number for its check.
                        If CType(DictionaryAddIn.InventoryInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString() <> "" Then
                            ' After the four document and line keys, it adds the lot number and
                            ' lot sequence from InventoryLotInquiryWindow's lots scroll.
                            OpenSpecs(DictionaryAddIn.InventoryLotInquiryElastic, False, CType(DictionaryAddIn.InventoryInquiryWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.IvTransactionScroll.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.IvTransactionScroll.LineSeqNumber, FieldReadWrite(Of Decimal)).Value.ToString(), CType(DictionaryAddIn.InventoryLotInquiryWindow.IvTransactionInquiryLotsScroll.SerialLotNumber, FieldWithEvents(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryLotInquiryWindow.IvTransactionInquiryLotsScroll.SerialLotSeqNumber, FieldWithEvents(Of Integer)).Value.ToString(), "")
                        End If

                    Case DictionaryAddIn.InventorySerialInquiryKey
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.InventorySerialInquiryElastic)

                        ' Serial inquiry uses the same untrimmed document-number check.
                        If CType(DictionaryAddIn.InventoryInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString() <> "" Then
                            ' The fifth key is the serial number's String Value, passed directly
                            ' without ToString.
                            OpenSpecs(DictionaryAddIn.InventorySerialInquiryElastic, False, CType(DictionaryAddIn.InventoryInquiryWindow.IvDocumentType, FieldReadWrite(Of Short)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.DocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.IvTransactionScroll.ItemNumber, FieldWithEvents(Of String)).Value.ToString(), CType(DictionaryAddIn.InventoryInquiryWindow.IvTransactionScroll.LineSeqNumber, FieldReadWrite(Of Decimal)).Value.ToString(), CType(DictionaryAddIn.InventorySerialInquiryWindow.IvTransactionInquirySerialsScroll.SerialLotNumber, FieldWithEvents(Of String)).Value, "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipAh
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.BinTransferElastic)

                        ' Bin transfer needs a non-blank transfer document number.
                        If CType(DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' Keys are the document number, item, location, and the local from-bin
                            ' and to-bin fields.
                            OpenSpecs(DictionaryAddIn.BinTransferElastic, False, CType(DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferWindow.LocationCode, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferWindow.LocalFromBin, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferWindow.LocalToBin, FieldReadWrite(Of String)).Value.ToString(), "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipAd
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.BinTransferLotElastic)

                        ' Bin transfer lot checks the parent BinTransferWindow's document number.
                        If CType(DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' After the document number, the item, lot number, sequence and
                            ' from/to bins all come from BinTransferLotWindow; the lot and bins
                            ' are trimmed.
                            OpenSpecs(DictionaryAddIn.BinTransferLotElastic, False, CType(DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferLotWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferLotWindow.SelLotScroll.SerialLotNumber, FieldWithEvents(Of String)).Value.ToString().Trim(), CType(DictionaryAddIn.BinTransferLotWindow.SelLotScroll.SequenceNumber, FieldReadWrite(Of Integer)).Value.ToString(), CType(DictionaryAddIn.BinTransferLotWindow.LocalFromBin, FieldReadWrite(Of String)).Value.ToString().Trim(), CType(DictionaryAddIn.BinTransferLotWindow.LocalToBin, FieldReadWrite(Of String)).Value.ToString().Trim(), "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipAe
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.BinTransferSerialElastic)

                        ' Bin transfer serial uses the same parent check.
                        If CType(DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber, FieldReadWrite(Of String)).Value.ToString().Trim() <> "" Then
                            ' The third key is LocalFillSelScroll read as a String field and
                            ' trimmed.
                            OpenSpecs(DictionaryAddIn.BinTransferSerialElastic, False, CType(DictionaryAddIn.BinTransferWindow.BinTransferDocumentNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferSerialWindow.ItemNumber, FieldReadWrite(Of String)).Value.ToString(), CType(DictionaryAddIn.BinTransferSerialWindow.LocalFillSelScroll, FieldReadWrite(Of String)).Value.ToString().Trim(), "", "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleSkipBn
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.BinElastic)

                        ' Bin branch trims the location code directly on its typed String value.
                        If CType(DictionaryAddIn.BinWindow.LocationCode, FieldReadWrite(Of String)).Value.Trim() <> "" Then
                            ' Keys are the location code and the line scroll's bin, both trimmed.
                            OpenSpecs(DictionaryAddIn.BinElastic, False, CType(DictionaryAddIn.BinWindow.LocationCode, FieldReadWrite(Of String)).Value.Trim(), CType(DictionaryAddIn.BinWindow.LineScroll.Bin, FieldWithEvents(Of String)).Value.Trim(), "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.ScreenTitleMain
                        ShowElasticWindow(DictionaryAddIn.ActiveWindowName, DictionaryAddIn.UserElastic)
                        ' User branch compares the user id's text without Trim.
                        If CType(DictionaryAddIn.UserWindow.UserId, FieldReadWrite(Of String)).Value.ToString() <> "" Then
                            ' One key, the user id.
                            OpenSpecs(DictionaryAddIn.UserElastic, False, CType(DictionaryAddIn.UserWindow.UserId, FieldReadWrite(Of String)).Value.ToString(), "", "", "", "", "", "")
                        End If

                    Case DictionaryAddIn.MessageKey14
                        ' This key runs ExportProductionDocument instead of showing an extension
                        ' form or calling OpenSpecs.
                        ExportProductionDocument()

                    Case DictionaryAddIn.Choice48
                        ' The customer key's branch runs ExportCustomer instead of the
                        ' show-and-open pattern.
                        ExportCustomer()

                    Case DictionaryAddIn.Choice06
                        ' This key runs ExportTrxDimension.
                        ExportTrxDimension()

                    Case DictionaryAddIn.Choice43
                        ' This key runs ExportAsset.
                        ExportAsset()

                    Case DictionaryAddIn.ScreenTitleSkipAm, DictionaryAddIn.ScreenTitleSkipAn, DictionaryAddIn.ScreenTitleSkipAo, DictionaryAddIn.ScreenTitleSkipAk, DictionaryAddIn.ScreenTitleSkipAj, DictionaryAddIn.ScreenTitleSkipAl
                        ' Six window keys share one branch; DispatchExport receives the stripped
                        ' name so it can tell them apart.
                        DispatchExport(DictionaryAddIn.ActiveWindowName)

                    Case DictionaryAddIn.Choice46, DictionaryAddIn.Choice47
                        ' Both keys call OpenRecordForm with the stripped name, so it can tell
                        ' which window asked.
                        OpenRecordForm(DictionaryAddIn.ActiveWindowName)

                    Case DictionaryAddIn.Choice46, DictionaryAddIn.Choice47
                        OpenRecordForm(DictionaryAddIn.ActiveWindowName)


                End Select

            Catch ex As Exception

            End Try

        End If

    End Sub
End Class
End Namespace
