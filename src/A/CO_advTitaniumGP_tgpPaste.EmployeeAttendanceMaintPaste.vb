Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Runtime
Imports System.Diagnostics.Process
Imports Microsoft.Dexterity.Applications
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Office.Interop

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "CO_EmployeeAttendanceMaintPaste"

  Public Shared Sub CO_EmployeeAttendanceMaintPaste()
    Dim mydate As Date
    Dim CO_CursorMaint As New SqlCommand
    Dim mydatatable As New DataTable
    Dim mybuttonrights_InitialBatch As Boolean = False
    Dim mybuttonrights_InitialImportID As Boolean = False
    Dim mybuttonrights_Sheet As Boolean = False
    Dim mybuttonrights_Save As Boolean = False
    Dim mybuttonrights_DeleteLine As Boolean = False
    Dim mybuttonrights_UpdateExisting As Boolean = False
    Dim mybuttonrights_ApplyDeleteEmployees As Boolean = False
    Dim mybuttonrights_CopyFromPattern As Boolean = False
    Dim count_columns As Integer = 0
    Dim myconvert As Boolean = False
    Dim x As Integer = 0
    Dim iEndTimeFlag As Integer = 0
    Dim sFlagValue As String = ""
    Dim iOverTime4Flag As Integer = 0
    Dim iOverTime3Flag As Integer = 0
    Dim cols As Integer
    Dim rec As Integer
    Dim sDelimiter As String
    Dim dScaledAmount As Decimal
    Dim myColor As Color

    If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
      CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.rNotRegistered, StringConstant, CO_advTitaniumGP_TitaniumGP.rRed, CO_advTitaniumGP_TitaniumGP.rLargeFont, CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPasteT, Color.Red, VCTitaniumGP)
      Exit Sub
    End If

    If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(mydatatable) Then
      If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_TemplatesKey & CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint & CO_TemplatesKeySaveExtension, CO_TemplatesKeySave2 & CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint, CO_advTitaniumGP_TitaniumGP.rTrue, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rCancel) = CO_advTitaniumGP_TitaniumGP.rYes Then
        CO_advTitaniumGP_tgpPasteTemplates.CO_GetEmployeeAttendanceMaintTemplate()
      End If
      Exit Sub
    End If
    If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
      CO_advTitaniumGP_TitaniumGP.CO_advMessage(NotRun & vbCrLf & CO_advTitaniumGP_TitaniumGP.TheStaticText & CO_CurrencyVariance, CO_advTitaniumGP_TitaniumGP.SWNotice, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rFalse, "", myColor, VCTitaniumGP)
      Exit Sub
    End If
    If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
      CO_advTitaniumGP_TitaniumGP.CO_advMessage(FreeWarning & vbCrLf & CO_advTitaniumGP_TitaniumGP.TheStaticText & CO_CurrencyVariance, CO_advTitaniumGP_TitaniumGP.SWNotice, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rFalse, "", myColor, VCTitaniumGP)
      Exit Sub
    End If
    If CO_advTitaniumGP_TitaniumGP.CO_tnTAEmployeeAttendanceMaintWindow.IsChanged Then
      CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Add_Modify_Change_Canceled, CO_TemplatesKeySave2 & CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rFalse, "", myColor, VCTitaniumGP)
      Exit Sub
    End If

    Try
      Dim ArrayHeader1(8) As String
      Dim ArraySize1(8) As Integer
      Dim ArrayType1(8) As String

      ArrayHeader1(0) = CO_sQLEmployeeID
      ArrayHeader1(1) = CO_sQLStartTime
      ArrayHeader1(2) = CO_sQLEndTime
      ArrayHeader1(3) = CO_sQLIsOSAmount
      ArrayHeader1(4) = CO_sQLOverTime1
      ArrayHeader1(5) = CO_sQLOverTime2
      ArrayHeader1(6) = CO_sQLOverTime3
      ArrayHeader1(7) = CO_sQLOverTime4
      ArrayHeader1(8) = CO_sQLAmount

      ArrayType1(0) = CO_FieldType_Text2
      ArrayType1(1) = CO_FieldType_Text2
      ArrayType1(2) = CO_FieldType_Amount
      ArrayType1(3) = CO_FieldType_Text2
      ArrayType1(4) = CO_FieldType_Date
      ArrayType1(5) = CO_FieldType_Date
      ArrayType1(6) = CO_FieldType_Amount
      ArrayType1(7) = CO_FieldType_Amount
      ArrayType1(8) = CO_FieldType_Amount

      ArraySize1(0) = 15
      ArraySize1(1) = 15
      ArraySize1(2) = 0
      ArraySize1(3) = 15
      ArraySize1(4) = 0
      ArraySize1(5) = 0
      ArraySize1(6) = 0
      ArraySize1(7) = 0
      ArraySize1(8) = 0

      For cols = 0 To mydatatable.Columns.Count - 1
        sDelimiter = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(mydatatable.Rows(0)(cols).ToString)
        If CO_CO101EmployeeAttendanceMaint2.Contains(sDelimiter) And sDelimiter.Length > 1 Then
          mydatatable.Columns(cols).ColumnName = CO_sQLEmployeeID
        ElseIf CO_CO102EmployeeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLStartTime
        ElseIf CO_CO103EmployeeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLEndTime
        ElseIf CO_CO104EmployeeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLIsOSAmount
        ElseIf CO_CO52OvertimeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLOverTime1
        ElseIf CO_CO54OvertimeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLOverTime2
        ElseIf CO_CO55OvertimeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLOverTime3
        ElseIf CO_CO53OvertimeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLOverTime4
        ElseIf CO_CO105EmployeeAttendanceMaint2.Contains(sDelimiter) Then
          mydatatable.Columns(cols).ColumnName = CO_sQLAmount
        End If
      Next cols

      If mydatatable.Columns.IndexOf(CO_sQLEmployeeID) = -1 Or mydatatable.Columns.IndexOf(CO_sQLStartTime) = -1 Then
        CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_NotOkToImport, CO_TemplatesKeySave2 & CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rFalse, "", myColor, VCTitaniumGP)
        Exit Sub
      End If

      For cols = 0 To ArrayHeader1.Length - 1
        If mydatatable.Columns.IndexOf(ArrayHeader1(cols)) = -1 Then
          mydatatable.Columns.Add(ArrayHeader1(cols))
        End If
      Next cols

      CO_CursorMaint.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
      CO_CursorMaint.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout

      CO_CursorMaint.CommandType = CommandType.Text
      Dim CO_oMacro As String = ""
      Dim CO_TotalLine As String
      Dim CO_ReturnValue As String
      Dim CO_rsLine As SqlDataReader

      mydatatable.Rows(0).Delete()
      CO_TotalLine = SQLInsertTitaniumGP
      CO_TotalLine = CO_TotalLine + CO_SQLAttendanceMaint
      CO_TotalLine = CO_TotalLine + VALUESAmmpersand
      CO_TotalLine = CO_TotalLine + SQLParameter

      For rec = 0 To mydatatable.Rows.Count - 1
        CO_TotalLine = CO_TotalLine + SQLParameter2
        For cols = 0 To ArrayHeader1.Length - 1
          CO_TotalLine = CO_TotalLine & ArrayHeader1(cols).ToString.Trim & QuotesComma
        Next cols
        CO_TotalLine = Mid(CO_TotalLine, 1, Len(CO_TotalLine) - 1) & SQLValuesOpen
        For cols = 0 To ArrayHeader1.Length - 1
          If mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim = StringNull Then
            CO_TotalLine = CO_TotalLine & mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim & QuotesComma
          ElseIf ArrayType1(cols) = CO_FieldType_Amount Then
            If IsNumeric(mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Replace(CO_Comma, "")) = False And mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim <> "" Then
              CO_oMacro = CO_oMacro & CO_advTitaniumGP_TitaniumGP.CO_MacroLineTextType & rec.ToString.Trim & CO_advTitaniumGP_TitaniumGP.CO_MacroLineFieldName & mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString & CO_advTitaniumGP_TitaniumGP.CO_MacroLineFinalType
            End If
            CO_TotalLine = CO_TotalLine + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim, StringNull, 2) + QuotesComma
          ElseIf ArrayType1(cols) = CO_FieldType_Date And mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim <> "" Then
            If IsDate(mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Replace(CO_EndLine, "")) = False Then
              CO_oMacro = CO_oMacro & CO_advTitaniumGP_TitaniumGP.CO_MacroLineDateType & rec.ToString.Trim & CO_advTitaniumGP_TitaniumGP.CO_MacroLineFieldName & mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString & CO_advTitaniumGP_TitaniumGP.CO_MacroLineFinalType
            End If
            CO_TotalLine = CO_TotalLine & If(mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim = "", StringNull, CO_Convert2Date & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim, CO_DateFormat) & CO_Convert2DateClose) & QuotesComma
          ElseIf ArrayType1(cols) = CO_FieldType_Text2 Then
            CO_TotalLine = CO_TotalLine & If(mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim = "", StringNull, CO_advTitaniumGP_tgpFunctions.CO_PrepString(mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim, ArraySize1(cols), "")) & QuotesComma
          Else
            CO_TotalLine = CO_TotalLine & Apostrofe & mydatatable.Rows(rec)(ArrayHeader1(cols)).ToString.Trim.Replace("'", "''") & CO_ApostrofeComma
          End If
        Next cols
        CO_TotalLine = Mid(CO_TotalLine, 1, Len(CO_TotalLine) - 1) & QuotesEndline
      Next rec
      If CO_oMacro <> "" Then
        CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_oMacro, CO_MacroErrorTitle & CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rFalse, "", Color.Red, VCTitaniumGP)
        Exit Sub
      End If
      CO_TotalLine = CO_TotalLine + CO_ReturnVariable
      CO_TotalLine = CO_TotalLine + CO_SQLTryEnd
      CO_TotalLine = CO_TotalLine + CO_SQLCatchBegin
      CO_TotalLine = CO_TotalLine + CO_SQLRollback
      CO_TotalLine = CO_TotalLine + CO_SQLErrorMessage
      CO_TotalLine = CO_TotalLine + CO_SQLAttendanceCheck
      CO_TotalLine = CO_TotalLine + CO_SQLAttendanceFinal
      CO_TotalLine = CO_TotalLine + CO_SetNOCOUNTOFF

      CO_CursorMaint.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
      CO_CursorMaint.CommandType = CommandType.Text
      CO_CursorMaint.CommandText = CO_TotalLine
      CO_CursorMaint.Parameters.Add(CO_MyReturn, SqlDbType.VarChar, rLength80)
      CO_CursorMaint.Parameters(CO_MyReturn).Direction = ParameterDirection.Output
      CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_PasteEmployeeAttendanceMaint, CO_EmployeeAttendanceMaint, "", "")
      CO_CursorMaint.ExecuteNonQuery()
      CO_ReturnValue = CO_CursorMaint.Parameters(CO_MyReturn).Value.ToString.Trim

      If CO_ReturnValue <> "" Then
        CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ReturnValue, CO_SQLErrorTitle & CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rFalse, "", Color.Red, VCTitaniumGP)
        Exit Sub
      End If
      CO_TotalLine = ""

      Dim CO_SQL As String = ""

      CO_SQL = CO_SQL + CO_ExceptionError
      CO_SQL = CO_SQL + CO_CUR1fromADVImportEmployeeAttendance2
      CO_SQL = CO_SQL + CO_TheFollowingFields
      For Each oRec As Object In mydatatable.Rows
        CO_TotalLine = CO_SelectAttendanceFlags & oRec(CO_sQLEmployeeID).ToString.Trim.Replace("'", "''") & CO_AndStartTime & oRec(CO_sQLStartTime).ToString.Trim.Replace("'", "''") & Apostrofe
        CO_CursorMaint.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
        CO_CursorMaint.CommandType = CommandType.Text
        CO_CursorMaint.CommandText = CO_TotalLine
        CO_rsLine = CO_CursorMaint.ExecuteReader()
        iEndTimeFlag = 0
        sFlagValue = ""
        iOverTime4Flag = 0
        iOverTime3Flag = 0
        If CO_rsLine.Read() Then
          If CO_rsLine(CO_sQLEndTime) = 1 Then
            iEndTimeFlag = 1
          End If
          If CO_rsLine(CO_sQLOverTime4Flag) = 1 Then
            iOverTime4Flag = 1
          End If
          If CO_rsLine(CO_sQLOverTime3Flag) = 1 Then
            iOverTime3Flag = 1
          End If
        End If
        CO_rsLine.Close()

        CO_SQL = CO_SQL + CO_MacroEmployeeIDFocus
        If oRec(CO_sQLEmployeeID).ToString.Trim <> "" Then
          CO_SQL = CO_SQL & CO_MacroEmployeeIDSet & oRec(CO_sQLEmployeeID).ToString.Trim & CO_MacroLineEnd
        End If
        If oRec(CO_sQLStartTime).ToString.Trim <> "" Then
          CO_SQL = CO_SQL + CO_MacroStartTimeFocus
          CO_SQL = CO_SQL & CO_MacroStartTimeSet & oRec(CO_sQLStartTime).ToString.Trim & CO_MacroLineEnd
        End If
        '---
        If oRec(CO_sQLEndTime).ToString.Trim <> "" Then
          CO_SQL = CO_SQL + CO_MacroEndTimeFocus
          If oRec(CO_sQLEndTime).ToString.Trim = CO_CheckedValue And iEndTimeFlag = 0 Then
            CO_SQL = CO_SQL + CO_MacroEndTimeClick
          End If
          If oRec(CO_sQLEndTime).ToString.Trim = CO_UncheckedValue And iEndTimeFlag = 1 Then
            CO_SQL = CO_SQL + CO_MacroEndTimeClick
          End If
        Else
          CO_SQL = CO_SQL + CO_MacroEndTimeEmpty
        End If

        If oRec(CO_sQLIsOSAmount).ToString.Trim <> "" Then
          CO_SQL = CO_SQL + CO_MacroIsOSAmountFocus
          CO_SQL = CO_SQL & CO_MacroIsOSAmountSet & oRec(CO_sQLIsOSAmount) & CO_MacroLineEnd
        End If
        '---
        If oRec(CO_sQLOverTime1).ToString.Trim <> "" Then
          CO_SQL = CO_SQL + CO_MacroOverTime1Focus
          mydate = CDate(oRec(CO_sQLOverTime1))
          CO_SQL = CO_SQL & CO_MacroOverTime1Set & mydate.ToString(CO_MacroDateFormat) & CO_MacroLineEnd
        End If
        '---
        If oRec(CO_sQLOverTime2).ToString.Trim <> "" Then
          CO_SQL = CO_SQL + CO_MacroOverTime2Focus
          mydate = CDate(oRec(CO_sQLOverTime2))
          CO_SQL = CO_SQL & CO_MacroOverTime2Set & mydate.ToString(CO_MacroDateFormat) & CO_MacroLineEnd
        End If
        '---
        If oRec(CO_sQLOverTime3).ToString.Trim <> "" Then
          CO_SQL = CO_SQL + CO_MacroOverTime3Focus
          If oRec(CO_sQLOverTime3).ToString.Trim = CO_CheckedValue And iOverTime3Flag = 0 Then
            CO_SQL = CO_SQL + CO_MacroOverTime3Click
          End If
          If oRec(CO_sQLOverTime3).ToString.Trim = CO_UncheckedValue And iOverTime3Flag = 1 Then
            CO_SQL = CO_SQL + CO_MacroOverTime3Click
          End If
        End If
        '---
        If oRec(CO_sQLOverTime4).ToString.Trim <> "" Then
          CO_SQL = CO_SQL + CO_MacroOverTime4Focus
          If oRec(CO_sQLOverTime4).ToString.Trim = CO_CheckedValue And iOverTime4Flag = 0 Then
            CO_SQL = CO_SQL + CO_MacroOverTime4Click
          End If
          If oRec(CO_sQLOverTime4).ToString.Trim = CO_UncheckedValue And iOverTime4Flag = 1 Then
            CO_SQL = CO_SQL + CO_MacroOverTime4Click
          End If
        End If
        '---
        If oRec(CO_sQLAmount).ToString.Trim <> "" Then
          dScaledAmount = Val(oRec(CO_sQLAmount).ToString.Replace(CO_Comma, "")) * 100
          CO_SQL = CO_SQL + CO_MacroAmountFocus
          CO_SQL = CO_SQL & CO_MacroAmountSet & dScaledAmount.ToString & CO_MacroLineEnd
        End If
        CO_SQL = CO_SQL + CO_MacroSave
        CO_SQL = CO_SQL + CO_MacroClear
        CO_SQL = CO_SQL + CO_CUR1fromADVImportEmployeeAttendance2
        CO_SQL = CO_SQL + CO_TheFollowingFields
      Next oRec

      If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled Then
        CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_SQL, CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint & CO_ErrorSentence, CO_advTitaniumGP_TitaniumGP.rTrue, CO_advTitaniumGP_TitaniumGP.rFalse, "", myColor, VCTitaniumGP)
      Else
        CO_advTitaniumGP_tgpFunctions.CO_RunMacroFile(CO_SQL)
      End If
    Catch ex As Exception
      CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ErrorOccured + vbCrLf + CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint + vbCrLf + vbCrLf + ex.Message, CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint, CO_advTitaniumGP_TitaniumGP.rFalse, CO_advTitaniumGP_TitaniumGP.rFalse, "", Color.Red, VCTitaniumGP)
    End Try

  End Sub

#End Region

End Class
End Namespace
