Imports System.Data.SqlClient
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports A.CO_advTitaniumGP_tgpPasteTemplates
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Paste from Excel/Clipboard"

    Public Shared Sub CO_InTransitTransferPaste(ByVal e As Object, ByVal g As System.EventArgs)

        Dim cmd1 As New SqlCommand
        Dim dt As New DataTable
        Dim sExcel As String = ""
        Dim FromBin As String
        Dim ToBin As String
        Dim TransToBin As String
        Dim Item As String
        Dim sHeader As String
        Dim sSQL As String
        Dim sMacro As String
        Dim sError As String
        Dim sdr As SqlDataReader
        Dim iTrack As Integer
        Dim iRow As Integer
        Dim r As Integer
        Dim iFillRow As Integer
        Dim iSqlRow As Integer
        Dim oRow As Object

        Dim bItems As Boolean = False
        Dim bMultiBin As Boolean = False
        Dim bExecuteNow As Boolean = False
        Dim bAddQty As Boolean = False
        Dim bSubtractQty As Boolean = False
        Dim bSetQty As Boolean = False
        Dim bPromptOrder As Boolean = False
        Dim bHasBins As Boolean = False
        Dim iTemplateID As Integer = 0
        Dim iTemplateRow As Integer = 0

        If CO_EnabledCopyPaste = False And CO_rFeatureCopyPaste = False Then
            Call CO_advMessage("Your current license of VelveTia Titanium for GP " & _
                          "does not allow you to use the Paste from Excel feature.  " & _
                          "Please contact your Reseller.", _
                          "VelveTia", 1, 1, 0, Color.Red, "error")
            Exit Sub
        End If

        If Not CO_Clipboard2DataTable(dt) Then
            If CO_advTemplate("jt.tgpPaste", "InTransitTransfer", 1, 1, 1) = 1 Then
                Call CO_GetInTransitTransferTemplate()
            End If

            Exit Sub
        End If

        If CO_DisabledTitaniumGP Then
            Call CO_advMessage("Titanium GP has been disabled " & _
            "for your company." & vbCrLf & _
            "Please contact your Reseller.", "Disabled", 1, 0, "", Nothing, "error")
            Exit Sub
        End If

        If CO_FreeVersion Then
            Call CO_advMessage("This is a Free Version " & vbCrLf & _
            "Please contact your Reseller.", "Disabled", 1, 1, "", Nothing, "error")
            Exit Sub
        End If

        If CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString.Trim = "" Then
            Call CO_advMessage("From Location must be provided" & vbCrLf & _
            "before pasting an Order", "Required", 1, 1, "", Nothing, "error")
            Exit Sub
        End If

        If CO_tnInTransitEntryWindow.LocationCode.Value.ToString.Trim = "" Then
            Call CO_advMessage("To Location must be provided" & vbCrLf & _
            "before pasting an Order", "Required", 1, 1, "", Nothing, "error")
            Exit Sub
        End If

        Try

            sSQL = "SELECT COUNT(*)" & vbCrLf & "      FROM IV30100" & vbCrLf & "      WHERE DOCNUMBR = @DOCNUMBR"
            cmd1.Parameters.AddWithValue("@DOCNUMBR", CO_tnInTransitEntryWindow.OrderDocumentId.Value.ToString.Trim)

            cmd1.Connection = CO_sConn
            cmd1.CommandType = CommandType.Text
            cmd1.CommandText = sSQL
            cmd1.CommandTimeout = 0

            sdr = cmd1.ExecuteReader

            sdr.Read()
            If sdr.HasRows AndAlso CInt(sdr(0)) > 0 Then
                sdr.Close()

                Call CO_advMessage("The document you are trying to add is already " & vbCrLf & _
                "on the books", "Required", 1, 1, "", Nothing, "error")
                Exit Sub
            End If
            sdr.Close()
            cmd1.Parameters.Clear()

            Dim sCol(15) As String
            Dim iLen(15) As Integer
            Dim sType(15) As String

            sCol(0) = "ITEMNMBR"                                            'Item Number
            sCol(1) = ""
            sCol(2) = ""
            sCol(3) = "TRXQTY"                                              'Qty
            sCol(4) = ""
            sCol(5) = ""
            sCol(6) = ""
            sCol(7) = "TRXLOCTN"                                            'Transfer From Location
            sCol(8) = "INTRANLO"                                            'In Transit Location
            sCol(9) = "TOLOCN"                                              'To Location
            sCol(10) = "DOCNUMBR"                                           'Document
            sCol(11) = "BCHNUMBR"                                           'Batch
            sCol(12) = ""
            sCol(13) = ""
            sCol(14) = ""
            sCol(15) = ""

            sType(0) = "1"                                                  'Item Number
            sType(1) = "1"
            sType(2) = "1"
            sType(3) = "2"                                                  'Qty
            sType(4) = "2"
            sType(5) = "2"
            sType(6) = "1"
            sType(7) = "1"                                                  'Transfer From Location
            sType(8) = "1"                                                  'In Transit Location
            sType(9) = "1"                                                  'To Location
            sType(10) = "1"                                                 'Document
            sType(11) = "1"                                                 'Batch
            sType(12) = "1"
            sType(13) = "2"
            sType(14) = "1"
            sType(15) = "1"

            iLen(0) = 30                                                    'Item Number
            iLen(1) = 20
            iLen(2) = 6
            iLen(3) = 15                                                    'Qty
            iLen(4) = 20
            iLen(5) = 30
            iLen(6) = 10
            iLen(7) = 15                                                    'Transfer From Location
            iLen(8) = 15                                                    'In Transit Location
            iLen(9) = 20                                                    'To Location
            iLen(10) = 20                                                   'Document
            iLen(11) = 20                                                   'Batch
            iLen(12) = 11
            iLen(13) = 1
            iLen(14) = 1
            iLen(15) = 1

            For r = 0 To dt.Columns.Count - 1

                sHeader = CO_FixColumnName(dt.Rows(0)(r).ToString)

                If "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = "ITEMNMBR"                           'Item Number
                ElseIf "".Contains(sHeader) Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) Then
                    dt.Columns(r).ColumnName = "TRXQTY"                             'Qty
                ElseIf "".Contains(sHeader) Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = "TRXLOCTN"                           'Transfer From Location
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = "INTRANLO"                           'In Transit Location
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = "TOLOCN"                             'To Location
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = "DOCNUMBR"                           'Document
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = "BCHNUMBR"                           'Batch
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = ""
                ElseIf "".Contains(sHeader) And sHeader.Length > 10 Then
                    dt.Columns(r).ColumnName = ""
                End If

            Next

            FromBin = CO_tnInTransitEntryWindow.TransferFromLocation.Value.ToString.Trim
            ToBin = CO_tnInTransitEntryWindow.IntransitLocation.Value.ToString.Trim
            TransToBin = CO_tnInTransitEntryWindow.LocationCode.Value.ToString.Trim

            If dt.Columns.IndexOf("ITEMNMBR") = -1 _
                Or dt.Columns.IndexOf("TRXQTY") = -1 _
                Or (dt.Columns.IndexOf("TRXLOCTN") = -1 And FromBin.ToString.Trim = "") _
                Or (dt.Columns.IndexOf("TOLOCN") = -1 And TransToBin.ToString.Trim = "") _
                Or (dt.Columns.IndexOf("INTRANLO") = -1 And ToBin.ToString.Trim = "") Then

                Call CO_advMessage("", "", 1, 1, "", Nothing, "error")
                Exit Sub
            End If

            If CO_HasMultiBin() And (dt.Columns.IndexOf("DOCNUMBR") = -1 Or dt.Columns.IndexOf("BCHNUMBR") = -1) Then
                Call CO_advMessage("", "", 1, 1, "", Nothing, "error")
                Exit Sub
            End If

            For r = 0 To sCol.Length - 1
                If dt.Columns.IndexOf(sCol(r)) = -1 Then
                    dt.Columns.Add(sCol(r))
                End If
            Next

            cmd1.Connection = CO_sConn
            cmd1.CommandTimeout = CO_TGPSQLTimeout
            cmd1.CommandType = CommandType.StoredProcedure

            sExcel = ""
            dt.Rows(0).Delete()


            For iFillRow = 0 To dt.Rows.Count - 1

                For r = 0 To sCol.Length - 1

                    Item = dt.Rows(iFillRow)(sCol(r)).ToString.Trim

                    If sCol(r) = "TRXLOCTN" And Item.Trim = "" Then dt.Rows(iFillRow)(sCol(r)) = FromBin.Trim
                    If sCol(r) = "INTRANLO" And Item.Trim = "" Then dt.Rows(iFillRow)(sCol(r)) = ToBin.Trim
                    If sCol(r) = "TOLOCN" And Item.Trim = "" Then dt.Rows(iFillRow)(sCol(r)) = TransToBin.Trim
                    If sCol(r) = "" And Item.Trim = "" Then dt.Rows(iFillRow)(sCol(r)) = ""
                    If sCol(r) = "TRXQTY" And IsNumeric(Item) = False Then dt.Rows(iFillRow)(sCol(r)) = "0"

                Next

            Next

            sSQL = ""
            sSQL &= ""
            sSQL &= ""
            sSQL &= ""

            For iSqlRow = 0 To dt.Rows.Count - 1

                sSQL &= ""

                For r = 0 To sCol.Length - 1
                    sSQL = sSQL & sCol(r).ToString.Trim & ""
                Next

                sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & ""

                For r = 0 To sCol.Length - 1

                    If sType(r) = "2" Then
                        Item = CO_PrepAmount(dt.Rows(iSqlRow)(sCol(r)).ToString.Trim, "", 2)
                    ElseIf sType(r) = "3" Then
                        Item = If(dt.Rows(iSqlRow)(sCol(r)).ToString.Trim = "", "", "" & CO_PrepDate(dt.Rows(iSqlRow)(sCol(r)).ToString.Trim, "") & "")
                    ElseIf sType(r) = "1" Then
                        Item = If(dt.Rows(iSqlRow)(sCol(r)).ToString.Trim = "", "", CO_PrepString(dt.Rows(iSqlRow)(sCol(r)).ToString.Trim, iLen(r), ""))
                    Else
                        Item = If(dt.Rows(iSqlRow)(sCol(r)).ToString.Trim = "", "", CO_PrepSql(dt.Rows(iSqlRow)(sCol(r)).ToString.Trim, iLen(r), ""))
                    End If

                    If sCol(r) = "TRXLOCTN" And (Item.ToString.Trim = "" Or Item.ToString.Trim = "") Then dt.Rows(iSqlRow)(sCol(r)) = FromBin.Trim
                    If sCol(r) = "INTRANLO" And (Item.ToString.Trim = "" Or Item.ToString.Trim = "") Then dt.Rows(iSqlRow)(sCol(r)) = ToBin.Trim
                    If sCol(r) = "TOLOCN" And (Item.ToString.Trim = "" Or Item.ToString.Trim = "") Then dt.Rows(iSqlRow)(sCol(r)) = TransToBin.Trim
                    If sCol(r) = "" And (Item.ToString.Trim = "" Or Item.ToString.Trim = "") Then dt.Rows(iSqlRow)(sCol(r)) = ""
                    If sCol(r) = "TRXQTY" And IsNumeric(Item) = False Then dt.Rows(iSqlRow)(sCol(r)) = "0"

                    If Item = "" Then
                        sSQL = sSQL & Item & ""
                    ElseIf sType(r) = "2" Then
                        sSQL = sSQL & Item & ""
                    ElseIf sType(r) = "3" Then
                        sSQL = sSQL & Item & ""
                    ElseIf sType(r) = "1" Then
                        sSQL = sSQL & Item & ""
                    Else
                        sSQL = sSQL & "" & Item & ""
                    End If

                Next

                sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & ""

            Next

            sSQL &= ""
            sSQL &= ""
            sSQL &= ""
            sSQL &= ""
            sSQL &= ""
            sSQL &= ""
            sSQL &= ""
            sSQL &= ""

            cmd1.Connection = CO_sConn
            cmd1.CommandType = CommandType.Text
            cmd1.CommandText = sSQL
            cmd1.Parameters.Add("", SqlDbType.VarChar, 11)
            cmd1.Parameters("").Direction = ParameterDirection.Input
            cmd1.Parameters("").Value = FromBin
            cmd1.Parameters.Add("", SqlDbType.VarChar, 11)
            cmd1.Parameters("").Direction = ParameterDirection.Input
            cmd1.Parameters("").Value = TransToBin
            cmd1.Parameters.Add("", SqlDbType.VarChar, 255)
            cmd1.Parameters("").Direction = ParameterDirection.Output

            Call CO_advLogging("", "", "", "")
            cmd1.ExecuteNonQuery()

            sError = cmd1.Parameters("").Value.ToString.Trim

            If Not sError = "" Then
                Call CO_advMessage(sError, "", 1, 1, "", Color.Red, "error")
                Exit Sub
            End If

            sMacro = ""
            sMacro &= ""
            sMacro &= ""
            sMacro &= ""
            sMacro &= ""
            sMacro &= ""

            iRow = 1

            For Each oRow In dt.Rows

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("ITEMNMBR").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("ITEMNMBR").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("TRXQTY").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("TRXQTY").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("TRXLOCTN").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("TRXLOCTN").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("INTRANLO").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("INTRANLO").ToString.Trim & ""
                End If

                sMacro = sMacro & "" & iRow.ToString & ""
                If Not oRow("TOLOCN").ToString.Trim = "" Then
                    sMacro = sMacro & "" & iRow.ToString & "" & oRow("TOLOCN").ToString.Trim & ""
                End If

                If CO_HasMultiBin() Then

                    sSQL = "" & RTrim(CStr(oRow("ITEMNMBR"))).Replace("'", "''") & "'"
                    cmd1.Connection = CO_sConn
                    cmd1.CommandType = CommandType.Text
                    cmd1.CommandText = sSQL

                    sdr = cmd1.ExecuteReader
                    iTrack = 0
                    If sdr.Read Then iTrack = CInt(sdr(0))
                    sdr.Close()

                    If iTrack = 1 Then
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro = sMacro & "" & oRow("DOCNUMBR").ToString.Trim & ""
                        sMacro &= ""
                        sMacro = sMacro & "" & oRow("BCHNUMBR").ToString.Trim & ""
                        sMacro &= ""
                        sMacro = sMacro & "" & oRow("TRXQTY").ToString.Trim & ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                    End If

                    If iTrack = 2 Then
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro = sMacro & "" & oRow("").ToString.Trim & ""
                        sMacro &= ""
                        sMacro = sMacro & "" & oRow("BCHNUMBR").ToString.Trim & ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                    End If

                    If iTrack = 3 Then
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro = sMacro & "" & oRow("").ToString.Trim & ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro = sMacro & "" & oRow("BCHNUMBR").ToString.Trim & ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                        sMacro &= ""
                    End If

                End If

                sMacro &= ""

                If iRow = 10 Then
                    sMacro &= ""
                Else
                    iRow += 1
                End If

            Next

            sMacro &= ""

            If CO_DebugEnabled Then
                Call CO_advMessage(sMacro, "Macro Command", 1, 1, "", Nothing, "error")
            Else
                Call CO_RunMacroFile(sMacro)
            End If

            System.Windows.Forms.Clipboard.Clear()

        Catch ex As Exception
            Call CO_advMessage("Error: " & ex.Message, "Error", 1, 1, "", Color.Red, "error")

        End Try

    End Sub

#End Region

End Class
End Namespace
