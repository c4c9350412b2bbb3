Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_InvBinToBinTransferPaste(ByVal e As Object, ByVal g As System.EventArgs)

        Dim oCommand As New SqlClient.SqlCommand
        Dim oDT As New DataTable
        Dim ColNames() As String
        Dim ColIdx() As Integer
        Dim ColType() As String
        '
        If (CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = True) And (CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True) Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("VelveTia Titanium for Dynamics GP", "Discontinued Functionality", 0, 0, 1, Color.Red, "CO_TitaniumGP_Paste")
        Else
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(oDT) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("Inventory Bin To Bin Transfer Paste", "Quantity, Item Number, To Fifo Date, To Site and From Site are mandatory columns.", 0, 0, 0) = 1 Then
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetInvBinToBinTransferTemplate()
                End If
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Function /Paste/Inventory Bin to Bin Transfers Paste is disabled!", "Ask your Business Partner to enable this function.", 0, 0, "", Nothing, "CO_TitaniumGP_Paste")
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                If CO_advTitaniumGP_TitaniumGP.CO_advMessage("Function /Paste/Inventory Bin to Bin Transfers Paste is available only for registred users", "Ask your Business Partner to enable this function.", 0, 0, "", Nothing, "CO_TitaniumGP_Paste") Then
                End If
            Else
                Dim I As Integer
                Dim K As Integer
                Dim nfields As Integer = 0
                Dim ColName As String
                Dim val As String
                Dim fld As String
                Dim Incr As Integer
                Dim Msg As String
                '
                For K = 0 To oDT.Columns.Count - 1
                    If "".Contains(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(oDT.Rows(0).Item(K).ToString)) And oDT.Rows(0).Item(K).ToString.Trim.Length > 0 Then
                        nfields = 1
                    End If
                Next K
                '
                ReDim ColNames(21)
                ReDim ColIdx(21)
                ReDim ColType(21)
                ColNames(0) = "Item Number"
                ColNames(1) = "Item Description"
                ColNames(2) = "Transfer Number"
                ColNames(3) = "Quantity"
                ColNames(4) = "From Site"
                ColNames(5) = "To Site"
                ColNames(6) = "Reason Code"
                ColNames(7) = "Comment 1"
                ColNames(8) = "Comment 2"
                ColNames(9) = "To Create"
                ColNames(10) = "From Bin"
                ColNames(11) = "From Serial Number"
                ColNames(12) = "From Lot Number"
                ColNames(13) = "From Expiration Date"
                ColNames(14) = "From Fifo Date"
                ColNames(15) = "To Bin"
                ColNames(16) = "To Serial Number"
                ColNames(17) = "To Expiration Date"
                ColNames(18) = "To Fifo Date"
                ColNames(19) = ""
                ColNames(20) = ""
                ColNames(21) = ""
                '
                ColType(0) = "System.String"
                ColType(1) = ""
                ColType(2) = "System.String"
                ColType(3) = "System.String"
                ColType(4) = "System.String"
                ColType(5) = ""
                ColType(6) = "System.String"
                ColType(7) = "System.String"
                ColType(8) = ""
                ColType(9) = "System.String"
                ColType(10) = ""
                ColType(11) = ""
                ColType(12) = ""
                ColType(13) = "System.String"
                ColType(14) = ""
                ColType(15) = ""
                ColType(16) = "System.String"
                ColType(17) = "System.String"
                ColType(18) = "System.String"
                ColType(19) = "System.String"
                ColType(20) = "System.String"
                ColType(21) = "System.String"
                '
                ColIdx(0) = 0
                ColIdx(1) = 0
                ColIdx(2) = 0
                ColIdx(3) = 0
                ColIdx(4) = 0
                ColIdx(5) = 0
                ColIdx(6) = 0
                ColIdx(7) = 0
                ColIdx(8) = 0
                ColIdx(9) = 0
                ColIdx(10) = 0
                ColIdx(11) = 0
                ColIdx(12) = 0
                ColIdx(13) = 0
                ColIdx(14) = 0
                ColIdx(15) = 0
                ColIdx(16) = 0
                ColIdx(17) = 0
                ColIdx(18) = 0
                ColIdx(19) = 0
                ColIdx(20) = 0
                ColIdx(21) = 0
                '
                Try
                    For K = 0 To oDT.Columns.Count - 1
                        ColName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(oDT.Rows(0).Item(K).ToString)
                        If "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "Item Number"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "Item Description"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "Transfer Number"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "Quantity"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "From Site"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "To Site"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "Reason Code"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "Comment 1"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "Comment 2"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "To Create"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "From Bin"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "From Serial Number"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "From Lot Number"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "From Expiration Date"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "From Fifo Date"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "To Bin"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "To Serial Number"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "To Expiration Date"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = "To Fifo Date"
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = ""
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = ""
                        ElseIf "".Contains(ColName) And ColName.Length > 0 Then
                            oDT.Columns(K).ColumnName = ""
                        End If
                    Next K
                    '
                    If oDT.Columns.IndexOf("Quantity") = -1 Or oDT.Columns.IndexOf("Item Number") = -1 Or oDT.Columns.IndexOf("From Site") = -1 Or oDT.Columns.IndexOf("To Fifo Date") = -1 Or oDT.Columns.IndexOf("To Site") = -1 Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Missing column(s)", "Quantity, Item Number, To Fifo Date, To Site and From Site are mandatory columns.", 0, 0, "", Nothing, "CO_TitaniumGP_Paste")
                        Exit Sub
                    End If
                    '
                    For K = 0 To ColNames.Length - 1
                        If oDT.Columns.IndexOf(ColNames(K)) = -1 Then
                            oDT.Columns.Add(ColNames(K))
                        End If
                    Next K
                    '
                    oCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    oCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                    oCommand.CommandType = CommandType.Text
                    '
                    fld = "declare @curr numeric(15,2),@vCode varchar(50) "
                    fld = fld & "DECLARE @DOCID VARCHAR(17); set @VCODE = 'IV';"
                    fld = fld & "DECLARE @I INT;"
                    fld = fld & "EXEC @I = DYNAMICS.DBO.GETNEXTDOCNUMBERSP @VCODE, 1, @DOCID output"
                    Incr = 0
                    '
                    For I = 1 To oDT.Rows.Count - 1
                        fld = fld & ""
                        For K = 0 To ColNames.Length - 1
                            fld = fld & ColNames(K).ToString.Trim & ","
                        Next K
                        fld = Mid(fld, 1, Len(fld) - 1) & ""
                        For K = 0 To ColNames.Length - 1
                            val = oDT.Rows(I)(ColNames(K)).ToString.Trim
                            If ColNames(K) = "To Site" Then
                                Select Case val.ToUpper
                                    Case "", "", "", "", ""
                                        val = ""
                                    Case "", "", "", ""
                                        val = ""
                                    Case "", "", ""
                                        val = ""
                                    Case "", "", "", "", ""
                                        val = ""
                                End Select
                            End If
                            If ColNames(K) = "From Bin" Then
                                Select Case val.ToUpper
                                    Case "", "", "", "", "", ""
                                        val = ""
                                    Case "", "", "", "", ""
                                        val = ""
                                End Select
                            End If
                            If ColNames(K) = "From Serial Number" Then
                                Select Case val.ToUpper
                                    Case "", "", "", "", "", "", ""
                                        val = ""
                                    Case "", "", "", "", "", "", "", "", "", ""
                                        val = ""
                                End Select
                            End If
                            If ColNames(K) = "From Lot Number" Then
                                Select Case val.ToUpper
                                    Case "", "", "", "", "", "", "", "", ""
                                        val = ""
                                    Case "", "", "", "", "", ""
                                        val = ""
                                End Select
                            End If
                            If ColType(K) = "" Then
                                If ColNames(K) = "Comment 2" Then
                                    val = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(val, "", 5)
                                Else
                                    val = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(val, "", 2)
                                End If
                            ElseIf ColType(K) = "" Then
                                val = If(val = "", "", "" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(val, "") & "")
                            Else
                                val = If(val = "", "", CO_advTitaniumGP_tgpFunctions.CO_PrepSql(val, ColIdx(K), ""))
                            End If
                            If val = "" Then
                                fld = fld & val & ","
                            ElseIf ColType(K) = "" Then
                                fld = fld & val & ","
                            ElseIf ColType(K) = "" Then
                                fld = fld & val & ","
                            Else
                                fld = fld & "" & val & ""
                            End If
                        Next K
                        fld = Mid(fld, 1, Len(fld) - 1) & ");"
                    Next I
                    '
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    fld = fld & ""
                    '
                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                    oCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    oCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                    oCommand.CommandType = CommandType.Text
                    oCommand.CommandText = ""
                    oCommand.ExecuteNonQuery()
                    oCommand.CommandText = ""
                    oCommand.ExecuteNonQuery()

                    oCommand.CommandText = fld
                    Dim dbrecs As SqlClient.SqlParameter
                    dbrecs = oCommand.Parameters.Add("@dbrecs", SqlDbType.DateTime)
                    oCommand.Parameters("@dbrecs").Direction = ParameterDirection.Input
                    oCommand.Parameters("@dbrecs").Value = Dynamics.Globals.UserDate.Value

                    Dim Msg3 As SqlClient.SqlParameter
                    Msg3 = oCommand.Parameters.Add("@msg3", SqlDbType.VarChar, 26)
                    oCommand.Parameters("@msg3").Direction = ParameterDirection.Output
                    oCommand.ExecuteNonQuery()
                    Msg = oCommand.Parameters("@msg3").Value.ToString
                    oCommand.CommandText = ""
                    oCommand.ExecuteNonQuery()

                    If Msg.Trim <> "" Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(Msg.Trim, "Integration aborted", 0, 0, "", Color.LimeGreen, "CO_TitaniumGP_Paste")
                        Clipboard.Clear()
                    End If
                Catch ex As Exception
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "", 0, 0, "", Color.Red, "CO_TitaniumGP_Paste")
                Finally
                End Try
            End If
        End If
    End Sub
End Class
End Namespace
