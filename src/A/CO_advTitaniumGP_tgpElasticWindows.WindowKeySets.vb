Imports System.Data.SqlClient
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Window key sets"

    ' The key columns of each window's linked tables, as the select list that
    ' CO_GetKeysFromElasticWindow reads from the cross-reference row: a literal holding the
    ' columns in the order the host window hands its key values to CO_DisplayRecord.
    Public Const CO_sKYAccountMaintenance As String = "'ACTNUMST'"
    Public Const CO_sKYActiveItemMaintenance As String = "'ITEMNMBR'"
    Public Const CO_sKYAnalyticalTrxDimCode As String = "'aaTrxDim,aaTrxDimCode'"
    Public Const CO_sKYBOMEstimateCodeMaintenance As String = "'ITEMNMBR,PPN_I'"
    Public Const CO_sKYCompanySetup As String = "'CMPANYID'"
    Public Const CO_sKYCustomerAddressMaintenance As String = "'CUSTNMBR,ADRSCODE'"
    Public Const CO_sKYCustomerItemMaint As String = "'CUSTNMBR,ITEMNMBR'"
    Public Const CO_sKYCustomerMaintenance As String = "'CUSTNMBR'"
    Public Const CO_sKYEditPayablesBatch As String = "'CHEKNMBR,VENDORID,DISTREF'"
    Public Const CO_sKYEmployeeBenefit As String = "'EMPLOYID,BENEFITCODE'"
    Public Const CO_sKYEmployeeDeduction As String = "'EMPLOYID,DEDCTCOD'"
    Public Const CO_sKYEmployeeMaintenance As String = "'EMPLOYID'"
    Public Const CO_sKYGLSegmentNumber As String = "'SGMTNUMB,SGMNTID'"
    Public Const CO_sKYHRApplicant As String = "'ciapplid'"
    Public Const CO_sKYHRDisciplineDate As String = "'DYEMPID,DYDISID'"
    Public Const CO_sKYInTransit As String = "'ORDDOCID,TRNSFLOC,LOCNCODE,ITEMNMBR,LNITMSEQ'"
    Public Const CO_sKYInternetAddress As String = "'Master_Type,Master_ID,ADRSCODE'"
    Public Const CO_sKYInventoryTransHistorical As String = "'IVDOCTYP,IVDOCNBR,ITEMNMBR'"
    Public Const CO_sKYInventoryTransLot As String = "'IVDOCNBR,IVDOCTYP,ITEMNMBR,TRXQTY,SERLTNUM,QTY'"
    Public Const CO_sKYInventoryTransSerial As String = "'IVDOCNBR,IVDOCTYP,ITEMNMBR,TRXQTY,SERLTNUM'"
    Public Const CO_sKYItemQuantitiesMaintenance As String = "'ITEMNMBR,LOCNCODE'"
    Public Const CO_sKYItemResourcePlan As String = "'ITEMNMBR,LOCNCODE,BUYERID,PLANNERID'"
    Public Const CO_sKYIvBinToBinTransfer As String = "'IVDOCNBR,ITEMNMBR,LOCNCODE,FROMBIN,TOBIN'"
    Public Const CO_sKYLotNumberInquiry As String = "'ITEMNMBR,LOTNUMBR'"
    Public Const CO_sKYMOEntry As String = "'MANPRODNUM,ITEMNMBR'"
    Public Const CO_sKYManufacturingOrderHistorical As String = "'TRX_ID,ITEMNMBR,CMPITNUM'"
    Public Const CO_sKYPOPInvoices As String = "'POPRCTNM,VENDORID,ITEMNMBR,PONUMBER,POPTYPE,RCPTLNNM'"
    Public Const CO_sKYPORequisition As String = "'PRONumber,ITEMNMBR'"
    Public Const CO_sKYPayablesHistorical As String = "'DOCTYPE,VCHRNMBR,VENDORID'"
    Public Const CO_sKYPayablesTransactionEntry As String = "'DOCTYPE,VCHRNMBR,VENDORID'"
    Public Const CO_sKYPayablesTransactionEntryDist As String = "'DOCTYPE,VCHRNMBR,ACTNUMST,DISTTYPE'"
    Public Const CO_sKYPaymentTermsMaintenance As String = "'PYMTRMID'"
    Public Const CO_sKYPurchaseOrderHistorical As String = "'PONUMBER,VENDORID,ITEMNMBR'"
    Public Const CO_sKYPurchaseOrderReceiptHistorical As String = "'POPRCTNM,ACTNUMST,SEQNUMBR'"
    Public Const CO_sKYPurchaseOrderReceiptSerialLot As String = "'POPRCTNM,RCPTLNNM,ITEMNMBR,SERLTNUM'"
    Public Const CO_sKYPurchaseOrderReceiptTransactionEntry As String = "'POPRCTNM,VENDORID,ITEMNMBR,RCPTLNNM'"
    Public Const CO_sKYRMAEntry As String = "'RMARTNNM,CUSTNMBR'"
    Public Const CO_sKYRMAEntryLine As String = "'RMARTNNM,CUSTNMBR,ITEMNMBR'"
    Public Const CO_sKYRMCashReceipt As String = "'CUSTNMBR,DOCNUMBR,RMDTYPAL'"
    Public Const CO_sKYReceivablesTransactionEntry As String = "'RMDTYPAL,DOCNUMBR,CUSTNMBR'"
    Public Const CO_sKYSalesProspectMaintenance As String = "'PROSPID'"
    Public Const CO_sKYSalesSerialEntry As String = "'SOPTYPE,SOPNUMBE,ITEMNMBR,CMPNTSEQ,SERLTNUM,LNITMSEQ'"
    Public Const CO_sKYSalesTerritoryMaint As String = "'TERRITOR'"
    Public Const CO_sKYSalesTransactionEntry As String = "'SOPTYPE,SOPNUMBE,CUSTNMBR'"
    Public Const CO_sKYSalespersonMaint As String = "'SLPRSNID'"
    Public Const CO_sKYSerialNumberInquiry As String = "'ITEMNMBR,SERLNMBR'"
    Public Const CO_sKYSiteBinMaint As String = "'LOCNCODE,BIN'"
    Public Const CO_sKYSiteMaintenance As String = "'LOCNCODE'"
    Public Const CO_sKYTransEntry As String = "'JRNENTRY,DOCNUMBR,ACTINDX'"
    Public Const CO_sKYUserMaintenance As String = "'USERID'"
    Public Const CO_sKYVendorAddressMaintenance As String = "'VENDORID,ADRSCODE'"
    Public Const CO_sKYVendorMaintenance As String = "'VENDORID'"

    ''' <summary>
    ''' The key columns of one linked table of the window: the list its cross-reference row gave
    ''' (CO_SQLObjectKeys), else the window's own key set.
    ''' </summary>
    Friend Shared Function CO_ElasticKeyColumns(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic, ByVal CO_sTable As String) As String()
        Dim CO_sKeys As String = ""
        If CO_fElastic.CO_SQLObjectName IsNot Nothing AndAlso CO_fElastic.CO_SQLObjectKeys IsNot Nothing Then
            Dim i As Integer = CO_fElastic.CO_SQLObjectName.IndexOf(CO_sTable)
            If i >= 0 AndAlso i < CO_fElastic.CO_SQLObjectKeys.Count AndAlso CO_fElastic.CO_SQLObjectKeys(i) IsNot Nothing Then CO_sKeys = CO_fElastic.CO_SQLObjectKeys(i).ToString.Trim
        End If
        If CO_sKeys = "" Then CO_sKeys = CO_GetElasticWindowKeys(CO_fElastic.CO_pScreenTitle).Trim("'"c)
        Return CO_sKeys.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(k) k.Trim).ToArray
    End Function

