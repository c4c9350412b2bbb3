Imports Microsoft.Dexterity.Applications

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub PasteBankTransaction(sender As Object, e As EventArgs)
            Dim sSql As String = ""
            Dim itemSegment As String()
            Dim Cmd As New SqlClient.SqlCommand()
            Dim sInsert As String
            Dim TempDT As New DataTable
            Dim columnname As String
            Dim Header As String = ""
            Dim i As Integer = 0
            Dim LinecountWork As Integer = 0
            Dim HasDistributions As Boolean = False
            Dim Whereclause As String = ""
            Dim DistLineNumber As Integer
            Dim Trxtype As Integer
            Dim LocalTrxType As Integer
            Dim ReceiptType As Integer
            Dim Trxdate As Date
            Dim CheckBookID As String
            Dim CurrencyID As String
            Dim CMTRXNumber As String
            Dim Cardname As String
            Dim PaidTo As String
            Dim Description As String
            Dim LocalTRXAmount As Decimal
            Dim PostingDate As Date
            Dim TrxtypeDesc As String
            Dim ReferenceStr As String = ""
            Dim ScreenSeries4 As String
            Dim ScreenSeries5 As String
            Dim ScreenSeries6 As String
            Dim ScreenSeries7 As String
            Dim BankTransType As String
            Dim TaxDateStr As String
            Dim RequisitionNumberStr As String
            Dim SerialNumberStr As String
            Dim OriginStr As String
            Dim SourceDocStr As String
            Dim HasAmounts As Boolean
            Dim HasCreditAmounts As Boolean
            Dim HasVoucherNumber As Boolean
            Dim HasVendorInvoiceNumber As Boolean
            Try
                If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If
                If Not LookupHandlers.PasteClipboardIntoTable(TempDT) Then
                    If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(2794623), StringTable.ReadString(2976426), 0, 4, 16) = 6 Then
                        Call ClipboardReporter.BuildShortReport()
                    End If
                    Exit Sub
                End If

                If DictionaryAddIn.HasErrors Then
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If

                If DictionaryAddIn.IsProcessing Then
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If

                If DictionaryAddIn.CmTransactionWindow.LocalOption.Value > 2 Or DictionaryAddIn.CmTransactionWindow.LocalOption.Value < 1 Then
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(2976477), StringTable.ReadString(2976426), 0, 16, StringTable.ReadString(2976562), Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                DictionaryAddIn.EnsureConnected(False)

                'Gather transaction detail
                HasAmounts = False
                HasCreditAmounts = False
                HasVoucherNumber = False
                HasVendorInvoiceNumber = False

                TempDT.Columns.Add(StringTable.ReadString(2796332), Type.GetType(StringTable.ReadString(2796345))).SetOrdinal(0)

                Dim ColumnCount As Integer = TempDT.Columns.Count - 1

                For i = 0 To ColumnCount
                    columnname = LookupHandlers.ExtractAlphanumericToken(TempDT.Rows(0)(i).ToString())
                    If StringTable.ReadString(2976583).Contains(columnname) And columnname.Length > 1 Or columnname.Length = 1 And columnname = StringTable.ReadString(2976668) Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2976675)
                        HasAmounts = True
                    ElseIf StringTable.ReadString(2976690).Contains(columnname) And columnname.Length > 1 Or columnname.Length = 1 And columnname = StringTable.ReadString(2976759) Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(1328818)
                        HasCreditAmounts = True
                    ElseIf StringTable.ReadString(2976766).Contains(columnname) And columnname.Length > 1 Or columnname.Length = 1 And columnname = StringTable.ReadString(2976843) Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(782715)
                        HasVoucherNumber = True
                    ElseIf StringTable.ReadString(2976850).Contains(columnname) And columnname.Length > 1 Or columnname.Length = 1 And columnname = StringTable.ReadString(2797549) Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(1320364)
                        HasVendorInvoiceNumber = True
                    ElseIf StringTable.ReadString(2976984).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2977039)
                    ElseIf StringTable.ReadString(2977052).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2977131)
                    ElseIf StringTable.ReadString(2977150).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2977209)
                    ElseIf StringTable.ReadString(2796546).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(1124328)
                    ElseIf StringTable.ReadString(1703835).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(787024)
                    ElseIf StringTable.ReadString(921003).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(787761)
                    ElseIf StringTable.ReadString(2977224).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(787041)
                    ElseIf StringTable.ReadString(2977307).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(1700852)
                    ElseIf StringTable.ReadString(2977360).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2977439)
                    ElseIf StringTable.ReadString(2977468).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(1982759)
                    ElseIf StringTable.ReadString(2977515).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2977592)
                    ElseIf StringTable.ReadString(2977607).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(787986)
                    ElseIf StringTable.ReadString(2977640).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(1392291)
                    ElseIf StringTable.ReadString(2977715).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(787492)
                    ElseIf StringTable.ReadString(2977766).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(2977829).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(2977892).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(2977955).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(2978018).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(888796)
                    ElseIf StringTable.ReadString(2978081).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2978156)
                    ElseIf StringTable.ReadString(2978181).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2978256)
                    ElseIf StringTable.ReadString(2978281).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2978356)
                    ElseIf StringTable.ReadString(2978381).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2978456)
                    ElseIf StringTable.ReadString(2978481).Contains(columnname) And columnname.Length > 2 Then
                        TempDT.Columns(i).ColumnName = StringTable.ReadString(2978556)
                    End If
                Next
                If Not HasVendorInvoiceNumber Then
                    TempDT.Columns.Add(StringTable.ReadString(1320364))
                End If
                If Not HasCreditAmounts Then
                    TempDT.Columns.Add(StringTable.ReadString(1328818))
                End If
                If Not HasVoucherNumber Then
                    TempDT.Columns.Add(StringTable.ReadString(782715))
                End If
                HasDistributions = False
                Whereclause = ""
                If TempDT.Columns.IndexOf(StringTable.ReadString(2978581)) > -1 Then
                    HasDistributions = True
                    If TempDT.Columns.IndexOf(StringTable.ReadString(787024)) = -1 Then
                        Whereclause += StringTable.ReadString(2978594)
                    End If
                    If TempDT.Columns.IndexOf(StringTable.ReadString(2977131)) = -1 Then
                        Whereclause += StringTable.ReadString(2978615)
                    End If
                    If TempDT.Columns.IndexOf(StringTable.ReadString(1392291)) = -1 Then
                        Whereclause += StringTable.ReadString(2978638)
                    End If
                    If TempDT.Columns.IndexOf(StringTable.ReadString(2977039)) = -1 Then
                        Whereclause += StringTable.ReadString(2978657)
                    End If
                    If TempDT.Columns.IndexOf(StringTable.ReadString(2977592)) = -1 Then
                        Whereclause += StringTable.ReadString(2978674)
                    End If
                    If TempDT.Columns.IndexOf(StringTable.ReadString(1124328)) = -1 Then
                        Whereclause += StringTable.ReadString(2978693)
                    End If
                    If Not Whereclause.Trim = "" Then
                        Call DictionaryAddIn.ShowMessage(StringTable.ReadString(2978712) + Whereclause + StringTable.ReadString(2978825), StringTable.ReadString(2978874), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                End If

                If Not HasDistributions And Not (HasAmounts And (HasCreditAmounts Or HasVoucherNumber)) Then
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(2800862), StringTable.ReadString(2794871), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If
                If Not HasDistributions And (DictionaryAddIn.CmTransactionWindow.CheckbookId.Value.ToString.Trim = "" Or DictionaryAddIn.CmTransactionWindow.CmTrxNumber.Value.ToString.Trim = "") Then
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(2978919), StringTable.ReadString(2979195), 0, 16, StringTable.ReadString(2976562), Color.Gold, StringTable.ReadString(12546))
                    Exit Sub
                End If

                Cmd.Connection = DictionaryAddIn.Connection
                Cmd.CommandType = CommandType.Text

                Header = ""
                DictionaryAddIn.EnsureConnected(False)

                Cmd.Connection = DictionaryAddIn.Connection
                Cmd.CommandType = CommandType.Text
                sInsert = StringTable.ReadString(2979290)
                sInsert += StringTable.ReadString(2979454)
                sInsert += StringTable.ReadString(2979618)
                sInsert += StringTable.ReadString(2981556)
                sInsert += StringTable.ReadString(2982342)

                'Process transaction detail
                For row As Integer = 1 To TempDT.Rows.Count - 1
                    If TempDT.Columns.IndexOf(StringTable.ReadString(2978581)) > -1 Then
                        If TempDT.Rows(row)(StringTable.ReadString(2977039)).ToString.Trim = "" Then
                            Continue For
                        End If
                    End If
                    If HasDistributions Then
                        Trxtype = CInt(TempDT.Rows(row)(StringTable.ReadString(2977039)).ToString.Trim)
                        LocalTrxType = CInt(LookupHandlers.FormatAmount2(TempDT.Rows(row)(StringTable.ReadString(2977131)).ToString.Trim, StringTable.ReadString(13378), 0))
                        If TempDT.Columns.IndexOf(StringTable.ReadString(2977209)) = -1 Then
                            ReceiptType = CInt(StringTable.ReadString(13378))
                        Else
                            ReceiptType = CInt(LookupHandlers.FormatAmount2(TempDT.Rows(row)(StringTable.ReadString(2977209)).ToString.Trim, StringTable.ReadString(13378), 0))
                        End If
                        Trxdate = CDate(LookupHandlers.FormatDate(CStr(CDate(TempDT.Rows(row)(StringTable.ReadString(1124328)).ToString.Trim)), ""))
                        CheckBookID = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(787024)).ToString.Trim, 30, "")
                        If TempDT.Columns.IndexOf(StringTable.ReadString(787761)) = -1 Then
                            CurrencyID = ""
                        Else
                            CurrencyID = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(787761)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(787041)) = -1 Then
                            CMTRXNumber = ""
                        Else
                            CMTRXNumber = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(787041)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(1700852)) = -1 Then
                            Cardname = ""
                        Else
                            Cardname = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(1700852)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(2977439)) = -1 Then
                            PaidTo = ""
                        Else
                            PaidTo = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(2977439)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(1982759)) = -1 Then
                            Description = ""
                        Else
                            Description = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(1982759)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Then
                            ReferenceStr = ""
                        Else
                            ReferenceStr = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(787492)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(888720)) = -1 Then
                            ScreenSeries4 = ""
                        Else
                            ScreenSeries4 = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(888720)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(888739)) = -1 Then
                            ScreenSeries5 = ""
                        Else
                            ScreenSeries5 = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(888739)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(888758)) = -1 Then
                            ScreenSeries6 = ""
                        Else
                            ScreenSeries6 = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(888758)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(888777)) = -1 Then
                            ScreenSeries7 = ""
                        Else
                            ScreenSeries7 = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(888777)).ToString.Trim, 30, "")
                        End If
                        If TempDT.Columns.IndexOf(StringTable.ReadString(888796)) = -1 Then
                            BankTransType = ""
                        Else
                            BankTransType = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(row)(StringTable.ReadString(888796)).ToString.Trim, 30, "")
                        End If
                        LocalTRXAmount = CDec(LookupHandlers.FormatAmount2(TempDT.Rows(row)(StringTable.ReadString(2977592)).ToString.Trim, StringTable.ReadString(13378), 2))
                        PostingDate = CDate(LookupHandlers.FormatDate(CStr(If(IsDate(TempDT.Rows(row)(StringTable.ReadString(1392291))), TempDT.Rows(row)(StringTable.ReadString(1392291)), CObj(Trxdate))), ""))
                        TrxtypeDesc = Description
                    Else
                        Trxtype = DictionaryAddIn.CmTransactionWindow.LocalOption.Value
                        If Trxtype = 1 Then
                            LocalTrxType = DictionaryAddIn.CmTransactionWindow.LocalType.Value + 2
                        Else
                            LocalTrxType = DictionaryAddIn.CmTransactionWindow.LocalType.Value
                        End If
                        ReceiptType = DictionaryAddIn.CmTransactionWindow.LocalType.Value
                        Trxdate = CDate(LookupHandlers.FormatDate(CStr(DictionaryAddIn.CmTransactionWindow.TrxDate.Value), ""))
                        CheckBookID = EscapeSqlText(DictionaryAddIn.CmTransactionWindow.CheckbookId.Value.ToString.Trim)
                        CurrencyID = EscapeSqlText(DictionaryAddIn.CmTransactionWindow.CurrencyId.Value.ToString.Trim)
                        CMTRXNumber = EscapeSqlText(DictionaryAddIn.CmTransactionWindow.CmTrxNumber.Value.ToString.Trim)
                        Cardname = EscapeSqlText(DictionaryAddIn.CmTransactionWindow.CardName.Value.ToString.Trim)
                        PaidTo = EscapeSqlText(DictionaryAddIn.CmTransactionWindow.PaidTo.Value.ToString.Trim)
                        Description = EscapeSqlText(DictionaryAddIn.CmTransactionWindow.Description.Value.ToString.Trim)
                        LocalTRXAmount = DictionaryAddIn.CmTransactionWindow.LocalTrxAmount.Value
                        PostingDate = DictionaryAddIn.CmTransactionWindow.PostingDate.Value
                        TrxtypeDesc = EscapeSqlText(DictionaryAddIn.CmTransactionWindow.Description.Value.ToString.Trim)
                        ScreenSeries4 = ""
                        ScreenSeries5 = ""
                        ScreenSeries6 = ""
                        ScreenSeries7 = ""
                        BankTransType = ""
                        TaxDateStr = ""
                        RequisitionNumberStr = ""
                        SerialNumberStr = ""
                        OriginStr = ""
                        SourceDocStr = ""
                    End If
                    LinecountWork += 1
                    sInsert += StringTable.ReadString(2982379)
                    sInsert = sInsert + StringTable.ReadString(928945) + Right(StringTable.ReadString(123825) + LTrim(RTrim(Str(LinecountWork))), 8) + StringTable.ReadString(928970)
                    sInsert = sInsert + StringTable.ReadString(2982925) + Trxtype.ToString().Trim + StringTable.ReadString(794799)
                    If Trxtype = 1 Then
                        sInsert = sInsert + StringTable.ReadString(2982925) + LocalTrxType.ToString().Trim + StringTable.ReadString(794799)
                        sInsert = sInsert + StringTable.ReadString(2982925) + StringTable.ReadString(794799)
                    End If
                    If Trxtype = 2 Then
                        sInsert = sInsert + StringTable.ReadString(2982925) + StringTable.ReadString(794799)
                        sInsert = sInsert + StringTable.ReadString(2982925) + ReceiptType.ToString().Trim + StringTable.ReadString(794799)
                    End If
                    sInsert = sInsert + StringTable.ReadString(2982925) + LookupHandlers.FormatDate(Trxdate.ToString().Trim, "") + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + CheckBookID.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + CurrencyID.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + CMTRXNumber.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + Cardname.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + PaidTo.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + Description.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + LocalTRXAmount.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + DictionaryAddIn.ClientName + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + LookupHandlers.FormatDate(PostingDate.ToString().Trim, "") + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + TrxtypeDesc.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + ReferenceStr.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + DictionaryAddIn.CmTransactionWindow.ExchangeRate.Value.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + DictionaryAddIn.CmTransactionWindow.RateTypeId.Value.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + LookupHandlers.FormatDate(DictionaryAddIn.CmTransactionWindow.ExpirationDate.Value.ToString().Trim, "") + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + LookupHandlers.FormatDate(DictionaryAddIn.CmTransactionWindow.ExchangeDate.Value.ToString().Trim, "") + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + DictionaryAddIn.CmTransactionWindow.ExchangeTableId.Value.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + ScreenSeries4.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + ScreenSeries5.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + ScreenSeries6.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + ScreenSeries7.ToString().Trim + StringTable.ReadString(794799)
                    sInsert = sInsert + StringTable.ReadString(2982925) + BankTransType.ToString().Trim + StringTable.ReadString(18808)
                    sInsert += StringTable.ReadString(2982930)
                    If HasDistributions Then
                        For i = row To TempDT.Rows.Count - 1
                            If TempDT.Rows(i)(StringTable.ReadString(2977039)).ToString.Trim <> "" And Not (i = row) Then
                                Exit For
                            End If
                            If TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = StringTable.ReadString(108101) Then
                                TempDT.Rows(i)(StringTable.ReadString(2982937)) = StringTable.ReadString(2801080)
                            Else
                                TempDT.Rows(i)(StringTable.ReadString(2982937)) = FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            If TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = StringTable.ReadString(108101) Then
                                TempDT.Rows(i)(StringTable.ReadString(2982948)) = StringTable.ReadString(2801080)
                            Else
                                TempDT.Rows(i)(StringTable.ReadString(2982948)) = FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            If Val(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString) <> 0.0 And Val(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString) <> 0.0 Then
                                TempDT.Rows(i).SetColumnError(2, StringTable.ReadString(2806213))
                                TempDT.Rows(i).SetColumnError(3, StringTable.ReadString(2806213))
                            End If
                            If TempDT.Columns.IndexOf(StringTable.ReadString(2978156)) = -1 Then
                                TaxDateStr = ""
                            Else
                                TaxDateStr = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(i)(StringTable.ReadString(2978156)).ToString.Trim, 30, "")
                            End If
                            If TempDT.Columns.IndexOf(StringTable.ReadString(2978256)) = -1 Then
                                RequisitionNumberStr = ""
                            Else
                                RequisitionNumberStr = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(i)(StringTable.ReadString(2978256)).ToString.Trim, 30, "")
                            End If
                            If TempDT.Columns.IndexOf(StringTable.ReadString(2978356)) = -1 Then
                                SerialNumberStr = ""
                            Else
                                SerialNumberStr = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(i)(StringTable.ReadString(2978356)).ToString.Trim, 30, "")
                            End If
                            If TempDT.Columns.IndexOf(StringTable.ReadString(2978456)) = -1 Then
                                OriginStr = ""
                            Else
                                OriginStr = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(i)(StringTable.ReadString(2978456)).ToString.Trim, 30, "")
                            End If
                            If TempDT.Columns.IndexOf(StringTable.ReadString(2978556)) = -1 Then
                                SourceDocStr = ""
                            Else
                                SourceDocStr = LookupHandlers.ExtractLeadingSegment(TempDT.Rows(i)(StringTable.ReadString(2978556)).ToString.Trim, 30, "")
                            End If
                            sInsert = sInsert + StringTable.ReadString(2982961) + Right(StringTable.ReadString(123825) + LTrim(RTrim(Str(LinecountWork))), 8) + StringTable.ReadString(835741) +
                                EscapeSqlText(CStr(LookupHandlers.LookupAccountNumber(TempDT.Rows(i)(StringTable.ReadString(2983281)).ToString.Trim, ""))) + StringTable.ReadString(827095) +
                                If(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = StringTable.ReadString(108101), StringTable.ReadString(13378), FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)) + StringTable.ReadString(96368) +
                                If(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = StringTable.ReadString(108101), StringTable.ReadString(13378), FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)) + StringTable.ReadString(807734) +
                                LookupHandlers.ExtractLeadingSegment(TempDT.Rows(i)(StringTable.ReadString(2983296)).ToString.Trim, 30, "") + StringTable.ReadString(827095)
                            sInsert = sInsert + StringTable.ReadString(2982925) + TaxDateStr.ToString().Trim + StringTable.ReadString(794799)
                            sInsert = sInsert + StringTable.ReadString(2982925) + RequisitionNumberStr.ToString().Trim + StringTable.ReadString(794799)
                            sInsert = sInsert + StringTable.ReadString(2982925) + SerialNumberStr.ToString().Trim + StringTable.ReadString(794799)
                            sInsert = sInsert + StringTable.ReadString(2982925) + OriginStr.ToString().Trim + StringTable.ReadString(794799)
                            sInsert = sInsert + StringTable.ReadString(2982925) + SourceDocStr.ToString().Trim + StringTable.ReadString(892273)
                        Next
                    Else
                        For i = 1 To TempDT.Rows.Count - 1
                            If TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = StringTable.ReadString(108101) Then
                                TempDT.Rows(i)(StringTable.ReadString(2982937)) = StringTable.ReadString(2801080)
                            Else
                                TempDT.Rows(i)(StringTable.ReadString(2982937)) = FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            If TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = StringTable.ReadString(108101) Then
                                TempDT.Rows(i)(StringTable.ReadString(2982948)) = StringTable.ReadString(2801080)
                            Else
                                TempDT.Rows(i)(StringTable.ReadString(2982948)) = FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                            End If
                            If Val(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString) <> 0.0 And Val(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString) <> 0.0 Then
                                TempDT.Rows(i).SetColumnError(2, StringTable.ReadString(2806213))
                                TempDT.Rows(i).SetColumnError(3, StringTable.ReadString(2806213))
                            End If
                            sInsert = sInsert + StringTable.ReadString(2983315) + Right(StringTable.ReadString(123825) + LTrim(RTrim(Str(LinecountWork))), 8) + StringTable.ReadString(39328) +
                                EscapeSqlText(CStr(LookupHandlers.LookupAccountNumber(TempDT.Rows(i)(StringTable.ReadString(2983281)).ToString.Trim, ""))) + StringTable.ReadString(827095) +
                                If(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim = StringTable.ReadString(108101), StringTable.ReadString(13378), FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982937)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)) + StringTable.ReadString(96368) +
                                If(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = "" Or TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim = StringTable.ReadString(108101), StringTable.ReadString(13378), FormatNumber(TempDT.Rows(i)(StringTable.ReadString(2982948)).ToString.Trim, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)) + StringTable.ReadString(807734) +
                                LookupHandlers.ExtractLeadingSegment(TempDT.Rows(i)(StringTable.ReadString(2983296)).ToString.Trim, 30, "") + StringTable.ReadString(39364)
                        Next
                    End If
                    If Not HasDistributions Then
                        Exit For
                    End If
                Next
                sInsert = sInsert + StringTable.ReadString(2983505).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) + StringTable.ReadString(87886)
                sInsert += StringTable.ReadString(3021497)
                sInsert += StringTable.ReadString(3021659)
                sInsert += StringTable.ReadString(910160)

                If Not HasDistributions Then
                    If DictionaryAddIn.CmTransactionWindow.LocalTrxAmount.Value = 0D Then
                        Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3021848), StringTable.ReadString(2978874), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                    DictionaryAddIn.EnsureConnected(False)
                    Cmd.Connection = DictionaryAddIn.Connection
                    Cmd.CommandType = CommandType.Text
                    Cmd.CommandText = StringTable.ReadString(910211)
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = StringTable.ReadString(910425)
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = sInsert
                    Cmd.Parameters.AddWithValue(StringTable.ReadString(3021821), 1)
                    Cmd.Parameters(StringTable.ReadString(3021821)).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    Cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    Cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    DictionaryAddIn.BypassTriggers = True
                    Cmd.ExecuteNonQuery()

                    DictionaryAddIn.BypassTriggers = False

                    Cmd = Nothing
                    Cmd = New SqlClient.SqlCommand()

                    sSql = ""
                    sSql += StringTable.ReadString(3021931)
                    sSql += StringTable.ReadString(3022129)
                    sSql += StringTable.ReadString(3022216)
                    sSql += StringTable.ReadString(1977201)
                    sSql += StringTable.ReadString(1977302)
                    sSql += StringTable.ReadString(3022307)
                    sSql += StringTable.ReadString(3022414)
                    sSql += StringTable.ReadString(3022612)

                    DistLineNumber = 2
                    For Each distRow As Object In TempDT.Rows
                        If Not distRow(StringTable.ReadString(2976675)).ToString().ToUpper().Contains(StringTable.ReadString(2976675)) Then
                            If distRow(StringTable.ReadString(2976675)).ToString().Trim() <> "" Then
                                itemSegment = CallByName(LookupHandlers.LookupAccountNumber(distRow(StringTable.ReadString(2983281)).ToString().Trim(), ""), StringTable.ReadString(814316), CallType.Method, Dynamics.Globals.AccountSegmentSeperator.Value.ToString().Trim())
                                If itemSegment.Count() < Dynamics.Globals.NumberOfSegments.Value Then
                                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3022721) + distRow(StringTable.ReadString(2976675)), StringTable.ReadString(2978874), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                                    Exit Sub
                                End If
                                For segment As Integer = 1 To Dynamics.Globals.NumberOfSegments.Value
                                    sSql = sSql + StringTable.ReadString(1084510) + DistLineNumber.ToString() + StringTable.ReadString(3022798) + segment.ToString().Trim() + StringTable.ReadString(3022954)
                                    sSql = sSql + StringTable.ReadString(1084664) + DistLineNumber.ToString() + StringTable.ReadString(3022798) + segment.ToString().Trim() + StringTable.ReadString(1057970) + itemSegment(segment - 1) + StringTable.ReadString(1056540)
                                Next
                            End If
                            sSql = sSql + StringTable.ReadString(1084510) + DistLineNumber.ToString() + StringTable.ReadString(3022965)
                            If distRow(StringTable.ReadString(1328818)).ToString().Trim() <> "" Then
                                sSql = sSql + StringTable.ReadString(1084664) + DistLineNumber.ToString() + StringTable.ReadString(3023080) + distRow(StringTable.ReadString(1328818)).ToString().Trim() + StringTable.ReadString(1057825)
                            End If
                            sSql = sSql + StringTable.ReadString(1084510) + DistLineNumber.ToString() + StringTable.ReadString(3023195)
                            If distRow(StringTable.ReadString(782715)).ToString().Trim() <> "" Then
                                sSql = sSql + StringTable.ReadString(1084664) + DistLineNumber.ToString() + StringTable.ReadString(3023312) + distRow(StringTable.ReadString(782715)).ToString().Trim() + StringTable.ReadString(1057825)
                            End If
                            sSql = sSql + StringTable.ReadString(1084510) + DistLineNumber.ToString() + StringTable.ReadString(3023429)
                            If distRow(StringTable.ReadString(1320364)).ToString().Trim() <> "" Then
                                sSql = sSql + StringTable.ReadString(1084664) + DistLineNumber.ToString() + StringTable.ReadString(3023565) + distRow(StringTable.ReadString(1320364)).ToString().Trim() + StringTable.ReadString(1056540)
                            End If
                            sSql += StringTable.ReadString(3023701)
                            If DistLineNumber >= 2 Then
                                sSql += StringTable.ReadString(3023812)
                            Else
                                DistLineNumber += 1
                            End If
                        End If
                    Next
                    sSql += StringTable.ReadString(3023923)
                    If DictionaryAddIn.ShowErrorMessages Then
                        Call DictionaryAddIn.WriteTrace(sSql, StringTable.ReadString(3024117), StringTable.ReadString(109851))
                    Else
                        LookupHandlers.ShowTextInExternalTool(sSql)
                    End If
                Else
                    DictionaryAddIn.CmTransactionWindow.ClearButton.RunValidate()
                    DictionaryAddIn.EnsureConnected(False)
                    Cmd.Connection = DictionaryAddIn.Connection
                    Cmd.CommandType = CommandType.Text
                    Cmd.CommandText = StringTable.ReadString(910211)
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = StringTable.ReadString(910425)
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = sInsert
                    Cmd.Parameters.AddWithValue(StringTable.ReadString(3021821), 0)
                    Cmd.Parameters(StringTable.ReadString(3021821)).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    Cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    Cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    Cmd.ExecuteNonQuery()
                    Header = Header + Cmd.Parameters(StringTable.ReadString(912677)).Value.ToString().Trim() + StringTable.ReadString(3024162)
                    Cmd.CommandText = StringTable.ReadString(910211)
                    Cmd.ExecuteNonQuery()
                    Cmd = Nothing
                    Cmd = New SqlClient.SqlCommand()
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3024169) + Header, StringTable.ReadString(2978874), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                End If
            Catch ex As Exception
                DictionaryAddIn.BypassTriggers = False
                Call DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(2976426), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            End Try

        End Sub

    End Class
End Namespace
