Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports A.CO_advTitaniumGP_tgpPasteTemplates
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
#Region "    Bill Of Materials "
  Public Shared Sub CO_BillOfMaterialsPaste(ByVal e As System.Object, ByVal g As System.EventArgs)
    Dim resultsSQL As String
    Dim resultsDB As DataTable
    Dim Header As String
    Dim CO_cTemp As String
    Dim CO_iBillStatus As Integer
    Dim i As Integer
    Dim ColumnName As String
    Dim InvalidsSQL As SqlClient.SqlCommand
    Dim Sql1 As String
    Dim Tab As Integer
    Dim field() As String
    Dim incols() As String
    Dim fieldCols() As Integer
    Dim cols() As Integer
    Dim fieldTypes() As String
    Dim types() As String
    Dim r As Integer
    Dim xForm As CO_advTitaniumGP_frmPasteData
    Dim Reader As SqlClient.SqlDataReader
    Dim ex As Exception
    Dim x As Color

    InvalidsSQL = New SqlClient.SqlCommand
    resultsDB = New DataTable

    CO_TemplateExtended = CO_tFalse

    If CO_EnabledCopyPaste = CO_tFalse And CO_rFeatureCopyPaste = CO_tFalse Then
      CO_advMessage(CO_Message18, CO_Message19, CO_tMsgBoxExclamation, CO_tMsgBoxOKOnly, CO_tFalse, Color.Red)
    Else
      If Not CO_Clipboard2DataTable(resultsDB) Then
        If CO_advTemplate("PM30200A", ID_CO_tWinBillOfMaterials, CO_tFalse, CO_tFalse, CO_tTrue) = CO_tTrue Then
          CO_GetBillOfMaterialsTemplate()
        End If
      ElseIf CO_DisabledTitaniumGP Then
        CO_advMessage(CO_Message11, CO_Message16, CO_tMsgBoxInformation, CO_tMsgBoxOKOnly, "", x)
      ElseIf CO_FreeVersion Then
        CO_advMessage(CO_Message21, CO_Message16, CO_tMsgBoxInformation, CO_tMsgBoxOKOnly, "", x)
      ElseIf CO_tnBillOfMaterialsWindow.ItemNumber.Value.Trim <> "" Then
        CO_advMessage(CO_Message138, CO_Message256, CO_tMsgBoxInformation, CO_tMsgBoxOKOnly, "", x)
      Else
        CO_sConnOpen()
        Tab = CO_tFalse
        Header = ""
        Try
          ReDim incols(5)
          ReDim types(5)
          ReDim cols(5)

          incols(0) = CO_tItemNumber
          incols(1) = CO_tSopType
          incols(2) = CO_tEffectiveFrom
          incols(3) = CO_tEffectiveTo
          incols(4) = CO_tHdrField4
          incols(5) = CO_tHdrField5

          types(0) = CO_tString
          types(1) = CO_tInteger
          types(2) = CO_tDate
          types(3) = CO_tDate
          types(4) = CO_tInteger
          types(5) = CO_tString

          cols(0) = 6
          cols(1) = 16
          cols(2) = 28
          cols(3) = 12
          cols(4) = 10
          cols(5) = 14

          ReDim field(11)
          ReDim fieldTypes(11)
          ReDim fieldCols(11)

          field(0) = CO_tComponent
          field(1) = CO_tSopNumber
          field(2) = CO_tCOAssembly
          field(3) = CO_tStatus
          field(4) = CO_tLineField4
          field(5) = CO_tComponentCalc
          field(6) = CO_tLineField6
          field(7) = CO_tScrapPercent
          field(8) = CO_tLineField8
          field(9) = CO_tCompEffectiveFrom
          field(10) = CO_tCompEffectiveTo
          field(11) = CO_tLineField11

          fieldTypes(0) = CO_tString
          fieldTypes(1) = CO_tInteger
          fieldTypes(2) = CO_tInteger
          fieldTypes(3) = CO_tInteger
          fieldTypes(4) = CO_tInteger
          fieldTypes(5) = CO_tInteger
          fieldTypes(6) = CO_tInteger
          fieldTypes(7) = CO_tNumeric
          fieldTypes(8) = CO_tString
          fieldTypes(9) = CO_tDate
          fieldTypes(10) = CO_tDate
          fieldTypes(11) = CO_tString

          fieldCols(0) = CO_tLenComponent
          fieldCols(1) = CO_tLenSopNumber
          fieldCols(2) = CO_tLenCOAssembly
          fieldCols(3) = CO_tLenStatus
          fieldCols(4) = CO_tLenLineField4
          fieldCols(5) = CO_tLenComponentCalc
          fieldCols(6) = CO_tLenLineField6
          fieldCols(7) = CO_tLenScrapPercent
          fieldCols(8) = CO_tLenLineField8
          fieldCols(9) = CO_tLenCompEffectiveFrom
          fieldCols(10) = CO_tLenCompEffectiveTo
          fieldCols(11) = CO_tLenLineField11

          For i = 0 To (resultsDB.Columns.Count - 6)
            ColumnName = CO_FixColumnName(resultsDB.Rows(0)(i).ToString)
            If ID_IV30401_ItemNumber.Contains(ColumnName) And ColumnName.Length > 8 Then
              resultsDB.Columns(i).ColumnName = CO_tItemNumber
            ElseIf Header_SOP30200_SopType.Contains(ColumnName) And ColumnName.Length > 5 Then
              resultsDB.Columns(i).ColumnName = CO_tSopType
            ElseIf Header_SOP30200_SopNumber.Contains(ColumnName) And ColumnName.Length > 5 Then
              resultsDB.Columns(i).ColumnName = CO_tSopNumber
            ElseIf ID_CO_tHdrBillAssyIM.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tCOAssembly
            ElseIf ID_CO_tHdrBillCompIM.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tComponent
            ElseIf ID_CO_tHdrBillStatus.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tStatus
            ElseIf ID_CO_tHdrLineField4.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tLineField4
            ElseIf ID_CO_tHdrBillCompCalc.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tComponentCalc
            ElseIf ID_CO_tHdrLineField6.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tLineField6
            ElseIf ID_CO_tHdrBillScrap.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tScrapPercent
            ElseIf ID_CO_tHdrEffectiveFrom.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tEffectiveFrom
            ElseIf ID_CO_tHdrEffectiveTo.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tEffectiveTo
            ElseIf ID_CO_tHdrCompEffectiveFrom.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tCompEffectiveFrom
            ElseIf ID_CO_tHdrCompEffectiveTo.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tCompEffectiveTo
            ElseIf ID_CO_tHdrLineField8.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tLineField8
            ElseIf ID_CO_tHdrField4.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tHdrField4
            ElseIf ID_CO_tHdrField5.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tHdrField5
            ElseIf ID_CO_tHdrLineField11.Contains(ColumnName) And ColumnName.Length > 4 Then
              resultsDB.Columns(i).ColumnName = CO_tLineField11
            End If
          Next

          If resultsDB.Columns.IndexOf(CO_tItemNumber) = CO_tNotFound Then
            CO_advMessage(CO_Message103, CO_Message104, CO_tMsgBoxInformation, CO_tMsgBoxOKOnly, "", x)
          Else
            For i = 0 To incols.Length - 1
              If resultsDB.Columns.IndexOf(incols(i)) = CO_tNotFound Then
                'bad column may have made it past the template test
                resultsDB.Columns.Add(incols(i))
              End If
            Next

            For i = 0 To field.Length - 1
              If resultsDB.Columns.IndexOf(field(i)) = CO_tNotFound Then
                resultsDB.Columns.Add(field(i))
              End If
            Next
            Sql1 = CO_tStringNull
            Sql1 = Sql1 & CO_tDeclare
            Sql1 = Sql1 & CO_tDeclareBom
            Sql1 = Sql1 & CO_tDeclareBomHeader
            Sql1 = Sql1 & CO_tDeclareBomLine
            Tab = CO_tFalse
            Header = CO_tBlankField
            For r = 1 To resultsDB.Rows.Count - 1
              If Header <> resultsDB.Rows(r).Item(CO_tItemNumber).ToString.ToUpper.Trim And resultsDB.Rows(r).Item(CO_tItemNumber).ToString.ToUpper.Trim <> "" Then
                Header = resultsDB.Rows(r).Item(CO_tItemNumber).ToString.ToUpper.Trim
                Tab = Tab + 1
                Sql1 = Sql1 & CO_tBomHeaderInsert
                For i = 0 To incols.Length - 1
                  Sql1 = Sql1 & incols(i).ToString.Trim & CO_tSqlComma
                Next i

                Sql1 = Mid(Sql1, 1, Len(Sql1) - 1) & ";SET @CO_FieldList='" & Right("00000" & LTrim(RTrim(Str(Tab))), CO_tLostPositions6) & "'+@CO_FieldList+';';" & vbCrLf

                For i = 0 To incols.Length - 1
                  If incols(i) = CO_tStatus Or incols(i) = CO_tSopType Then
                    Dim CO_cStatus As String = resultsDB.Rows(r).Item(incols(i)).ToString.ToUpper.ToUpper.Replace(" ", "").Replace("'", "").Trim
                    If CO_cStatus = CO_tActive OrElse CO_cStatus = CO_tActiveShort OrElse CO_cStatus = CO_tActiveAlt OrElse CO_cStatus = CO_tNoneDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tNoneDefault
                    ElseIf CO_cStatus = CO_tInactive OrElse CO_cStatus = CO_tInactiveShort OrElse CO_cStatus = CO_tInactiveAlt OrElse CO_cStatus = CO_tNumeric OrElse CO_cStatus = CO_tSecondDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tSecondDefault
                    ElseIf CO_cStatus = CO_tOnHOLD OrElse CO_cStatus = CO_tOnHoldShort OrElse CO_cStatus = CO_tOnHoldAlt OrElse CO_cStatus = CO_tThirdDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tThirdDefault
                    Else
                      resultsDB.Rows(r).Item(incols(i)) = CO_tNoneDefault
                    End If
                  End If

                  If incols(i) = CO_tStatus Then
                    Dim CO_cStatusCode As String = resultsDB.Rows(r).Item(incols(i)).ToString.ToUpper.Replace(" ", "").Replace("'", "").Trim
                    If CO_cStatusCode = CO_tActiveCode OrElse CO_cStatusCode = CO_tActiveShort OrElse CO_cStatusCode = CO_tActiveAlt OrElse CO_cStatusCode = CO_tNoneDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tNoneDefault
                    ElseIf CO_cStatusCode = CO_tInactive OrElse CO_cStatusCode = CO_tInactiveShort OrElse CO_cStatusCode = CO_tInactiveAlt OrElse CO_cStatusCode = CO_tNumeric OrElse CO_cStatusCode = CO_tSecondDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tSecondDefault
                    ElseIf CO_cStatusCode = CO_tOnHOLD OrElse CO_cStatusCode = CO_tOnHoldShort OrElse CO_cStatusCode = CO_tOnHoldAlt OrElse CO_cStatusCode = CO_tThirdDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tThirdDefault
                    Else
                      resultsDB.Rows(r).Item(incols(i)) = CO_tZeroDefault
                    End If
                  End If

                  If incols(i) = CO_tComponentCalc Then
                    Dim CO_cCalc As String = resultsDB.Rows(r).Item(incols(i)).ToString.ToUpper.ToUpper.Replace(" ", "").Replace("'", "").Trim
                    If CO_cCalc = CO_tFixed OrElse CO_cCalc = CO_tFixedShort OrElse CO_cCalc = CO_tFixedAlt OrElse CO_cCalc = CO_tNoneDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tNoneDefault
                    ElseIf CO_cCalc = CO_tPercent OrElse CO_cCalc = CO_tString OrElse CO_cCalc = CO_tPercentShort OrElse CO_cCalc = CO_tSecondDefault Then
                      resultsDB.Rows(r).Item(incols(i)) = CO_tSecondDefault
                    Else
                      resultsDB.Rows(r).Item(incols(i)) = CO_tNoneDefault
                    End If
                  End If

                  If types(i) = CO_tInteger Then
                    Sql1 = Sql1 + CO_PrepAmount(resultsDB.Rows(r).Item(incols(i)).ToString.Trim, CO_tSqlNumeric, CO_tNotsupplied) + CO_tSqlComma
                  ElseIf types(i) = CO_tNumeric Then
                    Sql1 = Sql1 + CO_PrepPercent(resultsDB.Rows(r).Item(incols(i)).ToString.Trim, CO_tSqlNumeric, CO_tNotsupplied) + CO_tSqlComma
                  ElseIf types(i) = CO_tDate Then
                    Sql1 = Sql1 & If(resultsDB.Rows(r).Item(incols(i)).ToString.Trim = "", CO_tSqlNumeric, CO_tSqlDateOpen & CO_PrepDate(resultsDB.Rows(r).Item(incols(i)).ToString.Trim, CO_tDefaultDate) & CO_tSqlDateClose) & CO_tSqlComma
                  Else
                    Sql1 = Sql1 & If(resultsDB.Rows(r).Item(incols(i)).ToString.Trim = "", CO_tSqlNumeric, CO_tSqlSinglequote & CO_PrepSql(resultsDB.Rows(r).Item(incols(i)).ToString.Trim, cols(i), "") & CO_tSqlSinglequote) & CO_tSqlComma
                  End If

                Next i

                Sql1 = Mid(Sql1, 1, Len(Sql1) - 1) & ";"
              End If

              Header = resultsDB.Rows(r).Item(CO_tItemNumber).ToString.ToUpper.Trim
              Sql1 = Sql1 & CO_tBomLineInsert
              For i = 0 To field.Length - 1
                Sql1 = Sql1 & field(i).ToString.Trim & CO_tSqlComma
              Next i

              Sql1 = Mid(Sql1, 1, Len(Sql1) - 1) & ";SET @CO_FieldList='" & Right("00000" & LTrim(RTrim(Str(Tab))), CO_tLostPositions6) & "'+@CO_FieldList+';';" & vbCrLf

              For i = 0 To field.Length - 1
                If field(i) = CO_tStatus Or field(i) = CO_tSopType Then
                  Dim CO_cLineStatus As String = resultsDB.Rows(r).Item(field(i)).ToString.ToUpper.Trim
                  If CO_cLineStatus = CO_tActive OrElse CO_cLineStatus = CO_tActiveShort OrElse CO_cLineStatus = CO_tActiveAlt OrElse CO_cLineStatus = CO_tNoneDefault Then
                    resultsDB.Rows(r).Item(field(i)) = CO_tNoneDefault
                  ElseIf CO_cLineStatus = CO_tInactive OrElse CO_cLineStatus = CO_tInactiveShort OrElse CO_cLineStatus = CO_tInactiveAlt OrElse CO_cLineStatus = CO_tNumeric OrElse CO_cLineStatus = CO_tSecondDefault Then
                    resultsDB.Rows(r).Item(field(i)) = CO_tSecondDefault
                  ElseIf CO_cLineStatus = CO_tOnHOLD OrElse CO_cLineStatus = CO_tOnHoldShort OrElse CO_cLineStatus = CO_tOnHoldAlt OrElse CO_cLineStatus = CO_tThirdDefault Then
                    resultsDB.Rows(r).Item(field(i)) = CO_tThirdDefault
                  Else
                    resultsDB.Rows(r).Item(field(i)) = CO_tNoneDefault
                  End If
                End If

                If field(i) = CO_tComponentCalc Then
                  Dim CO_cLineCalc As String = resultsDB.Rows(r).Item(field(i)).ToString.ToUpper.Trim.Replace(" ", "")
                  If CO_cLineCalc = CO_tFixed OrElse CO_cLineCalc = CO_tFixedShort OrElse CO_cLineCalc = CO_tFixedAlt OrElse CO_cLineCalc = CO_tNoneDefault Then
                    resultsDB.Rows(r).Item(field(i)) = CO_tNoneDefault
                  ElseIf CO_cLineCalc = CO_tPercent OrElse CO_cLineCalc = CO_tString OrElse CO_cLineCalc = CO_tPercentShort OrElse CO_cLineCalc = CO_tSecondDefault Then
                    resultsDB.Rows(r).Item(field(i)) = CO_tSecondDefault
                  Else
                    resultsDB.Rows(r).Item(field(i)) = CO_tNoneDefault
                  End If
                End If

                If field(i) = CO_tEffectiveFrom Or field(i) = CO_tCompEffectiveFrom Then
                  If resultsDB.Rows(r).Item(field(i)).ToString.ToUpper.Trim = "" Then
                    resultsDB.Rows(r).Item(field(i)) = CO_tDefaultDate
                  End If
                End If

                If field(i) = CO_tEffectiveTo Or field(i) = CO_tCompEffectiveTo Then
                  If resultsDB.Rows(r).Item(field(i)).ToString.ToUpper.Trim = "" Then
                    resultsDB.Rows(r).Item(field(i)) = CO_tDefaultDate
                  End If
                End If

                If fieldTypes(i) = CO_tInteger Then
                  Sql1 = Sql1 + CO_PrepAmount(resultsDB.Rows(r).Item(field(i)).ToString.Trim, CO_tSqlNumeric, CO_tNotsupplied) + CO_tSqlComma
                ElseIf fieldTypes(i) = CO_tNumeric Then
                  Sql1 = Sql1 + CO_PrepPercent(resultsDB.Rows(r).Item(field(i)).ToString.Trim, CO_tSqlNumeric, CO_tNotsupplied) + CO_tSqlComma
                ElseIf fieldTypes(i) = CO_tDate Then
                  Sql1 = Sql1 & If(resultsDB.Rows(r).Item(field(i)).ToString.Trim = "", CO_tSqlNumeric, CO_tSqlDateOpen & CO_PrepDate(resultsDB.Rows(r).Item(field(i)).ToString.Trim, CO_tDefaultDate) & CO_tSqlDateClose) & CO_tSqlComma
                Else
                  Sql1 = Sql1 & If(resultsDB.Rows(r).Item(field(i)).ToString.Trim = "", CO_tSqlNumeric, CO_tSqlSinglequote & CO_PrepSql(resultsDB.Rows(r).Item(field(i)).ToString.Trim, fieldCols(i), "") & CO_tSqlSinglequote) & CO_tSqlComma
                End If
              Next i

              Sql1 = Mid(Sql1, 1, Len(Sql1) - 1) & ";"
            Next

            CO_sConnOpen()
            InvalidsSQL.Connection = CO_sConn

            If CO_DebugEnabled Then
              InvalidsSQL.CommandText = Sql1 + vbCrLf + "Print @CO_FieldList"
              Reader = InvalidsSQL.ExecuteReader

              xForm = New CO_advTitaniumGP_frmPasteData
              xForm.CO_sReaderResults = Reader
              xForm.Show()
              Reader.Close()
            Else
              Sql1 = Sql1 & CO_tBomExecute
              Sql1 = Sql1 & CO_tDeclare
              Sql1 = Sql1 & CO_tDeclareBom
              Sql1 = Sql1 & CO_tSqlEnd1

              InvalidsSQL.CommandText = CO_tSqlClearWork
              InvalidsSQL.ExecuteNonQuery()
              InvalidsSQL.CommandText = CO_tSqlPrepareWork
              InvalidsSQL.ExecuteNonQuery()

              InvalidsSQL.Connection = CO_sConn
              InvalidsSQL.CommandType = CommandType.Text
              InvalidsSQL.CommandText = Sql1
              InvalidsSQL.Parameters.Add(CO_tParmUserDate, SqlDbType.DateTime)
              InvalidsSQL.Parameters(CO_tParmUserDate).Direction = ParameterDirection.Input
              InvalidsSQL.Parameters(CO_tParmUserDate).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value
              InvalidsSQL.Parameters.Add(CO_tParmSession, SqlDbType.Int)
              InvalidsSQL.Parameters(CO_tParmSession).Direction = ParameterDirection.Input
              InvalidsSQL.Parameters(CO_tParmSession).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value
              InvalidsSQL.Parameters.Add(CO_tParmItemNumber, SqlDbType.VarChar, 31)
              InvalidsSQL.Parameters(CO_tParmItemNumber).Direction = ParameterDirection.Output
              InvalidsSQL.Parameters.Add(CO_tParmBillStatus, SqlDbType.Int)
              InvalidsSQL.Parameters(CO_tParmBillStatus).Direction = ParameterDirection.Output
              InvalidsSQL.Parameters.Add(CO_tParmMessage, SqlDbType.VarChar, 255)
              InvalidsSQL.Parameters(CO_tParmMessage).Direction = ParameterDirection.Output
              InvalidsSQL.CommandTimeout = CO_TGPSQLTimeout
              InvalidsSQL.ExecuteNonQuery()

              resultsSQL = InvalidsSQL.Parameters(CO_tParmMessage).Value.ToString
              CO_cTemp = InvalidsSQL.Parameters(CO_tParmItemNumber).Value.ToString
              CO_iBillStatus = CInt(InvalidsSQL.Parameters(CO_tParmBillStatus).Value.ToString)

              InvalidsSQL.CommandText = CO_tSqlClearWork
              InvalidsSQL.ExecuteNonQuery()

              If CO_cTemp.Trim <> "" Then
                CO_tnBillOfMaterialsWindow.ItemNumber.Value = CO_cTemp.Trim
                CO_tnBillOfMaterialsWindow.ItemNumber.RunValidate()
                CO_tnBillOfMaterialsWindow.BillStatus.Value = CShort(CO_iBillStatus)
                CO_tnBillOfMaterialsWindow.BillStatus.RunValidate()
              Else
                CO_advMessage(resultsSQL.Trim, CO_Message256, CO_tMsgBoxInformation, CO_tMsgBoxOKOnly, "", Color.LimeGreen)
              End If
            End If
          End If
        Catch ex
          CO_advMessage(ex.Message, ID_CO_tWinBillOfMaterials, CO_tMsgBoxCritical, CO_tMsgBoxOKOnly, "", Color.Red)
        End Try
      End If
    End If
  End Sub
#End Region
End Class
End Namespace