#End Region

#Region "Custom fields of a linked table"

    ''' <summary>
    ''' Puts one input per custom column of the linked table on its tab page, in the page's
    ''' CO_FieldsPanel that CO_ClearExtensionForm clears: named and tagged after the column, beside
    ''' its caption on the page; a check box for a bit column, a text box for the others, and beside a
    ''' date column's box the button that opens the date picker. The key columns are the host record's
    ''' and get no input. A user edit marks the window changed. The page also holds what the window's
    ''' other readers look for on it: the (empty) "notes" container the clearing reads and the table's
    ''' name in "DFCO_txt0" for the data grid.
    ''' </summary>
    Public Shared Sub CO_ShowAdditionalFields(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic, ByVal CO_bInactive As Boolean, ByVal CO_sFriendlyName As String, ByVal CO_sSQLType As String, ByVal CO_tpPage As TabPage, ByVal CO_sTable As String)
        Dim CO_sKeys() As String = CO_ElasticKeyColumns(CO_fElastic, CO_sTable)
        Dim CO_iTop As Integer = 8
        If Not CO_tpPage.Controls.ContainsKey(CO_FieldsPanel) Then
            CO_tpPage.Controls.Add(New Panel With {.Name = CO_FieldsPanel, .Left = 124, .Width = Math.Max(100, CO_tpPage.ClientSize.Width - 124), .Height = CO_tpPage.ClientSize.Height, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .AutoScroll = True})
            CO_tpPage.Controls.Add(New Panel With {.Name = "notes", .Visible = False})
            CO_tpPage.Controls.Add(New TextBox With {.Name = "DFCO_txt0", .Text = CO_sTable, .Visible = False})
        End If
        Dim CO_pnl As Control = CO_tpPage.Controls(CO_FieldsPanel)
        CO_sConnOpen(False)
        Using CO_cmd As New SqlCommand("SELECT * FROM [" & CO_sTable.Replace("]", "]]") & "] WHERE 1 = 0", CO_sConn)
            Using CO_rdr As SqlDataReader = CO_cmd.ExecuteReader(CommandBehavior.SchemaOnly)
                For i As Integer = 0 To CO_rdr.FieldCount - 1
                    Dim CO_sColumn As String = CO_rdr.GetName(i)
                    If CO_sKeys.Contains(CO_sColumn, StringComparer.OrdinalIgnoreCase) OrElse CO_pnl.Controls.ContainsKey(CO_sColumn) Then Continue For
                    Dim CO_lbl As New Label With {.Name = CO_Label & CO_sColumn, .Text = CO_sColumn, .Left = 8, .Top = CO_iTop + 3, .Width = 110}
                    Dim CO_input As Control
                    Dim CO_iWidth As Integer = Math.Max(80, CO_pnl.ClientSize.Width - 8)
                    If CO_rdr.GetFieldType(i) Is GetType(Boolean) Then
                        Dim CO_chk As New CheckBox
                        AddHandler CO_chk.CheckedChanged, Sub(s, a) CO_ElasticFieldChanged(CO_fElastic)
                        CO_input = CO_chk
                    Else
                        Dim CO_txt As New TextBox
                        AddHandler CO_txt.TextChanged, Sub(s, a) CO_ElasticFieldChanged(CO_fElastic)
                        CO_input = CO_txt
                        If CO_rdr.GetFieldType(i) Is GetType(DateTime) Then
                            CO_iWidth -= 28
                            Dim CO_btn As New Button With {.Name = "btnCalendar" & CO_sColumn, .Image = Global.My.Resources.Resources.Field_Calendar, .Left = CO_iWidth + 2, .Top = CO_iTop, .Width = 24, .Height = CO_txt.Height}
                            AddHandler CO_btn.Click, Sub(s, a) CO_PickDate(CO_txt)
                            CO_pnl.Controls.Add(CO_btn)
                        End If
                    End If
                    CO_input.Name = CO_sColumn
                    CO_input.Tag = CO_sColumn
                    CO_input.Left = 0
                    CO_input.Top = CO_iTop
                    CO_input.Width = CO_iWidth
                    CO_input.Enabled = Not CO_bInactive
                    CO_tpPage.Controls.Add(CO_lbl)
                    CO_pnl.Controls.Add(CO_input)
                    CO_iTop += 26
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The date picker of a date input: frmCalendar opens on the input's date (CO_ReturnDate) and
    ''' the date picked in it comes back into the input.
    ''' </summary>
    Private Shared Sub CO_PickDate(ByVal CO_txt As Control)
        CO_ReturnDate = CO_txt.Text
        Using CO_fCalendar As New CO_advTitaniumGP_frmCalendar
            CO_fCalendar.ShowDialog()
        End Using
        CO_txt.Text = CO_ReturnDate
    End Sub

    Private Shared Sub CO_ElasticFieldChanged(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic)
        If CO_AllowChangeWindowStatus Then Exit Sub
        CO_fElastic.CO_AmIChanged = True
        CO_fElastic.CO_lblChanged.Visible = True
    End Sub

    Private Shared Function CO_ElasticPage(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic, ByVal i As Integer) As TabPage
        If CO_fElastic.CO_ElasticName Is Nothing OrElse i >= CO_fElastic.CO_ElasticName.Count Then Return Nothing
        Return CO_fElastic.CO_advTabControl.TabPages(CStr(CO_fElastic.CO_ElasticName(i)))
    End Function

    Private Shared Function CO_ElasticWhere(ByVal CO_sKeys() As String, ByVal CO_cmd As SqlCommand, ByVal CO_sValues() As String) As String
        Dim CO_sWhere As New List(Of String)
        For k As Integer = 0 To CO_sKeys.Length - 1
            CO_sWhere.Add("[" & CO_sKeys(k) & "] = @k" & k)
            CO_cmd.Parameters.AddWithValue("@k" & k, If(k < CO_sValues.Length, If(CO_sValues(k), ""), "").ToString.Trim)
        Next
        Return String.Join(" AND ", CO_sWhere)
    End Function

#End Region

#Region "Display and update the record"

    ''' <summary>
    ''' Shows the host record's custom fields in its extension window: the host window hands its
    ''' key values (in the order of the window's key set), they become the window's keys, and each
    ''' linked table's row for them fills the inputs of its tab page. A table with no row for the
    ''' keys shows empty inputs with the configured defaults. CO_oDisplay is the caller's own
    ''' marker (a flag or the caller's name) and does not change what is shown.
    ''' </summary>
    Public Shared Function CO_DisplayRecord(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic, Optional ByVal CO_oDisplay As Object = Nothing, _
                                            Optional ByVal CO_sKey1 As String = "", Optional ByVal CO_sKey2 As String = "", _
                                            Optional ByVal CO_sKey3 As String = "", Optional ByVal CO_sKey4 As String = "", _
                                            Optional ByVal CO_sKey5 As String = "", Optional ByVal CO_sKey6 As String = "") As Object
        If CO_fElastic Is Nothing OrElse CO_fElastic.IsDisposed Then Return False
        Dim CO_sValues() As String = {CO_sKey1, CO_sKey2, CO_sKey3, CO_sKey4, CO_sKey5, CO_sKey6}
        CO_fElastic.CO_Key1 = CO_sKey1 : CO_fElastic.CO_Key2 = CO_sKey2 : CO_fElastic.CO_Key3 = CO_sKey3
        CO_fElastic.CO_Key4 = CO_sKey4 : CO_fElastic.CO_Key5 = CO_sKey5 : CO_fElastic.CO_Key6 = CO_sKey6
        CO_fElastic.CO_CurrentKey1 = CO_sKey1 : CO_fElastic.CO_CurrentKey2 = CO_sKey2 : CO_fElastic.CO_CurrentKey3 = CO_sKey3
        CO_fElastic.CO_CurrentKey4 = CO_sKey4 : CO_fElastic.CO_CurrentKey5 = CO_sKey5 : CO_fElastic.CO_CurrentKey6 = CO_sKey6
        If CO_fElastic.CO_SQLObjectName Is Nothing Then Return False
        Dim CO_bAllow As Boolean = CO_AllowChangeWindowStatus
        ' Filling the inputs is no user edit.
        CO_AllowChangeWindowStatus = True
        Try
            CO_sConnOpen(False)
            For i As Integer = 0 To CO_fElastic.CO_SQLObjectName.Count - 1
                Dim CO_tpPage As TabPage = CO_ElasticPage(CO_fElastic, i)
                If CO_tpPage Is Nothing Then Continue For
                Dim CO_sTable As String = CStr(CO_fElastic.CO_SQLObjectName(i))
                Dim CO_sKeys() As String = CO_ElasticKeyColumns(CO_fElastic, CO_sTable)
                If CO_sKeys.Length = 0 Then Continue For
                Dim CO_bFound As Boolean = False
                Using CO_cmd As New SqlCommand With {.Connection = CO_sConn}
                    CO_cmd.CommandText = "SELECT * FROM [" & CO_sTable.Replace("]", "]]") & "] WHERE " & CO_ElasticWhere(CO_sKeys, CO_cmd, CO_sValues)
                    Using CO_rdr As SqlDataReader = CO_cmd.ExecuteReader
                        CO_bFound = CO_rdr.Read
                        For f As Integer = 0 To CO_rdr.FieldCount - 1
                            Dim CO_found() As Control = CO_tpPage.Controls.Find(CO_rdr.GetName(f), True)
                            If CO_found.Length = 0 Then Continue For
                            CO_SetElasticValue(CO_found(0), If(CO_bFound AndAlso Not CO_rdr.IsDBNull(f), CO_rdr.GetValue(f), Nothing))
                        Next
                    End Using
                End Using
                If Not CO_bFound Then CO_DisplayRecord_GetAllDefaultValues(CO_fElastic, CO_tpPage.Name)
                ' A cleared window (CO_ClearExtensionForm disables its inputs) takes input again
                ' for the record shown.
                If CO_tpPage.Controls.ContainsKey(CO_FieldsPanel) Then
                    For Each CO_c As Control In CO_tpPage.Controls(CO_FieldsPanel).Controls
                        CO_c.Enabled = True
                    Next
                End If
            Next
            CO_fElastic.CO_AmIChanged = False
            CO_fElastic.CO_lblChanged.Visible = False
            Return True
        Finally
            CO_AllowChangeWindowStatus = CO_bAllow
        End Try
    End Function

    ''' <summary>
    ''' Saves the extension window's inputs for the host record the key values name: each linked
    ''' table's row for the keys is updated, or added when the record has none yet.
    ''' </summary>
    Public Shared Function CO_UpdateRecord(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic, _
                                           Optional ByVal CO_sKey1 As String = "", Optional ByVal CO_sKey2 As String = "", _
                                           Optional ByVal CO_sKey3 As String = "", Optional ByVal CO_sKey4 As String = "", _
                                           Optional ByVal CO_sKey5 As String = "", Optional ByVal CO_sKey6 As String = "") As Object
        If CO_fElastic Is Nothing OrElse CO_fElastic.IsDisposed OrElse CO_fElastic.CO_SQLObjectName Is Nothing Then Return False
        ' A cleared window (CO_ClearExtensionForm blanks its current keys) shows no record: its
        ' empty inputs are not saved over the last record's (a save on Leave or Deactivate).
        If String.Concat(CO_fElastic.CO_CurrentKey1, CO_fElastic.CO_CurrentKey2, CO_fElastic.CO_CurrentKey3, CO_fElastic.CO_CurrentKey4, CO_fElastic.CO_CurrentKey5, CO_fElastic.CO_CurrentKey6) = "" Then Return False
        Dim CO_sValues() As String = {CO_sKey1, CO_sKey2, CO_sKey3, CO_sKey4, CO_sKey5, CO_sKey6}
        CO_sConnOpen(False)
        For i As Integer = 0 To CO_fElastic.CO_SQLObjectName.Count - 1
            Dim CO_tpPage As TabPage = CO_ElasticPage(CO_fElastic, i)
            If CO_tpPage Is Nothing Then Continue For
            Dim CO_sTable As String = "[" & CStr(CO_fElastic.CO_SQLObjectName(i)).Replace("]", "]]") & "]"
            Dim CO_sKeys() As String = CO_ElasticKeyColumns(CO_fElastic, CStr(CO_fElastic.CO_SQLObjectName(i)))
            If CO_sKeys.Length = 0 Then Continue For
            Dim CO_sColumns As New List(Of String)
            Using CO_cmd As New SqlCommand("SELECT * FROM " & CO_sTable & " WHERE 1 = 0", CO_sConn)
                Using CO_rdr As SqlDataReader = CO_cmd.ExecuteReader(CommandBehavior.SchemaOnly)
                    For f As Integer = 0 To CO_rdr.FieldCount - 1
                        Dim CO_sColumn As String = CO_rdr.GetName(f)
                        If Not CO_sKeys.Contains(CO_sColumn, StringComparer.OrdinalIgnoreCase) AndAlso CO_tpPage.Controls.Find(CO_sColumn, True).Length > 0 Then CO_sColumns.Add(CO_sColumn)
                    Next
                End Using
            End Using
            If CO_sColumns.Count = 0 Then Continue For
            Using CO_cmd As New SqlCommand With {.Connection = CO_sConn}
                Dim CO_sSet As New List(Of String)
                For c As Integer = 0 To CO_sColumns.Count - 1
                    CO_sSet.Add("[" & CO_sColumns(c) & "] = @v" & c)
                    CO_cmd.Parameters.AddWithValue("@v" & c, CO_GetElasticValue(CO_tpPage.Controls.Find(CO_sColumns(c), True)(0)))
                Next
                CO_cmd.CommandText = "UPDATE " & CO_sTable & " SET " & String.Join(", ", CO_sSet) & " WHERE " & CO_ElasticWhere(CO_sKeys, CO_cmd, CO_sValues)
                If CO_cmd.ExecuteNonQuery() = 0 Then
                    Dim CO_sNames As New List(Of String)
                    Dim CO_sParams As New List(Of String)
                    For k As Integer = 0 To CO_sKeys.Length - 1
                        CO_sNames.Add("[" & CO_sKeys(k) & "]") : CO_sParams.Add("@k" & k)
                    Next
                    For c As Integer = 0 To CO_sColumns.Count - 1
                        CO_sNames.Add("[" & CO_sColumns(c) & "]") : CO_sParams.Add("@v" & c)
                    Next
                    CO_cmd.CommandText = "INSERT INTO " & CO_sTable & " (" & String.Join(", ", CO_sNames) & ") VALUES (" & String.Join(", ", CO_sParams) & ")"
                    CO_cmd.ExecuteNonQuery()
                End If
            End Using
        Next
        CO_fElastic.CO_AmIChanged = False
        CO_fElastic.CO_lblChanged.Visible = False
        Return True
    End Function

    Private Shared Sub CO_SetElasticValue(ByVal c As Control, ByVal CO_oValue As Object)
        If TypeOf c Is CheckBox Then
            DirectCast(c, CheckBox).Checked = CO_oValue IsNot Nothing AndAlso CBool(CO_oValue)
        ElseIf TypeOf c Is NumericUpDown Then
            DirectCast(c, NumericUpDown).Value = If(CO_oValue Is Nothing, DirectCast(c, NumericUpDown).Minimum, CDec(CO_oValue))
        ElseIf TypeOf c Is DateTimePicker Then
            If CO_oValue IsNot Nothing Then DirectCast(c, DateTimePicker).Value = CDate(CO_oValue)
        Else
            c.Text = If(CO_oValue Is Nothing, "", CO_oValue.ToString.TrimEnd)
        End If
    End Sub

    Private Shared Function CO_GetElasticValue(ByVal c As Control) As Object
        If TypeOf c Is CheckBox Then Return If(DirectCast(c, CheckBox).Checked, 1, 0)
        If TypeOf c Is NumericUpDown Then Return DirectCast(c, NumericUpDown).Value
        If TypeOf c Is DateTimePicker Then Return DirectCast(c, DateTimePicker).Value
        Return c.Text
    End Function

#End Region

End Class
End Namespace
