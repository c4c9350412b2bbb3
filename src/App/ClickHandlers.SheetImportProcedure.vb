Imports System.Data.SqlClient
Imports System.Threading

Namespace App
    Partial Friend Class ClickHandlers
        Public Shared Sub ImportSheet(ByVal pTableName As String, ByVal pImportedFileName As String)
            Dim oCmd As New SqlCommand
            Dim dt As New DataTable
            LookupHandlers.PasteClipboardIntoTable(dt)
            If dt.Rows.Count > 0 Then
                For Each dc As DataColumn In dt.Columns
                    dc.ColumnName = Replace(dt.Rows(0).Item(dc.Ordinal).ToString.TrimEnd, StringTable.ReadString(13808), "")
                Next
                dt.Rows(0).Delete()
            End If

            DictionaryAddIn.EnsureConnected(False)
            Dim sFields As String = ""
            Dim sAllValues As String
            Dim iRetCol As Integer
            Dim sCMD As String = ""
            Dim sFieldsDel As String
            sFields = StringTable.ReadString(3710826)
            sFieldsDel = StringTable.ReadString(3710883)
            For Each dc As DataColumn In dt.Columns
                sFields += StringTable.ReadString(113198) & dc.ColumnName.ToString.Trim & StringTable.ReadString(3710938)
                sFieldsDel += StringTable.ReadString(113198) & dc.ColumnName.ToString.Trim & StringTable.ReadString(3710973)
            Next
            sFields = sFields.Substring(0, Len(sFields) - 1) & StringTable.ReadString(3710978)
            sFieldsDel = sFieldsDel.Substring(0, Len(sFieldsDel) - 1)
            sFieldsDel = sFieldsDel + StringTable.ReadString(826814)

            For Each dr As DataRow In dt.Rows
                sAllValues = ""
                For Each dc As DataColumn In dt.Columns
                    sAllValues = sAllValues & StringTable.ReadString(18808) & dr(dc.Ordinal).ToString.Trim.Replace("'", "''") & StringTable.ReadString(794799)
                Next
                sAllValues = sAllValues.Substring(0, Len(sAllValues) - 1)
                sCMD += sFieldsDel & sAllValues & StringTable.ReadString(89048)
            Next
            Try
                With oCmd
                    .Connection = DictionaryAddIn.Connection
                    .CommandType = CommandType.Text
                    .CommandText = StringTable.ReadString(3711057)
                    iRetCol = .ExecuteNonQuery()
                    sCMD = sFields & sCMD & StringTable.ReadString(3711213) & EscapeSqlText(pTableName) & StringTable.ReadString(3712367) & EscapeSqlText(pImportedFileName) & StringTable.ReadString(3712497)
                    .CommandText = sCMD
                    iRetCol = .ExecuteNonQuery()

                    .CommandText = StringTable.ReadString(3711057)
                    .ExecuteNonQuery()
                End With
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3717865), StringTable.ReadString(3717934), 0, 0, "", Color.Green, StringTable.ReadString(12546))
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3717981) & ex.Message, StringTable.ReadString(3717934), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            End Try

        End Sub

        Public Shared Function BuildFieldList(ByVal dt As DataTable, ByVal Arr() As String) As String
            Dim Query As String
            Dim MultipleKeyDuplicateQuery As String = ""

            For iKeyFldCnt As Integer = 0 To dt.Columns.Count - 1
                If (Array.Find(Arr, Function(sName As String) sName = dt.Columns(iKeyFldCnt).ColumnName) = "" And dt.Rows(0).Item(iKeyFldCnt).ToString.ToUpper.Trim <> "") Then
                    MultipleKeyDuplicateQuery = MultipleKeyDuplicateQuery + StringTable.ReadString(3718048) + (iKeyFldCnt + 1).ToString + StringTable.ReadString(863607) + IIf(dt.Rows(0).Item(iKeyFldCnt).ToString.ToUpper.Trim = "", StringTable.ReadString(3718067), dt.Rows(0).Item(iKeyFldCnt).ToString.ToUpper.Trim) + StringTable.ReadString(87886)
                End If
            Next
            If MultipleKeyDuplicateQuery.Trim <> "" Then
                MultipleKeyDuplicateQuery = StringTable.ReadString(3718106) & MultipleKeyDuplicateQuery & StringTable.ReadString(3718187)
            End If

            Query = MultipleKeyDuplicateQuery

            BuildFieldList = Query
        End Function

        Friend Shared Sub HandleInfoMessage(ByVal sender As Object, ByVal e As SqlInfoMessageEventArgs)
            DictionaryAddIn.StatusMessage = e.Message.ToString & StringTable.ReadString(16995)
            Application.DoEvents()
        End Sub

        Public Shared Sub StartMainForm()
            Try
                Dim thTR As New Thread(Sub()
                                           Using frmWait As New WaitSplash
                                               frmWait.Title = StringTable.ReadString(4394415)
                                               Application.Run(frmWait)
                                           End Using
                                       End Sub)
                thTR.Start()
            Catch ex As Exception

            End Try

        End Sub

        Public Shared Function RunProcedure(ByVal sTable As String, ByVal sImportedFileName As String) As Boolean
            Dim iResult As Integer
            Dim iRetCol As Integer
            Dim sCommand As String
            Dim sKeyFld As String
            Dim oCmdKeyCol As New SqlCommand
            Dim oCmdKeyVal As New SqlCommand
            Dim Rs As SqlDataReader = Nothing
            Dim sItemDescValue As String = ""
            Dim sInventoryItemValue As String = ""
            Dim sValuationValue As String = ""
            Dim sKeyVal As String = ""
            Dim sKeyFieldValues As String = ""
            Dim bIsKeyCol_INVIIDX As Boolean = False
            Dim bIsKeyCol_ITEMDESC As Boolean = False
            Dim bIsKeyCol_VCTNMTHD As Boolean = False
            Dim bAddFileNameParam As Boolean = False
            RunProcedure = True
            Try
                If DictionaryAddIn.IsEnabled Then
                    Dim sToValidate As String = StringTable.ReadString(110813)
                    Dim sValidateArg As String = sTable.Trim & StringTable.ReadString(3718276)

                    If LookupHandlers.LookupValue2(sToValidate, sValidateArg, "", "", False, False) = StringTable.ReadString(39355) Then
                        sCommand = StringTable.ReadString(110924) & sTable.Trim & StringTable.ReadString(3718289)
                        oCmdKeyCol.Connection = DictionaryAddIn.Connection
                        oCmdKeyCol.CommandType = CommandType.Text
                        oCmdKeyCol.CommandText = sCommand.ToString
                        Rs = oCmdKeyCol.ExecuteReader
                        If Rs.Read Then
                            sKeyFld = Rs.Item(StringTable.ReadString(112348)).ToString
                            Rs.Close()
                            sCommand = sImportedFileName
                            oCmdKeyCol.Connection = DictionaryAddIn.Connection
                            oCmdKeyCol.CommandType = CommandType.Text
                            oCmdKeyCol.CommandText = sCommand.ToString
                            iRetCol = oCmdKeyCol.ExecuteNonQuery
                            sCommand = StringTable.ReadString(112365) & sKeyFld & StringTable.ReadString(112971)
                            oCmdKeyCol.Connection = DictionaryAddIn.Connection
                            oCmdKeyCol.CommandText = sCommand
                            oCmdKeyCol.CommandType = CommandType.Text
                            Rs = oCmdKeyCol.ExecuteReader
                            If Rs.HasRows Then
                                oCmdKeyVal.Connection = DictionaryAddIn.Connection
                                oCmdKeyVal.CommandType = CommandType.StoredProcedure
                                oCmdKeyVal.CommandText = sKeyFld
                                RunProcedure = False
                                While Rs.Read
                                    If Rs.Item(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113114)) Then
                                        bIsKeyCol_INVIIDX = True
                                    End If
                                    If Rs.Item(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113139)) Then
                                        bIsKeyCol_ITEMDESC = True
                                    End If
                                    If Rs.Item(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113172)) Then
                                        bIsKeyCol_VCTNMTHD = True
                                    End If
                                End While
                                Rs.Close()
                                If bIsKeyCol_INVIIDX = True Then
                                    oCmdKeyVal.Parameters.Add(StringTable.ReadString(113114), SqlDbType.Int).Direction = ParameterDirection.Output
                                End If
                                If bIsKeyCol_ITEMDESC = True Then
                                    oCmdKeyVal.Parameters.Add(StringTable.ReadString(113139), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output
                                End If
                                If bIsKeyCol_VCTNMTHD = True Then
                                    oCmdKeyVal.Parameters.Add(StringTable.ReadString(113172), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output
                                End If
                                If bAddFileNameParam = True Then
                                    oCmdKeyVal.Parameters.AddWithValue(StringTable.ReadString(3718352), sImportedFileName).Direction = ParameterDirection.Input
                                End If
                                sInventoryItemValue = oCmdKeyVal.ExecuteNonQuery
                                sItemDescValue = ""
                                If bIsKeyCol_ITEMDESC = True Then
                                    If Not IsDBNull(oCmdKeyVal.Parameters(StringTable.ReadString(113139)).Value) Then
                                        sItemDescValue = oCmdKeyVal.Parameters(StringTable.ReadString(113139)).Value.ToString.Trim
                                    End If
                                End If
                                If sItemDescValue Is Nothing Then sItemDescValue = ""
                                If bIsKeyCol_INVIIDX = True Then
                                    If Not IsDBNull(oCmdKeyVal.Parameters(StringTable.ReadString(113114)).Value) Then
                                        sInventoryItemValue = CInt(oCmdKeyVal.Parameters(StringTable.ReadString(113114)).Value)
                                    Else
                                        sInventoryItemValue = CInt(0)
                                    End If
                                Else
                                    sInventoryItemValue = CInt(0)
                                End If
                                If bIsKeyCol_VCTNMTHD = True Then
                                    If Not IsDBNull(oCmdKeyVal.Parameters(StringTable.ReadString(113172)).Value) Then
                                        sValuationValue = oCmdKeyVal.Parameters(StringTable.ReadString(113172)).Value.ToString.Trim
                                    End If
                                End If
                                If sInventoryItemValue <> 0 Or sItemDescValue <> "" Then
                                    sValidateArg = StringTable.ReadString(113341)
                                    Dim sReturnedID As String = LookupHandlers.LookupValue2(sValidateArg, sTable, "", "", False, False)
                                    If sReturnedID.Trim <> "" Then
                                        sReturnedID = LookupHandlers.DecodeValue(sReturnedID)
                                        If sReturnedID.Length > 11 Then
                                            sReturnedID = sReturnedID.Substring(11)
                                        End If
                                    End If
                                    If sInventoryItemValue <> 0 Or sValuationValue.Trim <> "" Then
                                        If sInventoryItemValue = 0 Then
                                            iResult = DictionaryAddIn.PromptLogin(sValuationValue.Trim & StringTable.ReadString(16995), StringTable.ReadString(113370), "", 0, 48, "", Color.Green, StringTable.ReadString(12546), sKeyFld, "", "")
                                        ElseIf sInventoryItemValue > 0 And sInventoryItemValue <= 2000 Then
                                            iResult = DictionaryAddIn.PromptLogin(StringTable.ReadString(113397) & sInventoryItemValue.ToString.Trim & StringTable.ReadString(113414) & sItemDescValue.Trim & StringTable.ReadString(108849) & sValuationValue.Trim, StringTable.ReadString(111671), "", 4, 16, "", Color.Gold, StringTable.ReadString(12546), sKeyFld, StringTable.ReadString(113421), sKeyFieldValues)
                                            sValuationValue = ""
                                            If iResult = DialogResult.Yes Then
                                                RunProcedure = True
                                                sInventoryItemValue = CInt(0)
                                            Else
                                                RunProcedure = False
                                            End If
                                        ElseIf sInventoryItemValue > 2000 And sInventoryItemValue <= 5000 Then
                                            iResult = DictionaryAddIn.PromptLogin(StringTable.ReadString(113397) & sInventoryItemValue.ToString.Trim & StringTable.ReadString(113414) & sItemDescValue.Trim & StringTable.ReadString(108849) & sValuationValue.Trim, StringTable.ReadString(111671), sReturnedID.Trim, CInt(IIf(sReturnedID.Trim = "", MessageBoxButtons.OK, MessageBoxButtons.RetryCancel)), 16, "", Color.Gold, StringTable.ReadString(12546), sKeyFld, IIf(sReturnedID.ToString.Trim = "", "", StringTable.ReadString(113492)).ToString, sKeyFieldValues)
                                            sValuationValue = ""
                                            If iResult = 4 Then
                                                RunProcedure = True
                                                sInventoryItemValue = CInt(0)
                                            Else
                                                RunProcedure = False
                                            End If
                                        ElseIf sInventoryItemValue > 5000 Then
                                            iResult = DictionaryAddIn.PromptLogin(StringTable.ReadString(113397) & sInventoryItemValue.ToString.Trim & StringTable.ReadString(113414) & sItemDescValue.Trim & StringTable.ReadString(108849) & sValuationValue.Trim, StringTable.ReadString(111671), "", 0, 48, "", Color.Red, StringTable.ReadString(12546), sKeyFld, StringTable.ReadString(113595), sKeyFieldValues)
                                        Else
                                            iResult = DictionaryAddIn.PromptLogin(StringTable.ReadString(113397) & sInventoryItemValue.ToString.Trim & StringTable.ReadString(113414) & sItemDescValue.Trim & StringTable.ReadString(108849) & sValuationValue.Trim, StringTable.ReadString(113370), "", 0, 48, "", Color.Red, StringTable.ReadString(12546), sKeyFld, StringTable.ReadString(113595), sKeyFieldValues)
                                        End If
                                        If sInventoryItemValue <> 0 Then
                                            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(113642) & sTable & StringTable.ReadString(3718381), StringTable.ReadString(111671), StringTable.ReadString(113655) & sKeyFld & StringTable.ReadString(16995) & sKeyFieldValues, sKeyVal)
                                        End If
                                    End If
                                    If iResult = DialogResult.Yes Then
                                        RunProcedure = True
                                        sInventoryItemValue = CInt(0)
                                    Else
                                        RunProcedure = False
                                    End If
                                End If
                                If sInventoryItemValue = 0 Then
                                    RunProcedure = True
                                Else
                                    RunProcedure = False
                                End If
                                bIsKeyCol_INVIIDX = False
                                bIsKeyCol_ITEMDESC = False
                                bIsKeyCol_VCTNMTHD = False
                                sInventoryItemValue = CInt(0)
                                sItemDescValue = ""
                                sValuationValue = ""
                            End If
                        Else
                            Rs.Close()
                        End If
                    End If
                End If

            Catch ex As Exception
                RunProcedure = False
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3718394) & ex.Message, StringTable.ReadString(3718431), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            Finally
                If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
            End Try

        End Function

    End Class
End Namespace
