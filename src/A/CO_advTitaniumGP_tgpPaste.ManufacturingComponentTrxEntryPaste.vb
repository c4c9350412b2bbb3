Imports Dynamics
Imports System.Data.SqlClient
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports A.CO_advTitaniumGP_tgpPasteTemplates
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Mfg Component Trx Entry"
    Public Shared Sub CO_ManufacturingComponentTrxEntryPaste(ByVal e As System.Object, ByVal g As System.EventArgs)

        Dim Com1 As New SqlClient.SqlCommand
        Dim MyDataSet1 As New DataSet
        Dim dtClipboard As New DataTable
        Dim DtPrn As New DataTable
        Dim DtLn As New DataTable
        If CO_EnabledCopyPaste = True And CO_rFeatureCopyPaste = True Then
            CO_advMessage(CO_sTitaniumGP & vbCrLf & CO_tSORD00038, CO_sTOTEdition, CO_OKButtonNumber0, CO_NoButtonNumber2)

        ElseIf Not CO_Clipboard2DataTable(dtClipboard) Then
            If CO_advTemplate("This paste function requires a specific set of fields. Please add the Manufacturing Component Transaction Entry Document Number field and add whichever other fields you want, then save it as " & CO_sWNManufacturingComponent, "Right-Click menu for Template:  " & CO_sWNManufacturingComponent & "", CO_OKButtonNumber0, CO_BackButtonNumber1, CO_CancelButtonNumber5) Then
                CO_GetStockCountEntryTemplate()
            End If
        ElseIf CO_DisabledTitaniumGP = True Then
            CO_advMessage(CO_sTOTEdition, CO_tSORD00289, CO_OKButtonNumber0)

        ElseIf CO_FreeVersion = True Then
            Dim continu As Boolean = CO_advMessage(CO_tBEAR00079, CO_tSORD00289, CO_OKButtonNumber0)
        Else

            Dim strDoc As String
            ''Paste Begin 

            strDoc = CO_tnManufacturingComponentWindow.PickNumber.Value.ToString

            If CO_tnManufacturingComponentWindow.PickNumber.Value.ToString.Trim = "" Then
                Dim bBlank As Boolean = CO_advMessage(CO_tnManufacturingComponent & " number is blank. Please exit this window and open the " & CO_tnManufacturingComponent & " Window where you can save a new " & CO_tnManufacturingComponent & " number. Then paste the data.", "Right-Click menu for Template:  " & CO_sWNManufacturingComponent & "", CO_OKButtonNumber0)
            Else

                Dim aFields As String()
                ReDim aFields(6)
                Dim aTypes As String()
                ReDim aTypes(6)

                Dim aLengths As Integer()
                ReDim aLengths(6)

                aFields(0) = CO_tnManufacturingComponent & ".DOCNUMBR"
                aFields(1) = CO_tItemPaste
                aFields(2) = CO_tLodExpn
                aFields(3) = CO_tLocnCode
                aFields(4) = CO_tLotQUAN
                aFields(5) = CO_SERLNMBR
                aFields(6) = CO_tQuantity

                aTypes(0) = "Decimal"
                aTypes(1) = "String"
                aTypes(2) = "Decimal"
                aTypes(3) = "String"
                aTypes(4) = "String"
                aTypes(5) = "String"
                aTypes(6) = "String"

                aLengths(0) = 17
                aLengths(1) = 15
                aLengths(2) = 25
                aLengths(3) = 57
                aLengths(4) = 40
                aLengths(5) = 40
                aLengths(6) = 4

                For j = 0 To dtClipboard.Columns.Count - 1
                    Dim HeaderName As String = CO_FixColumnName(dtClipboard.Rows(0)(j).ToString)

                    If CO_tFirstSerialLotFields.Contains(HeaderName) And HeaderName.Length > 4 Then
                        dtClipboard.Columns(j).ColumnName = CO_tItemPaste

                    ElseIf CO_tAditionalSerialLotFields.Contains(HeaderName) And HeaderName.Length > 4 Then
                        'serial lot expiration date
                        dtClipboard.Columns(j).ColumnName = CO_tLodExpn

                    ElseIf CO_tStockLocationFields.Contains(HeaderName) And HeaderName.Length > 4 Then
                        dtClipboard.Columns(j).ColumnName = CO_tLocnCode

                    ElseIf CO_tQuantityFields.Contains(HeaderName) And HeaderName.Length > 4 Then
                        dtClipboard.Columns(j).ColumnName = CO_tLotQUAN

                    ElseIf CO_tFirstSerialLotFieldsItems.Contains(HeaderName) And HeaderName.Length > 4 Then
                        dtClipboard.Columns(j).ColumnName = CO_SERLNMBR

                    ElseIf CO_tQtyPasteFields.Contains(HeaderName) And HeaderName.Length > 4 Then
                        'qty
                        dtClipboard.Columns(j).ColumnName = CO_tQuantity

                    End If

                Next

                If dtClipboard.Columns.IndexOf(CO_tItemPaste) = -1 Then
                    Dim bMissing As Boolean = CO_advMessage("Required ITEM column is missing from the pasted data.", "Right-Click menu for Template:  " & CO_sWNManufacturingComponent & "")
                Else
                    Dim sPrpLst As String = ""
                    sPrpLst = CO_UnmatchedColumns(dtClipboard, aFields)
                    If sPrpLst <> "" Then
                        Dim sDefLot As Short
                        sDefLot = CO_advInput(sPrpLst, "Pasting " & CO_sWNManufacturingComponent)

                        If sDefLot = 5 Then
                            Exit Sub
                        End If
                    End If

                    Dim i As Integer
                    For i = 0 To aFields.Length - 1
                        If dtClipboard.Columns.IndexOf(aFields(i)) = -1 Then
                            dtClipboard.Columns.Add(aFields(i))

                        End If
                    Next


                    Try
                        Dim sFM As String = ""
                        For j = 0 To dtClipboard.Rows.Count - 1
                            For i = 0 To aFields.Length - 1

                                If aTypes(i) = "Decimal" Then
                                    sFM = CO_PrepAmount(dtClipboard.Rows(j)(aFields(i)).ToString.Trim, CO_CurrDecimalSeparator)

                                ElseIf aTypes(i) = CO_Date Then

                                    If dtClipboard.Rows(j)(aFields(i)).ToString.Trim <> "" Then
                                        sFM = CO_Text & CO_PrepDate(dtClipboard.Rows(j)(aFields(i)).ToString.Trim, CO_DefaultDate) & CO_Text
                                    Else
                                        sFM = ""

                                    End If
                                Else
                                    sFM = dtClipboard.Rows(j)(aFields(i)).ToString.Trim
                                End If

                            Next i

                        Next j
                        Dim sSQL As String = "SELECT *" + " FROM IV004003 WHERE DOCNUMBR = @DOCNUMBR"

                        CO_sConnOpen(True)
                        Com1.Connection = CO_sConn

                        Com1.CommandText = sSQL
                        Com1.Parameters.AddWithValue("@DOCNUMBR", CO_tnManufacturingComponentWindow.PickNumber.Value.ToString.Trim)
                        Dim dr As SqlDataReader = Com1.ExecuteReader()

                        Dim Dt2 As New DataTable

                        DtPrn.Load(dr)
                        Dim Entr As Object
                        Dim Line As Object
                        Dim DocLine As Object
                        For Each Entr In DtPrn.Rows
                            For Each Line In dtClipboard.Rows
                                If Entr(CO_tItemPaste).ToString.ToUpper.Trim = Line(CO_tItemPaste).ToString.ToUpper.Trim Then
                                    Entr("DEX_ROW_ID") = Line("DEX_ROW_ID")
                                    If IsDBNull(Line("NAMEWASTED")) = False Then
                                        Entr("NAMEWASTED") = Line("NAMEWASTED")
                                    End If
                                    If IsDBNull(Line("NAMESUBSDUCED")) = False Then
                                        Entr("NAMESUBSDUCED") = Line("NAMESUBSDUCED")
                                    End If
                                End If

                            Next
                        Next
                        sSQL = ""
                        sSQL = sSQL & "INSERT INTO " & CO_tnManufacturingComponent & "("
                        sSQL = sSQL & "DOCNUMBR,"
                        sSQL = sSQL & ""
                        Dim iRCount As Integer = 1

                        For Each DocLine In DtPrn.Rows

                            sSQL = sSQL & "" & iRCount.ToString & ","""

                            If DocLine("DOCNUMBR").ToString.Trim <> "" Then
                                sSQL = sSQL & "" & iRCount.ToString & ",""" & DocLine("DOCNUMBR") & """})"
                            End If

                            sSQL = sSQL & "" & iRCount.ToString & ","""

                            If DocLine("DEX_ROW_ID") <> 0 Then
                                Dim mdata As String = FormatNumber(DocLine("DEX_ROW_ID") * 10 ^ DocLine("UOFM_WASTED_RATIO"), 0, 0).ToString
                                sSQL = sSQL & "" & iRCount.ToString & ",""" & mdata & """})"

                            End If

                            sSQL = sSQL & "" & iRCount.ToString & ","""
                            sSQL = sSQL & "" & iRCount.ToString & ","""
                            sSQL = sSQL & "" & iRCount.ToString & ","""

                            If DocLine("NAMEWASTED") <> CDate(CO_DefaultDate) Then
                                Dim dDDEFAULT As Date = CDate(DocLine("NAMEWASTED"))
                                sSQL = sSQL & "" & iRCount.ToString & ",""" & dDDEFAULT.ToString(CO_DateFormat) & """})"

                            End If

                            sSQL = sSQL & "" & iRCount.ToString & ","""

                            If DocLine("NAMESUBSDUCED") <> CDate(CO_DefaultDate) Then
                                Dim dDDEFAULT As Date = CDate(DocLine("NAMESUBSDUCED"))
                                sSQL = sSQL & "" & iRCount.ToString & ",""" & dDDEFAULT.ToString(CO_DateFormat) & """})"

                            End If

                            If DocLine("ITEM_COMP_NO").ToString.Trim <> "" Or DocLine("PICKNUMBER").ToString.Trim <> "" Then
                                sSQL = sSQL & ""
                                sSQL = sSQL & ""
                                sSQL = sSQL & ""
                            End If

                            If DocLine("ITEM_COMP_NO").ToString.Trim <> "" Then

                                Dim sARRAYSEGMENT() As String
                                sARRAYSEGMENT = DocLine("ITEM_COMP_NO").ToString.Trim.Split(CO_cSegDelimiter)

                                For k = 1 To CO_aNumSegments
                                    sSQL = sSQL & "" & k.ToString.Trim & ")})"
                                    sSQL = sSQL & "" & k.ToString.Trim & ", """ & If(k <= sARRAYSEGMENT.Length, sARRAYSEGMENT(k - 1).Trim, "") & """})"

                                Next

                            End If

                            If DocLine("PICKNUMBER").ToString.Trim <> "" Then

                                Dim sARRAYSEGMENT() As String
                                sARRAYSEGMENT = DocLine("PICKNUMBER").ToString.Trim.Split(CO_cSegDelimiter)

                                For k = 1 To CO_aNumSegments
                                    sSQL = sSQL & "" & k.ToString.Trim & ")})"
                                    sSQL = sSQL & "" & k.ToString.Trim & ", """ & If(k <= sARRAYSEGMENT.Length, sARRAYSEGMENT(k - 1).Trim, "") & """})"

                                Next

                            End If

                            If DocLine("ITEM_COMP_NO").ToString.Trim <> "" Or DocLine("PICKNUMBER").ToString.Trim <> "" Then
                                sSQL = sSQL & ""
                                sSQL = sSQL & ""
                                sSQL = sSQL & vbCrLf
                                sSQL = sSQL & ""
                            End If

                            sSQL = sSQL & ""
                            sSQL = sSQL & ""
                            iRCount = iRCount + 1
                        Next
                        sSQL = sSQL & vbCrLf
                        If CO_DebugEnabled = True Then
                            CO_advMessage(sSQL, "SQL String No CanPaste Items", CO_OKButtonNumber0, CO_CancelButtonNumber5)
                        Else

                            CO_RunMacroFile(sSQL)
                            Clipboard.Clear()

                        End If

                        ''Paste End

                    Catch ex As Exception
                        Dim bError As Boolean = CO_advMessage(CO_sError & ex.Message, CO_tBEAR00078, CO_OKButtonNumber0, CO_CancelButtonNumber5)

                    End Try

                End If

            End If
        End If

    End Sub
#End Region

End Class
End Namespace
