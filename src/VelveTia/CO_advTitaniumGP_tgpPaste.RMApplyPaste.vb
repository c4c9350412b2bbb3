Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Drawing
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace VelveTia
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region " RMApply "

    Public Shared Sub CO_RMApplyPaste(ByVal e As Object, ByVal g As System.EventArgs)
        'Declarations.....
        Dim sFieldArray() As String
        Dim iSizeArray() As Integer
        Dim sDataArray() As String
        Dim iDataSize As Integer
        Dim sCol As String
        Dim i As Integer
        Dim j As Integer
        Dim bIsZero As Boolean
        Dim bIsDate As Boolean
        Dim bIsNegative As Boolean
        Dim bIsNotApplicable As Boolean
        Dim sPrep As String
        Dim sError As String
        Dim dTest2 As Decimal
        Dim dTest3 As Decimal
        Dim dTest4 As Decimal
        Dim sCurr As String
        Dim intCurr As Integer
        Dim k As Integer
        Dim ex As Exception
        Dim bTran As Boolean = False

        Dim msgColor As Color
        Dim cm As SqlCommand = New SqlCommand
        Dim cmsql As String = ""
        Dim dtData As DataTable = New DataTable

        Dim SourceDocument As String = ""
        Dim SourceDocumentNumber As String

        'Test if data on clipboard is not null
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dtData) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(txtAdvCach01.Value, txtAdvCach02.Value, Constants.DexSparseTopDown, 5, 5) = Constants.DexEoProcessingOK Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetRMApplyTemplate()
            End If
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            'Display error message that system is disabled
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(Resources.SystemDisabled, Resources.ModuleNotRegistered, Constants.DexStatusMessageWarningCriticalIcon, Constants.DexStatusMessageOKOnly, "", msgColor, Resources.Register)
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            'Display error message that system is in Free Version
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(Resources.FreeVersion, Resources.ModuleNotRegistered, Constants.DexStatusMessageWarningCriticalIcon, Constants.DexStatusMessageOKOnly, "", msgColor, Resources.Register)
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_tnRMCashApplyWindow.IsChanged Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(Resources.MainTableChanged, Resources.RMApply, Constants.DexStatusMessageWarningCriticalIcon, Constants.DexStatusMessageOKOnly, "", msgColor, Resources.Register)
        Else
            ReDim sFieldArray(10)
            ReDim iSizeArray(10)
            ReDim sDataArray(10)
            'Set here the fields of table in import.
            sFieldArray(0) = "DOCNUMBR"
            sFieldArray(1) = "DOCDATE"
            sFieldArray(2) = "DOCAMNT"
            sFieldArray(3) = "CURNCYID"
            sFieldArray(4) = "XCHGRATE"
            sFieldArray(5) = "CHEKBKID"
            sFieldArray(6) = "NUMCHEK"
            sFieldArray(7) = "RMTNUMWK"
            sFieldArray(8) = "ADJUSTMENT_AMOUNT"
            sFieldArray(9) = "prCustomerFirstName"
            sFieldArray(10) = "prCustomerMiddleInitial"

            'Set here the Data Types of Fields of Table in Paste.
            sDataArray(0) = Constants.DataTypeString
            sDataArray(1) = Constants.DataTypeDate
            sDataArray(2) = Constants.DataTypeCurrency
            sDataArray(3) = Constants.DataTypeString
            sDataArray(4) = Constants.DataTypeString
            sDataArray(5) = Constants.DataTypeString
            sDataArray(6) = Constants.DataTypeString
            sDataArray(7) = Constants.DataTypeString
            sDataArray(8) = Constants.DataTypeCurrency
            sDataArray(9) = Constants.DataTypeString
            sDataArray(10) = Constants.DataTypeString

            'Set here the Sizes of Fields of Table in Paste.
            iSizeArray(0) = 21
            iSizeArray(1) = 10
            iSizeArray(2) = 16
            iSizeArray(3) = 15
            iSizeArray(4) = 19
            iSizeArray(5) = 23
            iSizeArray(6) = 20
            iSizeArray(7) = 23
            iSizeArray(8) = 33
            iSizeArray(9) = 15
            iSizeArray(10) = 1

            'Re-numbering column numbers....
            For k = 0 To dtData.Columns.Count - 1
                sCol = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dtData.Rows(0)(k).ToString)
                If "DOCNUMBR, DOCNUMBER, DOCUMENT NUMBER, DOCUMENTNUMBER, NOTA DI CREDITO, CREDIT NOTE, CREDITNOTE, AVOIR".Contains(sCol) And sCol.Length > 6 Then
                    dtData.Columns(k).ColumnName = sFieldArray(0)
                ElseIf "DOCDATE, DOCUMENT DATE, DOCUMENTDATE, DATA NOTA DI CREDITO, CREDIT NOTE DATE, CREDITNOTEDATE, DATE AVOIR, DATEAVOIR".Contains(sCol) And sCol.Length > 6 Then
                    dtData.Columns(k).ColumnName = sFieldArray(1)
                ElseIf "DOCAMNT, DOCUMENT AMOUNT, DOCUMENTAMOUNT, IMPORTO NOTA DI CREDITO, CREDIT NOTE AMOUNT, CREDITNOTEAMOUNT, MONTANT AVOIR, MONTANTAVOIR".Contains(sCol) And sCol.Length > 6 Then
                    dtData.Columns(k).ColumnName = sFieldArray(2)
                ElseIf "CURNCYID, CURRENCY ID, CURRENCYID, CODICE VALUTA, CURRENCY CODE, CURRENCYCODE, CODE DEVISE, CODEDEVISE".Contains(sCol) And sCol.Length > 5 Then
                    dtData.Columns(k).ColumnName = sFieldArray(3)
                ElseIf "XCHGRATE, EXCHANGE RATE, EXCHANGERATE, TASSO DI CAMBIO, VALUE OF CURRENCY, VALUE_OF_CURRENCY, VALEUR DEVISE, VALEURDEVISE".Contains(sCol) And sCol.Length > 5 Then
                    dtData.Columns(k).ColumnName = sFieldArray(4)
                ElseIf "CHEKBKID, CHECKBOOK, CHECK BOOK, CARNET ASSEGNI, CHEQUIER, CHECKBOOKID, CHECK BOOK ID, CHECKBOOK ID".Contains(sCol) And sCol.Length > 5 Then
                    dtData.Columns(k).ColumnName = sFieldArray(5)
                ElseIf "NUMCHEK, CHECK NUMBER, CHECKNUMBER, NUMERO DI ASSEGNO, CHEQUE NUMBER, CHEQUENUMBER, NUMERO DE CHECK, NUMERODECHECK".Contains(sCol) And sCol.Length > 5 Then
                    dtData.Columns(k).ColumnName = sFieldArray(6)
                ElseIf "RMTNUMWK, ENTRY, CHECK NUMBER ENTRY, CHECKNUMBERENTRY".Contains(sCol) And sCol.Length > 3 Then
                    dtData.Columns(k).ColumnName = sFieldArray(7)
                ElseIf "ADJUSTMENT_AMOUNT, ANTICIPO APPLICATO, ANTICIPOAPPLICATO, AMOUNT, MONTANT".Contains(sCol) And sCol.Length > 3 Then
                    dtData.Columns(k).ColumnName = sFieldArray(8)
                ElseIf "FIRST NAME, FIRSTNAME".Contains(sCol) And sCol.Length > 3 Then
                    dtData.Columns(k).ColumnName = sFieldArray(9)
                ElseIf "MIDDLE INITIAL, MIDDLEINITIAL".Contains(sCol) And sCol.Length > 3 Then
                    dtData.Columns(k).ColumnName = sFieldArray(10)
                End If
            Next
            'Add the columns that are not in the pasted data.....
            For i = 0 To sFieldArray.Length - 1
                If dtData.Columns.IndexOf(sFieldArray(i)) = -1 Then dtData.Columns.Add(sFieldArray(i))
            Next
            'Check if required columns exist.....
            If dtData.Columns.IndexOf("DOCNUMBR") = -1 Or dtData.Columns.IndexOf("DOCDATE") = -1 Or dtData.Columns.IndexOf("DOCAMNT") = -1 Or dtData.Columns.IndexOf("CURNCYID") = -1 Or dtData.Columns.IndexOf("XCHGRATE") = -1 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(Resources.RequiredColumnMissing, Resources.Import, Constants.DexStatusMessageWarningCriticalIcon, Constants.DexStatusMessageOKOnly, "", msgColor, Resources.Register)
            Else
                Try
                    'For GP
                    cmsql = "exec rmApplySQL "
                    cmsql += "@DEX_SQL_FLAG=1 "
                    cmsql += ",@UserDate=@UserDate "
                    sPrep = ""

                    'Inforamation for Main Part of Batch
                    'For GP
                    For j = 1 To dtData.Rows.Count - 1
                        'For GP includes all fields for rmApplySQL
                        If j = 1 Then cmsql += ",@tgpDocument=N'"
                        For i = 0 To sFieldArray.Length - 1
                            cmsql = cmsql & sFieldArray(i).ToString.Trim & "','"
                        Next
                        cmsql = Mid(cmsql, 1, Len(cmsql) - 2) & ", N'"

                        For i = 0 To sFieldArray.Length - 1
                            'We have to prepare data before we send them to Host
                            If sDataArray(i) = Constants.DataTypeCurrency Then
                                sPrep = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtData.Rows(j)(sFieldArray(i)).ToString.Trim, ".", 2)
                            ElseIf sDataArray(i) = Constants.DataTypeDate Then
                                sPrep = If(dtData.Rows(j)(sFieldArray(i)).ToString.Trim = "", "NULL", "'" + CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dtData.Rows(j)(sFieldArray(i)).ToString.Trim, "yyyy-MM-dd") + "'")
                            Else
                                sPrep = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dtData.Rows(j)(sFieldArray(i)).ToString.Trim, iSizeArray(i), "")
                            End If

                            If sFieldArray(i) = "prCustomerFirstName" Then
                                Dim sTest1 As String = sPrep.ToUpper().Trim()
                                If sTest1 = "N/A" OrElse sTest1 = "NOT APPLICABLE" OrElse sTest1 = "" Then
                                    sPrep = "N/A"
                                ElseIf sTest1 = "ZERO" OrElse sTest1 = "0.00" Then
                                    sPrep = "ZERO"
                                End If
                            End If

                            If sFieldArray(i) = "CURNCYID" Then
                                Dim sTest2 As String = sPrep.ToUpper().Replace("'", "").Trim()
                                If sTest2 = "CURRENCY1_ALIAS1" OrElse sTest2 = "CURRENCY1_ALIAS2" OrElse sTest2 = "CURRENCY1_ALIAS3" OrElse sTest2 = "CURRENCY1" Then
                                    sPrep = "CURRENCY1"
                                ElseIf sTest2 = "CURRENCY2_ALIAS1" OrElse sTest2 = "CURRENCY2_ALIAS2" OrElse sTest2 = "CURRENCY2_ALIAS3" OrElse sTest2 = "CURRENCY2" Then
                                    sPrep = "CURRENCY2"
                                ElseIf sTest2 = "CURRENCY3_ALIAS1" OrElse sTest2 = "CURRENCY3_ALIAS2" OrElse sTest2 = "CURRENCY3_ALIAS3" OrElse sTest2 = "CURRENCY3_ALIAS4" OrElse sTest2 = "CURRENCY3" Then
                                    sPrep = "CURRENCY3"
                                End If
                            End If

                            If sFieldArray(i) = "XCHGRATE" Then
                                Dim sTest3 As String = sPrep.ToUpper().Replace("'", "").Replace("-", "").Trim()
                                If sTest3 = "TYPE1_ALIAS1" OrElse sTest3 = "TYPE1_ALIAS2" OrElse sTest3 = "TYPE1_ALIAS3" OrElse sTest3 = "TYPE1" Then
                                    sPrep = "TYPE1"
                                ElseIf sTest3 = "TYPE2_ALIAS1" OrElse sTest3 = "TYPE2_ALIAS2" OrElse sTest3 = "TYPE2_ALIAS3" OrElse sTest3 = "TYPE2" Then
                                    sPrep = "TYPE2"
                                ElseIf sTest3 = "TYPE3_ALIAS1" OrElse sTest3 = "TYPE3_ALIAS2" OrElse sTest3 = "TYPE3_ALIAS3" OrElse sTest3 = "TYPE3_ALIAS4" OrElse sTest3 = "TYPE3" Then
                                    sPrep = "TYPE3"
                                ElseIf sTest3 = "TYPE4_ALIAS1" OrElse sTest3 = "TYPE4_ALIAS2" OrElse sTest3 = "TYPE4_ALIAS3" OrElse sTest3 = "TYPE4_ALIAS4" OrElse sTest3 = "TYPE4_ALIAS5" OrElse sTest3 = "TYPE4" Then
                                    sPrep = "TYPE4"
                                ElseIf sTest3 = "TYPE5_ALIAS1" OrElse sTest3 = "TYPE5_ALIAS2" OrElse sTest3 = "TYPE5_ALIAS3" OrElse sTest3 = "TYPE5" Then
                                    sPrep = "TYPE5"
                                End If
                            End If

                            If sDataArray(i) = Constants.DataTypeCurrency Then
                                cmsql = cmsql & sPrep & "','"
                            ElseIf sDataArray(i) = Constants.DataTypeDate Then
                                cmsql = cmsql & sPrep & "','"
                            Else
                                cmsql = cmsql & "N" & sPrep & ", "
                            End If
                        Next

                        cmsql = Mid(cmsql, 1, Len(cmsql) - 1) & vbCrLf
                    Next

                    bIsZero = False
                    bIsNotApplicable = False
                    bIsDate = False
                    bIsNegative = False
                    sError = ""
                    intCurr = 0
                    dTest2 = 0
                    dTest4 = 0
                    dTest3 = 0
                    sCurr = ""
                    iDataSize = 0
                    cmsql += "'"
                    cmsql += " "
                    cmsql += ";"

                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                    cm.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    cm.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                    cm.CommandType = CommandType.Text

                    cm.CommandText = Resources.BeginTransaction
                    cm.ExecuteNonQuery()
                    bTran = True
                    cm.CommandText = Resources.SetIDontCareEuro
                    cm.ExecuteNonQuery()

                    'Execution of Sql ProscedureE
                    cm.CommandText = cmsql
                    cm.Parameters.Add(Resources.UserdateParameter, SqlDbType.DateTime)
                    cm.Parameters(Resources.UserdateParameter).Direction = ParameterDirection.InputOutput
                    cm.Parameters(Resources.UserdateParameter).Value = Dynamics.Globals.UserDate.Value

                    cm.Parameters.Add(Resources.Dex_Sql_Flag, SqlDbType.Int, 4)
                    cm.Parameters(Resources.Dex_Sql_Flag).Direction = ParameterDirection.InputOutput

                    cm.ExecuteNonQuery()

                    SourceDocumentNumber = cm.Parameters(Resources.Dex_Sql_Flag).Value.ToString

                    cm.CommandText = "COMMIT TRANSACTION"
                    cm.ExecuteNonQuery()
                    bTran = False

                    'Show Message
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(Resources.Code_10545 + SourceDocumentNumber.Trim, Resources.Paste, Constants.DexStatusMessageInformationalIcon, Constants.DexStatusMessageOKOnly, "", Color.LimeGreen, Resources.Register)

                    System.Windows.Forms.Clipboard.Clear()
                Catch ex
                    If bTran Then
                        Try
                            cm.Parameters.Clear()
                            cm.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION"
                            cm.ExecuteNonQuery()
                        Catch
                        End Try
                    End If
                    'Get and Display exception message
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, Resources.Paste, Constants.DexStatusMessageInformationalIcon, Constants.DexStatusMessageOKOnly, "", Color.Red, Resources.Register)
                Finally
                    cm.Dispose()
                End Try
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
