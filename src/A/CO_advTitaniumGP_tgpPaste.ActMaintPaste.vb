Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Account Maintenance Paste"
    Public Shared Sub CO_ActMaintPaste(ByVal e As Object, ByVal g As System.EventArgs)
        Dim oReturnVal As String = ""
        Dim oDT As New DataTable
        Dim oColor As Color

        ' /// Ensures this feature is available and protected.
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Warning", "record not added", 1, 20, "Trial, Demo or Protection is blocking this feature.", Color.Red, "Copy and Paste")
            Exit Sub
        End If

        ' /// Get data from the clipboard and convert it to a data table.
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(oDT) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("Account", "Account Maintenance", 0, 0, 500) = 1 Then
                ' /// Get Account Maintenance template.
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetAccountMaintTemplate()
            End If
            Exit Sub
        End If

        ' /// Ensures this feature is available and protected.
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Warning", "record not added", 1, 30, "", oColor, "Copy and Paste")
            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion And oDT.Rows.Count > 9 Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Free Version", "record not added", 2, 20, "", oColor, "Copy and Paste")
            Exit Sub
        End If

        ' /// Open connection to SQL.
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)

        If CType(CO_advTitaniumGP_TitaniumGP.CO_tnActMaintWindow, Microsoft.Dexterity.Bridge.WindowProxy).IsChanged Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Warning", "record not added", 1, 40, "", oColor, "Copy and Paste")
            Exit Sub
        End If

        Try
            Dim oArray(31) As String
            Dim oType(31) As String                     '/// The data type to be used when calling a field.
            Dim oInt(31) As Integer
            Dim oSql As String
            Dim oConn As New SqlClient.SqlCommand
            Dim oReader As SqlClient.SqlDataReader
            Dim oSqlAccount As String
            Dim oSqlInsert As String
            Dim x, y As Integer
            Dim oCount As Integer
            Dim oColValue As String
            Dim oColName As String

            oArray(0) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AcctNum
            oArray(1) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AcctNumDesc
            oArray(2) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AcctSegDesc
            oArray(3) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AcctSum
            oArray(4) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AcctSumDesc
            oArray(5) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AllowMultCurrTrans
            oArray(6) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AcctCategory
            oArray(7) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AcctOfficial
            oArray(8) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_TypeNum
            oArray(9) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_TypeDesc
            oArray(10) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_FinType
            oArray(11) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_FinTypeDesc
            oArray(12) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_Class
            oArray(13) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_ClassDesc
            oArray(14) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_Active
            oArray(15) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_AutoConsolidation
            oArray(16) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_PostToRetEarnAcct
            oArray(17) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_PostToRetEarnAcctNum
            oArray(18) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_DefaultCurr
            oArray(19) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_DefaultCurrID
            oArray(20) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_Units
            oArray(21) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_CreateHC
            oArray(22) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_PostingStatus
            oArray(23) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_NewPostingStatus
            oArray(24) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_RevPostingStatus
            oArray(25) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_TypeOfAcct
            oArray(26) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_TypeOfAcctDesc
            oArray(27) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_CorporateOrFiduciary
            oArray(28) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_CorpOrFidTotal
            oArray(29) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_CorpOrFidDesc
            oArray(30) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_IncDecBV
            oArray(31) = CO_advTitaniumGP_TitaniumGP.mAcct_Entry_pr_Rounding

            oType(0) = ""
            oType(1) = ""
            oType(2) = ""
            oType(3) = ""
            oType(4) = ""
            oType(5) = ""
            oType(6) = ""
            oType(7) = ""
            oType(8) = ""
            oType(9) = ""
            oType(10) = ""
            oType(11) = ""
            oType(12) = ""
            oType(13) = ""
            oType(14) = ""
            oType(15) = ""
            oType(16) = ""
            oType(17) = ""
            oType(18) = ""
            oType(19) = ""
            oType(20) = ""
            oType(21) = ""
            oType(22) = ""
            oType(23) = ""
            oType(24) = ""
            oType(25) = ""
            oType(26) = ""
            oType(27) = ""
            oType(28) = ""
            oType(29) = ""
            oType(30) = ""
            oType(31) = ""

            oInt(0) = 5
            oInt(1) = 12
            oInt(2) = 6
            oInt(3) = 5
            oInt(4) = 6
            oInt(5) = 5
            oInt(6) = 4
            oInt(7) = 3
            oInt(8) = 2
            oInt(9) = 4
            oInt(10) = 30
            oInt(11) = 1
            oInt(12) = 999

            oSql = ""
            '/// Rename the pasted columns from the header row.
            For x = 0 To oDT.Columns.Count - 1
                oColName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(oDT.Rows(0)(x).ToString)
                If "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(0)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(1)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(2)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(3)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(4)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(5)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(6)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(7)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(8)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(9)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(10)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(11)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(12)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(13)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(14)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(15)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(16)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(17)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(18)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(19)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(21)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(22)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(23)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(24)

                ElseIf "".Contains(oColName) And oColName.Length > 0 Then
                    oDT.Columns(x).ColumnName = oArray(25)
                End If
            Next

            If oDT.Columns.IndexOf(oArray(0)) = -1 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("", "record not added", 1, 40, "", oColor, "Copy and Paste")
                Exit Sub
            End If

            '/// Add the columns that were not pasted.
            For x = 0 To oArray.Length - 1
                If oDT.Columns.IndexOf(oArray(x)) = -1 Then
                    oDT.Columns.Add(oArray(x))
                End If
            Next

            oConn.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            oConn.CommandType = CommandType.Text
            oSqlInsert = "Insert into Accounts " & _
                "(ACTNUMBR_1,ACTNUMBR_2,ACTNUMBR_3,ACTNUMBR_4,ACTNUMBR_5,ACTNUMBR_6,ACTNUMBR_7,ACTNUMBR_8,ACTNUMBR_9,ACCATNUM,ACTDESCR," & _
                "PSGPTACC_SW,TWACTTYP,TWACTTPD,TWACTGRP,TWACTGRD,NOTETEXT,TWACTCTR,TWACTORD,TWHIDE,VALNCODE, " & _
                "PSGPTPEL,PSGPTRET,POSTACCT,POSTACCN,ACTIVE,SQLCUSTOM,TWACTFAC,ACTNUMST,CMPNYNAM,IGPPOST,IGPUNIT,IGPBVFAC )"
            oSqlInsert &= ""
            oSqlInsert &= ""
            oSqlAccount = ""
            For y = 1 To oDT.Rows.Count - 1
                oSqlInsert &= ""
                For x = 0 To oArray.Length - 1
                    oSqlInsert = oSqlInsert & oArray(x).ToString.Trim & ""
                Next
                oSqlInsert = Mid(oSqlInsert, 1, Len(oSqlInsert) - 2) & ""

                For x = 0 To oArray.Length - 1
                    oColValue = ""
                    If oType(x) = "" Then
                        oColValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(oDT.Rows(y)(oArray(x)).ToString.Trim, "", 0)
                    ElseIf oType(x) = "" Then
                        oColValue = If(oDT.Rows(y)(oArray(x)).ToString.Trim = "", "", "" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(oDT.Rows(y)(oArray(x)).ToString.Trim, "") & "")
                    ElseIf oType(x) = "" Then
                        oColValue = If(oDT.Rows(y)(oArray(x)).ToString = "", "", CO_advTitaniumGP_tgpFunctions.CO_PrepString(oDT.Rows(y)(oArray(x)).ToString.Trim, oInt(x), ""))
                    Else
                        oColValue = If(oDT.Rows(y)(oArray(x)).ToString = "", "", CO_advTitaniumGP_tgpFunctions.CO_PrepSql(oDT.Rows(y)(oArray(x)).ToString, oInt(x), ""))
                    End If

                    If oArray(x) = oArray(0) Then oSqlAccount = oSqlAccount & "" & oDT.Rows(y)(oArray(x)).ToString.Trim.Replace("'", "''") & ""

                    If oColValue = "" Then
                        oSqlInsert = oSqlInsert & oColValue & ""
                    ElseIf oType(x) = "" Then
                        oSqlInsert = oSqlInsert & oColValue & ""
                    ElseIf oType(x) = "" Then
                        oSqlInsert = oSqlInsert & "" & oColValue & ""
                    ElseIf oType(x) = "" Then
                        oSqlInsert = oSqlInsert & "" & oColValue & ""
                    Else
                        oSqlInsert = oSqlInsert & "" & oColValue & ""
                    End If
                Next
                oSqlInsert = Mid(oSqlInsert, 1, Len(oSqlInsert) - 2) & ""
            Next
            oSqlInsert &= ""
            oSqlInsert &= ""
            oSqlInsert &= ""
            '///
            '/// Take out the last coma and space from the SQL string.
            If Right(oSqlAccount.Trim, 1) = "," Then oSqlAccount = oSqlAccount.Substring(0, oSqlAccount.Length - 2)
            oSqlAccount = oSqlAccount & ";"

            '/// Execute the first SQL string.
            oConn.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            oConn.CommandType = CommandType.Text
            oConn.CommandText = oSqlAccount
            oConn.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            oReader = oConn.ExecuteReader

            oSql = ""
            oCount = 0
            Do While oReader.Read
                If oCount < 65 Then
                    oSql = oSql & oReader(0).ToString & " - " & oReader(1).ToString & vbCrLf & oReader(2).ToString & vbCrLf
                End If
                If oCount = 65 Then
                    oSql = oSql & "more..."
                End If

                oCount += 1
            Loop
            oReader.Close()

            If oCount > 0 Then
                If CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False Then
                    If MessageBox.Show("The following " & oCount.ToString & " account numbers were NOT added by SmartPaste." & vbCrLf & vbCrLf & oSql & vbCrLf & vbCrLf & "Is this correct?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End If
            End If

            oConn.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            oConn.CommandType = CommandType.Text
            oConn.CommandText = oSqlInsert
            oConn.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            oConn.Parameters.Add("@ReturnVal", SqlDbType.Int, 4)
            oConn.Parameters("@ReturnVal").Direction = ParameterDirection.ReturnValue
            oConn.ExecuteNonQuery()
            oReturnVal = oConn.Parameters("@ReturnVal").Value.ToString

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Records Added - " & oReturnVal.Trim, "Account Maintenance Paste", 1, 60, "", Color.LimeGreen, "Copy and Paste")
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "record not added", 1, 40, "", Color.Red, "Copy and Paste")
        End Try

    End Sub
#End Region

End Class
End Namespace
