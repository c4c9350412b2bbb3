Imports System.Data.sqlClient
Imports Microsoft.Office.Interop
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Customer Paste"

#Region "Vendor Address"
    Public Shared Sub CO_VendorAddressPaste(ByVal e As Object, ByVal g As System.EventArgs)

        Dim VendId As String
        Dim vNDAddIdx As Integer
        Dim HeaderName As String
        Dim CellText As String
        Dim sqlTGP As New SqlCommand
        Dim SqlString As String
        Dim dTable As New DataTable
        Dim CellValue As String
        Dim RowIdx As Integer
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False

        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Paste Feature is Disabled", "Feature", 0, 10, 0, Color.Red, "")
        ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dTable) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("advTiVenAddressGP", "advTiVenAddressGP_Extended", 0, 1, 0) = 0 Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetVendorAddressTemplate()
            End If
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium GP : Version disabled.", "Feature", 0, 180, "", Nothing, "")
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium GP : Free trial version expired Purchase license.", "Feature", 0, 180, "", Nothing, "")
        Else
            ' Open Connection to SQL
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            If CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.IsChanged Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Your changes have been saved.  Please re-enter your changes after pasting the selected text.", "Paste into Windows", 0, 900, "", Nothing, "")
            Else


                Try


                    Dim VFields(35) As String
                    Dim VSize(35) As String
                    Dim VJustify(35) As Integer

                    VFields(0) = "MAXLEN"
                    VFields(1) = "MINLEN"
                    VFields(2) = "SEGMENTNUMBER"
                    VFields(3) = "ADRSCODE"
                    VFields(4) = "VENDORID"
                    VFields(5) = "NAME"
                    VFields(6) = "VENDNAME"
                    VFields(7) = "CURRNIDX"
                    VFields(8) = "PYMTRMID"
                    VFields(9) = "OPRTNLSTSCODE"
                    VFields(10) = "PRBTYVND"
                    VFields(11) = "SHIPMTHD"
                    VFields(12) = "MnthsBack"
                    VFields(13) = "HldBankReconcileRecs"
                    VFields(14) = "HIST"
                    VFields(15) = "PRCHSDATE"
                    VFields(16) = "LSTPRCHSDATE"
                    VFields(17) = "YTDPRCHSAMNT"
                    VFields(18) = "PMYTD"
                    VFields(19) = "VENDGRUP"
                    VFields(20) = "BUYER"
                    VFields(21) = "USER2"
                    VFields(22) = "VADDCDPR"
                    VFields(23) = "COMMENT1"
                    VFields(24) = "COMMENT2"
                    VFields(25) = "ADRSCODE"
                    VFields(26) = "LOCNCODE"
                    VFields(27) = "CNTCPRSN"
                    VFields(28) = "ADDRESS1"
                    VFields(29) = "ADDRESS2"
                    VFields(30) = "ADDRESS3"
                    VFields(31) = "CITY"
                    VFields(32) = "STATE"
                    VFields(33) = "ZIP"
                    VFields(34) = "COUNTRY"
                    VFields(35) = "PHONE1"

                    VSize(0) = "3"
                    VSize(1) = "3"
                    VSize(2) = "1"
                    VSize(3) = "10"
                    VSize(4) = "15"
                    VSize(5) = "30"
                    VSize(6) = "30"
                    VSize(7) = "3"
                    VSize(8) = "20"
                    VSize(9) = "20"
                    VSize(11) = "15"
                    VSize(10) = "14"
                    VSize(12) = "3"
                    VSize(13) = "3"
                    VSize(14) = "6"
                    VSize(15) = "6"
                    VSize(16) = "6"
                    VSize(17) = "6"
                    VSize(18) = "6"
                    VSize(19) = "10"
                    VSize(20) = "30"
                    VSize(21) = "30"
                    VSize(22) = "30"
                    VSize(23) = "100"
                    VSize(24) = "100"
                    VSize(25) = "10"
                    VSize(26) = "10"
                    VSize(27) = "30"
                    VSize(28) = "60"
                    VSize(29) = "60"
                    VSize(30) = "60"
                    VSize(31) = "35"
                    VSize(32) = "29"
                    VSize(33) = "10"
                    VSize(34) = "35"
                    VSize(35) = "25"

                    VJustify(0) = 6
                    VJustify(1) = 6
                    VJustify(2) = 6
                    VJustify(3) = 0
                    VJustify(4) = 0
                    VJustify(5) = 0
                    VJustify(6) = 0
                    VJustify(7) = 6
                    VJustify(8) = 0
                    VJustify(9) = 0
                    VJustify(10) = 6
                    VJustify(11) = 0
                    VJustify(12) = 6
                    VJustify(13) = 6
                    VJustify(14) = 6
                    VJustify(15) = 4
                    VJustify(16) = 4
                    VJustify(17) = 6
                    VJustify(18) = 6
                    VJustify(19) = 0
                    VJustify(20) = 0
                    VJustify(21) = 0
                    VJustify(22) = 0
                    VJustify(23) = 0
                    VJustify(24) = 0
                    VJustify(25) = 0
                    VJustify(26) = 0
                    VJustify(27) = 0
                    VJustify(28) = 0
                    VJustify(29) = 0
                    VJustify(30) = 0
                    VJustify(31) = 0
                    VJustify(32) = 0
                    VJustify(33) = 0
                    VJustify(34) = 0
                    VJustify(35) = 0


                    For vNDAddIdx = 0 To dTable.Columns.Count - 1

                        HeaderName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dTable.Rows(0).Item(vNDAddIdx).ToString)

                        If ("ADRSCODE|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "ADRSCODE"
                        ElseIf ("ADDRESS1|Street 1|Street Addr 1|Street Address1|Address 1|VADDCDPR|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|NAME|City|Zip|Country|BUYER|Phone 1|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "ADDRESS1"
                        ElseIf ("ADDRESS2|Street 2|Street Addr 2|Street Address2|Address 2|State|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|NAME|City|Zip|Country|BUYER|Phone 1|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "ADDRESS2"
                        ElseIf ("CITY|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|NAME|Zip|Country|BUYER|Phone 1|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "CITY"
                        ElseIf ("STATE|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|NAME|City|ZIP|Country|BUYER|Phone 1|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "STATE"
                        ElseIf ("ZIP|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|NAME|City|state|Country|BUYER|Phone 1|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "ZIP"
                        ElseIf ("COUNTRY|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|NAME|City|ZIP|state|BUYER|Phone 1|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "COUNTRY"
                        ElseIf ("BUYER|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|address1|City|ZIP|state|Phone 1|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|Street 1|Street Addr 1|Street Address1|Address 1|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "BUYER"
                        ElseIf ("Phone 1|Segment1|UDF21ST2|UDF22ND2|UDF23RD2|UDF24TH2|UDF25TH2|COMMENT1|COMMENT2|VendID|VENDNAM|VendName|ADRSCODE|address1|City|ZIP|state|BUYER|Phone 2|Fax Number|VENDGRUP|USER2|Segment2|Segment3|Segment4|Segment5|Segment6|Segment7|Segment8|Segment9|Segment10|Segment11|Segment12|Segment13|Segment14|Segment15|Segment16|Segment17|Segment18|Segment19|Segment20|Contact Person|LOCNCODE|SHIPMTHD|DEX_ROW_ID|Street 1|Street Addr 1|Street Address1|Address 1|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "PHONE1"
                        ElseIf ("USER2|Segment1|COMMENT1|COMMENT2|UDF23RD2|UDF24TH2|UDF25TH2|Segment22|Segment23|Segment24|Segment25|Segment26|Segment27|Segment28|Segment29|Segment30|VENDGRUP|VadCdPr|ADRSCODE|BUYER|NAME|Street 1|VendorID|VENDNAM|CUSTNMBR|CSTPONMB|ADRSCODE|ADDRESS1|ADDRESS2|ADDRESS3|CITY|STATE|ZIP|COUNTRY|CURNCYID|PYMTRMID|ORDDATE|DUEDATE|SLPRSNID|SHIPMTHD|TAXSCHID|SUBTOTAL|gTxAmount|DOCAMNT|CURTRXAM|DEX_ROW_I|CNTCPRSN|PHONE1|PHONE2|FAX|DEX_ROW_ID|").Contains(HeaderName) And HeaderName.Length > 0 Then
                            dTable.Columns(vNDAddIdx).ColumnName = "DOCAMNT"
                        End If
                    Next

                    If dTable.Columns.IndexOf("ADRSCODE") = -1 Or dTable.Columns.IndexOf("ADDRESS1") = -1 Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error : no address found.", "NOTHING TO PAST HERE", 0, 10, "", Nothing, "")
                    Else

                        For vNDAddIdx = 0 To VFields.Length - 1
                            If dTable.Columns.IndexOf(VFields(vNDAddIdx)) = -1 Then
                                dTable.Columns.Add(VFields(vNDAddIdx))
                            End If
                        Next

                        SqlString = ""

                        For RowIdx = 1 To dTable.Rows.Count - 1

                            For vNDAddIdx = 0 To VFields.Length - 1

                                If VFields(vNDAddIdx) = "SHIPMTHD" Then
                                    CellText = Replace(dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)).ToString.ToUpper.Trim, "CODE:", "")
                                    If CellText <> "&lt;BLANK&gt;" And CellText <> "" And CellText <> "<BLANK>" Then
                                        dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)) = CellText
                                    Else
                                        dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)) = ""
                                    End If
                                End If

                                If VFields(vNDAddIdx) = "ADRSCODE" Then
                                    CellText = Replace(dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)).ToString.ToUpper.Trim, "CODE:", "")
                                    If CellText <> "&lt;BLANK&gt;" And CellText <> "" And CellText <> "<BLANK>" Then
                                        dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)) = CellText
                                    Else
                                        dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)) = ""
                                    End If
                                End If

                                If (VFields(vNDAddIdx) = "UDF21ST2" Or VFields(vNDAddIdx) = "UDF22ND2" Or VFields(vNDAddIdx) = "UDF23RD2" Or VFields(vNDAddIdx) = "UDF24TH2") And IsDBNull(dTable.Rows(RowIdx).Item(VFields(vNDAddIdx))) = False Then
                                    dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)) = dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)).ToString.ToUpper.Trim
                                End If

                                CellValue = dTable.Rows(RowIdx).Item(VFields(vNDAddIdx)).ToString.Trim

                                If VFields(vNDAddIdx) = "DOCAMNT" Then
                                    If CellValue <> "" = True Then
                                        CellText = CellValue.Replace(vbTab, "").Replace(vbCrLf, "").ToUpper.Trim
                                        Select Case True
                                            Case CellText.Contains("US")
                                                CellValue = "UPS_2DAY"
                                            Case CellText.Contains("X")
                                                CellValue = "USPRPRTY"
                                            Case CellText.Contains("U")
                                                CellValue = "UPS_2DAY"
                                            Case CellText.Contains("P")
                                                CellValue = "0"
                                            Case CellText.Contains("1")
                                                CellValue = "UPS_3DSL"
                                            Case CellText.Contains("2")
                                                CellValue = "UPS_GNDC"
                                            Case CellText.Contains("3")
                                                CellValue = "UPS2DAYC"
                                            Case CellText.Contains("4")
                                                CellValue = "UPS2_DAYC"
                                            Case CellText.Contains("5")
                                                CellValue = "UPS3_KHR"
                                            Case CellText.Contains("6")
                                                CellValue = "UPSMDAY"
                                            Case CellText.Contains("7")
                                                CellValue = "UPS_S"
                                            Case CellText.Contains("8")
                                                CellValue = "UPSNDAY1"
                                            Case CellText.Contains("9")
                                                CellValue = "UPSNDAYP"
                                            Case CellText.Contains("10")
                                                CellValue = "UPSNDAYS"
                                            Case CellText.Contains("11")
                                                CellValue = "USPRMAIL"
                                            Case CellText.Contains("12")
                                                CellValue = "USPRPRTY"
                                            Case CellText.Contains("13")
                                                CellValue = "UPSNDAYS"
                                            Case CellText.Contains("14")
                                                CellValue = "UPSNDAYS"
                                            Case CellText.Contains("15")
                                                CellValue = "UPSSTD"
                                            Case CellText.Contains("16")
                                                CellValue = "UPSXPRSS"
                                            Case CellText.Contains("17")
                                                CellValue = "WILLCALL"
                                            Case CellText.Contains("18")
                                                CellValue = "WILLCALL"
                                            Case Else
                                                CellValue = "0"
                                        End Select
                                    End If
                                End If


                                Select Case True

                                    Case VFields(vNDAddIdx) = "DOCAMNT"
                                        SqlString = SqlString + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CellValue, "Amount", 0) + "|"
                                    Case VFields(vNDAddIdx) = "USER2"
                                        If CellValue <> "" = True Then
                                            SqlString = SqlString & vbCrLf & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(CellValue, vbTab) & vbCrLf & "|"
                                        Else
                                            SqlString = SqlString & vbTab & "|"
                                        End If
                                    Case VFields(vNDAddIdx) = "VENDGRUP"
                                        SqlString = SqlString & CO_advTitaniumGP_tgpFunctions.CO_PrepString(CellValue, VJustify(vNDAddIdx), vbTab) & "|"
                                    Case Else
                                        SqlString = SqlString & If(CellValue = "", vbTab, vbCrLf & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(CellValue, VJustify(vNDAddIdx), "") & vbCrLf) & "|"

                                End Select

                            Next

                        Next

                        SqlString = SqlString & "{ CALL dbo.advTiVenAddressGP_Ins @VendorID=dbo.advTiToString(@Str,0,0,15),@Address_Code=dbo.advTiToString(@Str,2,0,15),@Name=dbo.advTiToString(@Str,4,0,31),@Class_Code=dbo.advTiToString(@Str,5,1,11),@Last_Invoice_Amount=dbo.advTiToMoney(@Str,6,0),@Tax_id_Number=dbo.advTiToString(@Str,7,0,15),@Vendor_Type_to_40Tax_Form_Box=dbo.advTiToString(@Str,8,0,31),@Tax_Schedule_ID=dbo.advTiToString(@Str,9,1,15),@User_Def_Fld_1=dbo.advTiToString(@Str,11,0,15),@User_Def_Fld_2=dbo.advTiToString(@Str,12,0,31),@Payables_Account_Number=dbo.advTiToString(@Str,14,0,75),@Prepayment_Account=dbo.advTiToString(@Str,15,0,75),@Tax_Paid_Account_Number=dbo.advTiToString(@Str,16,0,75),@Address_1=dbo.advTiToString(@Str,17,0,31),@Address_2=dbo.advTiToString(@Str,18,0,31),@Unit_Number=37,@SBD=81,@DIR=95,@Segment_5=109,@Segment_6=123,@Segment_7=137,@Segment_8=151,@Segment_9=165,@Segment_10=179,@Segment_11=193,@Segment_12=207,@Segment_13=221,@Segment_14=235,@Segment_15=249,@Segment_16=263,@Segment_17=277,@Segment_18=291,@Segment_19=305,@Segment_20=319,@Vendor_Classification_1=dbo.advTiToString(@Str,19,0,31),@Vendor_Classification_2=dbo.advTiToString(@Str,20,0,31),@Vendor_Classification_3=dbo.advTiToString(@Str,21,0,31),@Tax_Exemption_1=dbo.advTiToString(@Str,22,0,41),@Tax_Exemption_2=dbo.advTiToString(@Str,23,0,41),@Payment_Priority=dbo.advTiToLong(@Str,24),@EFTInstructionCode=dbo.advTiToString(@Str,25,0,7),@ACHTransferTypeCode=dbo.advTiToString(@Str,26,0,7),@ACHSEC_Code=dbo.advTiToString(@Str,27,0,7),@Tax_Exemption_Number_1=dbo.advTiToString(@Str,28,0,21),@Tax_Exemption_Number_2=dbo.advTiToString(@Str,29,0,21),@Shipping_Method_Code=dbo.advTiToString(@Str,30,0,7),@Electronic_Mail_Address=dbo.advTiToString(@Str,31,0,75),@Electronic_Mail_Address_CC=dbo.advTiToString(@Str,32,0,75),@X1099_Eligible=dbo.advTiToShort(@Str,34),@X1099_Type=dbo.advTiToString(@Str,35,0,1),@X1099C_Code=dbo.advTiToString(@Str,36,0,3),@Location_Code=dbo.advTiToString(@Str,38,0,15),@Place_Tax_Pay_On_PO=dbo.advTiToShort(@Str,39),@Contact=dbo.advTiToString(@Str,40,0,61),@Hold=dbo.advTiToBool(@Str,43),@Purchases_By_Site=dbo.advTiToBool(@Str,44),@User_Def_Fld_3=dbo.advTiToString(@Str,41,1,30),@Currency_ID=dbo.advTiToString(@Str,13,1,1),@Print_PO=dbo.advTiToLong(@Str,45),@SysDate=getdate(),@RevDate=getdate(),@RevChangeDate=getdate(),@MnthsBack=dbo.advTiToInteger(@Str,46),@HldBankReconcileRecs=dbo.advTiToInteger(@Str,47),@Payment_Term_ID=dbo.advTiToString(@Str,8,2,15),@Balance=0,@Purchases_Last_Year=0,@DocAmnt=dbo.advTiToMoney(@Str,48,0),@CURTRXAM=dbo.advTiToMoney(@Str,49,0),@DEX_ROW_I=dbo.advTiToLong(@Str,50),@ContactPerson=dbo.advTiToString(@Str,40,2,60),@User_Def_Fld_4=dbo.advTiToString(@Str,42,0,30),@Shipping_Method=dbo.advTiToLong(@Str,30,1),@BackDate=getdate(),@BackChangeDate=getdate(),@Apps_Payables_User_ID='',@Recommend_Vendor=0,@Auto_Apply_Receipts_and_Invoices=1,@Duplicate_Check_Number=1,@PHONE1=dbo.advTiToString(@Str,35,0,25),@PHONE2=dbo.advTiToString(@Str,51,0,25),@PHONE3=dbo.advTiToString(@Str,52,0,25),@FAX=dbo.advTiToString(@Str,53,0,25),@CCode=0,@HoldPayments=0,@Print_1099=dbo.advTiToBool(@Str,54),@DEX_ROW_TS=getdate(),@DEX_ROW_ID=dbo.advTiToInteger(@Str,55) }"

                        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
                        sqlTGP.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        sqlTGP.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                        sqlTGP.CommandType = CommandType.Text

                        'Clear Memory
                        sqlTGP.CommandText = "DBCC FREEPROCCACHE"
                        Dim i3s As Integer = sqlTGP.ExecuteNonQuery
                        'Clear Connection Cache
                        sqlTGP.CommandText = "DBCC FREESESSIONCACHE"
                        Dim i3b As Integer = sqlTGP.ExecuteNonQuery

                        Dim CallStart As Integer = SqlString.LastIndexOf("{ CALL ")
                        sqlTGP.CommandText = SqlString.Substring(CallStart)
                        sqlTGP.Parameters.Add("@Str", SqlDbType.Text, 1073741823)
                        sqlTGP.Parameters("@Str").Value = SqlString.Substring(0, CallStart)
                        sqlTGP.Parameters("@Str").Direction = ParameterDirection.InputOutput
                        sqlTGP.ExecuteNonQuery()

                        VendId = sqlTGP.Parameters("@Str").Value.ToString

                        sqlTGP.CommandText = "DBCC FREEPROCCACHE"
                        Dim i3q As Integer = sqlTGP.ExecuteNonQuery
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Added : " & VendId.Trim, "CUSTOMER PASTE", 0, 10, "", Color.LimeGreen, "")
                        'Clear Clipboard
                        Clipboard.Clear()

                    End If

                Catch ex As Exception
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "ERROR OCCURRED", 0, 10, "", Color.Red, "")
                End Try

            End If

        End If

    End Sub

#End Region

#End Region


End Class
End Namespace
