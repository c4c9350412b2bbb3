Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

  Public Shared Sub CO_SalesTerritoryPaste(ByVal e As Object, ByVal g As System.EventArgs)

    Dim sSql As New System.Data.SqlClient.SqlCommand
    Dim CO_dt As New DataTable

    CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False

    'Check if the user has copy paste enabled.
    If ((CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = 0) And (CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = 0)) Then

      CO_advTitaniumGP_TitaniumGP.CO_advMessage("You do not have 'Copy & Paste' feature registered", "Northwind Copy & Paste Feature ", CO_advmColorforeGround, CO_advmColorBackGround, CO_advMessageOutControl, System.Drawing.Color.Red)

    ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(CO_dt) Then

      If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("GL20000", "CO_advBuyerIDTable", CO_advmTemplateImport, CO_advmTemplateCurrent, CO_advmTemplateVersion) = 1 Then CO_advTitaniumGP_tgpPasteTemplates.CO_GetSalesTerritoryTemplate()

    ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then

      CO_advTitaniumGP_TitaniumGP.CO_advMessage("Your 'Titanium for GP' is disabled.", "Northwind 'Titanium for GP' License status", CO_advmColorforeGround, _
                     CO_advmColorBackGround, "")

    ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then

      CO_advTitaniumGP_TitaniumGP.CO_advMessage("Your 'Titanium for GP' license is a 'Free version', most module features are operational, please call Northwind Support 555.010.0100 to receive a permanent license.", _
        "Northwind 'Titanium for GP' License status", CO_advmColorforeGround, CO_advmColorBackGround, "")

    Else

      CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

      If CO_advTitaniumGP_TitaniumGP.CO_tnTerritoryWindow.IsChanged Then

        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Current salesperson window have been changed but not commited to the data base, do you want to overwrite these changes?", "Working on a window", CO_advmColorforeGround, _
                       CO_advmColorBackGround, "")

      Else

        Try
          Dim ColumnsName(23) As String 'Contains every single sales territory field.
          Dim ColumnsType(23) As String 'Contains the type of the field i.e amount, date or string
          Dim ColumnsSize(23) As Integer 'Contains every sales territory field size.
          Dim SalesTerritoryID As String
          Dim NumberIndex As Integer
          Dim SqlStatement As String
          Dim RowIndex As Integer
          Dim SqlStatem As String
          Dim MaxNoteIndex As String

          ColumnsName(0) = "SalesTerritoryID"
          ColumnsName(1) = "SalesPerson"
          ColumnsName(2) = "Description"
          ColumnsName(3) = "Inactive"
          ColumnsName(4) = "SalesPersonType"
          ColumnsName(5) = "SalesCode"
          ColumnsName(6) = "AllowAllocation"
          ColumnsName(7) = "AllowPickList"
          ColumnsName(8) = "BackOrder"
          ColumnsName(9) = "ShipCompleteDoc"
          ColumnsName(10) = "Location"
          ColumnsName(11) = "SHIPMTHD"
          ColumnsName(12) = "AddressCode"
          ColumnsName(13) = "NoteText"
          ColumnsName(14) = "PriceGroup"
          ColumnsName(15) = "DiscGroup"
          ColumnsName(16) = "WareHouse"
          ColumnsName(17) = "PriceBook"
          ColumnsName(18) = "OwnershipCode"
          ColumnsName(19) = "OwnerShipNew"
          ColumnsName(20) = "OwnershipValue"
          ColumnsName(21) = "OwnershipDate"
          ColumnsName(22) = "USERDEF1"
          ColumnsName(23) = "USERDEF2"

          ColumnsType(0) = "String"
          ColumnsType(1) = "String"
          ColumnsType(2) = "String"
          ColumnsType(3) = "String"
          ColumnsType(4) = "String"
          ColumnsType(5) = "String"
          ColumnsType(6) = "String"
          ColumnsType(7) = "Amount"
          ColumnsType(8) = "Amount"
          ColumnsType(9) = "Amount"
          ColumnsType(10) = "String"
          ColumnsType(11) = "String"
          ColumnsType(12) = "String"
          ColumnsType(13) = "Amount"
          ColumnsType(14) = "Amount"
          ColumnsType(15) = "Amount"
          ColumnsType(16) = "Amount"
          ColumnsType(17) = "Date"
          ColumnsType(18) = "Date"
          ColumnsType(19) = "String"
          ColumnsType(20) = "String"
          ColumnsType(21) = "String"
          ColumnsType(22) = "String"
          ColumnsType(23) = "String"

          ColumnsSize(0) = 15
          ColumnsSize(1) = 31
          ColumnsSize(2) = 1
          ColumnsSize(3) = 1
          ColumnsSize(4) = 15
          ColumnsSize(5) = 1
          ColumnsSize(6) = 1
          ColumnsSize(7) = 1
          ColumnsSize(8) = 1
          ColumnsSize(9) = 11
          ColumnsSize(10) = 15
          ColumnsSize(11) = 15
          ColumnsSize(12) = 100
          ColumnsSize(13) = 2
          ColumnsSize(14) = 2
          ColumnsSize(15) = 2
          ColumnsSize(16) = 2
          ColumnsSize(17) = 2
          ColumnsSize(18) = 2
          ColumnsSize(19) = 2
          ColumnsSize(20) = 33
          ColumnsSize(21) = 101
          ColumnsSize(22) = 101
          ColumnsSize(23) = 9

          For NumberIndex = 0 To CO_dt.Columns.Count - 1 Step 1
            SalesTerritoryID = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_dt.Rows(0)(NumberIndex).ToString)
            If CO_rBuyerAltTableCPY.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 2 Then
              CO_dt.Columns(NumberIndex).ColumnName = "SalesTerritoryID" '#1
            ElseIf CO_rBuyerFunCPY.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 9 Then
              CO_dt.Columns(NumberIndex).ColumnName = "SalesPerson" '2
            ElseIf CO_rTerritoryAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 5 Then
              CO_dt.Columns(NumberIndex).ColumnName = "Description" '3
            ElseIf CO_rCust_InactAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 7 Then
              CO_dt.Columns(NumberIndex).ColumnName = "Inactive" '4
            ElseIf CO_rClassCustAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 3 Then
              CO_dt.Columns(NumberIndex).ColumnName = "SalesPersonType" '5
            ElseIf CO_rSlesCodeAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 6 Then
              CO_dt.Columns(NumberIndex).ColumnName = "SalesCode" '6
            ElseIf CO_rAllowAllocationAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 6 Then
              CO_dt.Columns(NumberIndex).ColumnName = "AllowAllocation" '7
            ElseIf CO_rAllowPLAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 2 Then
              CO_dt.Columns(NumberIndex).ColumnName = "AllowPickList" '8
            ElseIf CO_rAllowBOAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 2 Then
              CO_dt.Columns(NumberIndex).ColumnName = "BackOrder" '9
            ElseIf CO_rShipCompleteAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 2 Then
              CO_dt.Columns(NumberIndex).ColumnName = "ShipCompleteDoc" '10
            ElseIf CO_rCust_LCAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 9 Then
              CO_dt.Columns(NumberIndex).ColumnName = "Location" '11
            ElseIf CO_rSdpmtAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 11 Then
              CO_dt.Columns(NumberIndex).ColumnName = "SHIPMTHD" '12
            ElseIf CO_rAddressCodeAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 8 Then
              CO_dt.Columns(NumberIndex).ColumnName = "AddressCode" '13
            ElseIf CO_rCust_NoteAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 8 Then
              CO_dt.Columns(NumberIndex).ColumnName = "NoteText" '14
            ElseIf CO_rPriceGroupAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 9 Then
              CO_dt.Columns(NumberIndex).ColumnName = "PriceGroup" '15
            ElseIf CO_rDiscCodeAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 9 Then
              CO_dt.Columns(NumberIndex).ColumnName = "DiscGroup" '16
            ElseIf CO_rWareHouseAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 6 Then
              CO_dt.Columns(NumberIndex).ColumnName = "WareHouse" '17
            ElseIf CO_rPrBk_SalespAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 6 Then
              CO_dt.Columns(NumberIndex).ColumnName = "PriceBook" '18
            ElseIf CO_rTerrOwnSocCodeAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 12 Then
              CO_dt.Columns(NumberIndex).ColumnName = "OwnershipCode" '19
            ElseIf CO_rTerrOwnSocPartyItAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 12 Then
              CO_dt.Columns(NumberIndex).ColumnName = "OwnerShipNew" '20
            ElseIf CO_rTerrOwnSocOwnerValAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 12 Then
              CO_dt.Columns(NumberIndex).ColumnName = "OwnershipValue" '21
            ElseIf CO_rTerrOwnSocOwnerDtAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 12 Then
              CO_dt.Columns(NumberIndex).ColumnName = "OwnershipDate" '22
            ElseIf CO_rTerrUsertextAlt.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 6 Then
              CO_dt.Columns(NumberIndex).ColumnName = "USERDEF1" '23
            ElseIf CO_rTerrUsertextAlt2.Contains(SalesTerritoryID) And SalesTerritoryID.Length > 6 Then
              CO_dt.Columns(NumberIndex).ColumnName = "USERDEF2" '24
            End If
          Next

          Dim HasTerritoryID As Boolean = CO_dt.Columns.IndexOf("SalesTerritoryID") <> -1
          For NumberIndex = 0 To ColumnsName.Length - 1 Step 1
            If CO_dt.Columns.IndexOf(ColumnsName(NumberIndex)) = -1 Then
              CO_dt.Columns.Add(ColumnsName(NumberIndex))
            End If
          Next

          If Not HasTerritoryID Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("There is no account segment in the table you are importing to do a paste by account," & Chr(13) & Chr(13) & _
             "You can paste using the SmartList", "Format Error!", CO_advmColorforeGround, CO_advmColorBackGround, "")
          Else
            SqlStatement = ""
            SqlStatement &= ""
            SqlStatement &= ""
            SqlStatem = "INSERT INTO " & CO_TerritoryLineTable & " ("
            For NumberIndex = 0 To ColumnsName.Length - 1 Step 1
              SqlStatem &= ColumnsName(NumberIndex).ToString.Trim & ", "
            Next
            SqlStatem = Mid(SqlStatem, 1, Len(SqlStatem) - 2) & ") Values ("

            For RowIndex = 1 To CO_dt.Rows.Count - 1 Step 1
              SqlStatement &= SqlStatem
              For NumberIndex = 0 To ColumnsName.Length - 1 Step 1

                If ColumnsType(NumberIndex) = "Amount" Then
                  SqlStatement = SqlStatement + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_dt.Rows(RowIndex)(ColumnsName(NumberIndex)).ToString.Trim) + ", "
                ElseIf ColumnsType(NumberIndex) = "Date" Then
                  SqlStatement = SqlStatement & If(CO_dt.Rows(RowIndex)(ColumnsName(NumberIndex)).ToString.Trim = "", "", _
                    "" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(CO_dt.Rows(RowIndex)(ColumnsName(NumberIndex)).ToString.Trim) & "") & ", "
                ElseIf ColumnsType(NumberIndex) = "String" Then
                  SqlStatement = SqlStatement & CO_advTitaniumGP_tgpFunctions.CO_PrepString(CO_dt.Rows(RowIndex)(ColumnsName(NumberIndex)).ToString.Trim, ColumnsSize(NumberIndex), "") & ", "
                Else
                  SqlStatement = SqlStatement & If(CO_dt.Rows(RowIndex)(ColumnsName(NumberIndex)).ToString.Trim = "", "", _
                    "" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(CO_dt.Rows(RowIndex)(ColumnsName(NumberIndex)).ToString.Trim, ColumnsSize(NumberIndex), "") & "") & ", "
                End If
              Next
              SqlStatement = Mid(SqlStatement, 1, Len(SqlStatement) - 2) & ") "
            Next
            SqlStatement &= ""
            SqlStatement &= ""
            SqlStatement &= ""

            sSql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sSql.CommandText = "if exists (SELECT * FROM  tempdb.dbo.sysobjects o WHERE o.xtype in ('U') and o.id = object_id(N'tempdb..##tfCopyNotes')) drop table ##tfCopyNotes;"
            sSql.ExecuteNonQuery()

            sSql.CommandText = "create table ##tfCopyNotes(SerieID Varchar(6))"
            sSql.ExecuteNonQuery()

            sSql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sSql.CommandType = CommandType.Text
            sSql.CommandText = SqlStatement
            sSql.Parameters.Add("@MaxNoteIndex", SqlDbType.Money, 13)
            sSql.Parameters("@MaxNoteIndex").Direction = ParameterDirection.Output
            sSql.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            sSql.ExecuteNonQuery()
            MaxNoteIndex = sSql.Parameters("@MaxNoteIndex").Value.ToString

            sSql.CommandText = "if exists (SELECT * FROM  tempdb.dbo.sysobjects o WHERE o.xtype in ('U') and o.id = object_id(N'tempdb..##tfCopyNotes')) drop table ##tfCopyNotes;"
            sSql.ExecuteNonQuery()

            CO_advTitaniumGP_TitaniumGP.CO_advMessage(MaxNoteIndex.Trim, "Total Number of Batches", CO_advmColorforeGround, CO_advmColorBackGround, _
             "", Color.LimeGreen)

            Clipboard.Clear()
          End If
        Catch ex As Exception
          CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Format Error!", CO_advmColorforeGround, CO_advmColorBackGround, "", Color.Red)
        End Try
      End If
    End If

  End Sub

End Class
End Namespace
