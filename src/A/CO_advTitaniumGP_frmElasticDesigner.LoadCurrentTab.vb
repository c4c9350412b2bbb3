Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports Dynamics
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports advTitaniumGP.Tables


Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    Private Sub CO_LoadCurrentTab()
        Dim aCommand1 As New SqlCommand
        Dim aCommand2 As New SqlCommand
        Dim aConnection As New SqlConnection
        Dim drElasticControls As SqlDataReader
        Dim sSqlString As String
        Dim actWinList As DataTable = New DataTable
        Dim sWindow As String = ""
        Dim oElasticControl As daltaDex.advPanel
        Dim iElasticSize As Integer = 0
        Dim currentTabName As String = ""
        Dim NodeTagValue As String
        Dim TabName As String
        Dim topPos As Integer = 0
        Dim tabId As Integer = 0
        Dim controlId As Integer = 0
        Dim LeftPos As Integer = 0
        Dim extraPosition As Integer = 0
        Dim itemNumber As String = ""
        Dim rowControlId As Integer

        Try
            Me.CO_cmbControlName.Items.Clear()
            NodeTagValue = CO_tvElasticWindows.SelectedNode.Tag
            If NodeTagValue <> CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup Then
                sWindow = CO_GetGPWindowfromElasticObj(CO_tvElasticWindows.SelectedNode.Text).ToString().Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "")
            Else
                sWindow = CO_GetGPWindowfromElasticObj(NodeTagValue).ToString().Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "")
            End If
            currentTabName = CO_GetElasticTabNamefromElasticObj(NodeTagValue)
            ClearElasticWindow()
            If sWindow <> "" Then
                CO_EWKeyFields(False)
            ElseIf sWindow = "" And currentTabName <> "" Then
                CO_EWKeyFields(False)
                CO_ShowPropertiesGPWindow(sWindow)
            ElseIf currentTabName <> "" Then
                CO_EWKeyFields(False)
            Else
                CO_tsStatusBar.Text = "No Window Assigned to Tab Name"
            End If
            ''Display Tab Name
            If currentTabName <> "" Then
                CO_tabControlDemo.TabPages(0).Text = currentTabName
                CO_tabControlDemo.TabPages(0).Name = currentTabName
            End If
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            aCommand1.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            aCommand1.CommandType = CommandType.Text
            sSqlString = "SELECT  ELASTICSIZE FROM " & CO_advTitaniumGP_Variables.CO_ElasticFormDesigner & " WHERE WINDOW = @WINDOW"
            aCommand1.CommandText = sSqlString
            aCommand1.Parameters.Clear()
            aCommand1.Parameters.AddWithValue("@WINDOW", CO_GetGPWindowfromElasticObj(NodeTagValue).ToString().Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, ""))
            drElasticControls = aCommand1.ExecuteReader()
            If drElasticControls.Read Then
                iElasticSize = drElasticControls(0)
                CO_ChangeElasticSize(iElasticSize)
            Else
                CO_ChangeElasticSize(0)
            End If
            CO_EWKeyFields()
            CO_CheckBox1.Checked = False
            CO_CheckBox2.Checked = False
            CO_CheckBox3.Checked = False
            CO_CheckBox4.Checked = False
            CO_CheckBox5.Checked = False
            CO_CheckBox6.Checked = False
            CO_panelDesigner.Enabled = False
            CO_pnlDrawing.BackColor = SystemColors.ButtonFace
            CO_tvElasticWindows.BackColor = SystemColors.Window
            drElasticControls.Close()
            sSqlString = "Select * From " & CO_advTitaniumGP_Variables.CO_ElasticFormDefine & " Where WINDOW = @WINDOW Order By TABNAME, ELASTICCONTROLID"
            aCommand1.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            aCommand1.CommandType = CommandType.Text
            aCommand1.CommandText = sSqlString
            aCommand1.Parameters.Clear()
            aCommand1.Parameters.AddWithValue("@WINDOW", If(NodeTagValue, ""))
            drElasticControls = aCommand1.ExecuteReader()
            While drElasticControls.Read
                rowControlId = drElasticControls(16)
                TabName = drElasticControls(9)
                If sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Setup Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And UCase(TabName) = CO_advTitaniumGP_Variables.CO_DimensionalCodes Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And UCase(TabName) = CO_advTitaniumGP_Variables.CO_GENERAL Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Distributions Or TabName = CO_advTitaniumGP_Variables.CO_Dimensions Or TabName = CO_advTitaniumGP_Variables.CO_Reversing Or TabName = CO_advTitaniumGP_Variables.CO_ReturnTrx) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Address Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_General Or TabName = CO_advTitaniumGP_Variables.CO_Phone1) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Address Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_General Or TabName = CO_advTitaniumGP_Variables.CO_Sales) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Setup Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Setup Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Address) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Address) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Summary) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Summary) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Summary) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Dimensions) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Summary) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Voids) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Voids) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Summary Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_General) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Optional Or TabName = CO_advTitaniumGP_Variables.CO_Lines) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Lines Or TabName = CO_advTitaniumGP_Variables.CO_Invoice_Entry) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Summary Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Unit_Price_Breaks Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Unit_Price_Breaks Or TabName = CO_advTitaniumGP_Variables.CO_General_Options Or TabName = CO_advTitaniumGP_Variables.CO_Planning_Options Or TabName = CO_advTitaniumGP_Variables.CO_Vendor_Performance) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Summary Or TabName = CO_advTitaniumGP_Variables.CO_Unit_Price_Breaks Or TabName = CO_advTitaniumGP_Variables.CO_Planning_Options) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Line_Item Or TabName = CO_advTitaniumGP_Variables.CO_Options Or TabName = CO_advTitaniumGP_Variables.CO_General Or TabName = CO_advTitaniumGP_Variables.CO_Expanded_Options) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Distributions Or TabName = CO_advTitaniumGP_Variables.CO_Options Or TabName = CO_advTitaniumGP_Variables.CO_Expanded_Options) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Summary Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And (TabName = CO_advTitaniumGP_Variables.CO_Documents Or TabName = CO_advTitaniumGP_Variables.CO_General Or TabName = CO_advTitaniumGP_Variables.CO_Optional Or TabName = CO_advTitaniumGP_Variables.CO_Inventory_Tracking_Options) Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_General Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_General Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_General Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_General Or _
                    sWindow = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sSpaceChar, "") And TabName = CO_advTitaniumGP_Variables.CO_Personnel Then
                    If CO_KeyName1 = TabName Then
                        CO_CheckBox1.Checked = True
                    End If
                    If CO_KeyName2 = TabName Then
                        CO_CheckBox2.Checked = True
                    End If
                    If CO_KeyName3 = TabName Then
                        CO_CheckBox3.Checked = True
                    End If
                    If CO_KeyName4 = TabName Then
                        CO_CheckBox4.Checked = True
                    End If
                    If CO_KeyName5 = TabName Then
                        CO_CheckBox5.Checked = True
                    End If
                    If CO_KeyName6 = TabName Then
                        CO_CheckBox6.Checked = True
                    End If
                Else
                    If IsDBNull(drElasticControls(36)) = False Then
                        If drElasticControls(36) <> "" Then
                            CO_tabControlDemo.TabPages(0).ImageKey = drElasticControls(36)
                            CO_cmbTabImage.SelectedItem = drElasticControls(36)
                        End If
                    End If
                    topPos = 0
                    tabId = 0
                    LeftPos = 0
                    controlId = 0
                    controlId = drElasticControls(16)
                    tabId = drElasticControls(21)
                    topPos = drElasticControls(13)
                    LeftPos = drElasticControls(14)
                    itemNumber = drElasticControls(29)
                    If IsDBNull(drElasticControls(18)) = False Then
                        If drElasticControls(18) <> "" Then
                            Dim sPositionList As String
                            sPositionList = drElasticControls(18).ToString
                            Dim aSeparators(0) As Char
                            Dim aPositionParts() As String
                            aSeparators(0) = ","
                            aPositionParts = sPositionList.Split(aSeparators)
                            If aPositionParts.Length > 3 Then
                                If IsNumeric(aPositionParts(0)) Then
                                    controlId = Val(aPositionParts(0))
                                End If
                                If IsNumeric(aPositionParts(1)) Then
                                    LeftPos = Val(aPositionParts(1))
                                End If
                                If IsNumeric(aPositionParts(2)) Then
                                    topPos = Val(aPositionParts(2))
                                End If
                                If IsNumeric(aPositionParts(3)) Then
                                    tabId = Val(aPositionParts(3))
                                End If
                            End If
                            If aPositionParts.Length > 4 Then
                                If IsNumeric(aPositionParts(0)) Then
                                    controlId = Val(aPositionParts(0))
                                End If
                                If IsNumeric(aPositionParts(1)) Then
                                    LeftPos = Val(aPositionParts(1))
                                End If
                                If IsNumeric(aPositionParts(2)) Then
                                    topPos = Val(aPositionParts(2))
                                End If
                                If IsNumeric(aPositionParts(3)) Then
                                    tabId = Val(aPositionParts(3))
                                End If
                                If IsNumeric(aPositionParts(4)) Then
                                    extraPosition = Val(aPositionParts(4))
                                End If
                            End If
                        End If
                    End If

                    If drElasticControls(2) = CO_advTitaniumGP_Variables.CO_Date Then
                        oElasticControl = CO_AddLabel(LeftPos, controlId, topPos, tabId)
                        oElasticControl.Controls(CO_advTitaniumGP_Variables.CO_TXT).Text = drElasticControls(9)
                        oElasticControl.FieldName = drElasticControls(9)
                    ElseIf drElasticControls(2) = CO_advTitaniumGP_Variables.CO_ComboBox Then
                        oElasticControl = CO_AddComboBox(LeftPos, controlId, topPos, tabId)
                        oElasticControl.Controls(CO_advTitaniumGP_Variables.CO_TXT).Text = drElasticControls(9)
                        oElasticControl.FieldName = drElasticControls(9)
                        oElasticControl.ComboValues = drElasticControls(18)
                        oElasticControl.DefaultValue = drElasticControls(21)
                        If drElasticControls(5).ToString.ToUpper.Trim = "1" Then
                            oElasticControl.Extend = True
                        Else
                            oElasticControl.Extend = False
                        End If
                        oElasticControl.SQLScript = drElasticControls(17)
                    ElseIf drElasticControls(2) = CO_advTitaniumGP_Variables.CO_TreeView Then
                        oElasticControl = CO_AddTreeView(LeftPos, controlId, topPos, tabId)
                        oElasticControl.Controls(CO_advTitaniumGP_Variables.CO_TXT).Text = drElasticControls(9)
                        oElasticControl.SQLScript = drElasticControls(26)
                        oElasticControl.FieldName = drElasticControls(9)
                    ElseIf drElasticControls(2) = CO_advTitaniumGP_Variables.CO_Grid Then
                        oElasticControl = CO_AddGrid(LeftPos, controlId, topPos, tabId)
                        oElasticControl.Controls(CO_advTitaniumGP_Variables.CO_TXT).Text = drElasticControls(9)
                        oElasticControl.SQLScript = drElasticControls(26)
                        oElasticControl.FieldName = drElasticControls(9)
                    Else
                        oElasticControl = CO_AddTextBox(LeftPos, controlId, topPos, tabId)
                        oElasticControl.Controls(CO_advTitaniumGP_Variables.CO_TXT).Text = drElasticControls(9)
                        oElasticControl.FieldName = drElasticControls(9)
                    End If
                    If drElasticControls(29) = "1" Then
                        oElasticControl.DisplayOnly = True
                    End If
                    If IsDBNull(drElasticControls(38)) = False AndAlso drElasticControls(38) <> "" Then
                        oElasticControl.GPLink = drElasticControls(38)
                    End If
                    CO_sTableType = drElasticControls(7)
                    If drElasticControls(7) = CO_advTitaniumGP_Variables.CO_Constraint Then
                        CO_sTableType = CO_advTitaniumGP_Variables.CO_Character
                    End If
                    If IsDBNull(drElasticControls(37)) = False Then
                        If drElasticControls(37) <> "" Then
                            oElasticControl.ToolTip = drElasticControls(37)
                        End If
                    End If
                    oElasticControl.ToolTip = drElasticControls(37).ToString()
                    CO_cmbControlName.Items.Add(oElasticControl.FieldName.Trim & CO_Tilde & oElasticControl.ControlType.Trim & CO_Tilde & oElasticControl.DataType.Trim & CO_Tilde)
                    Me.CO_tabControlDemo.SelectTab(CO_tabControlDemo.TabPages(0))
                    With CO_tabControlDemo
                        .Focus()
                    End With
                End If
            End While

            drElasticControls.Close()
            aCommand1.CommandText = "Select * From " & CO_advTitaniumGP_Variables.CO_ElasticTabs & " Where WINDOW = @WINDOW"
            aCommand1.Parameters.Clear()
            aCommand1.Parameters.AddWithValue("@WINDOW", If(NodeTagValue, ""))
            drElasticControls = aCommand1.ExecuteReader()

            Me.CO_tsCreateElasticWindow.Enabled = True
            Me.CO_tsbRemoveElasticWindow.Enabled = True
            If drElasticControls.Read Then
                If (drElasticControls(0) > 0) Then
                    Me.CO_tsCreateElasticWindow.Enabled = False
                Else
                    Me.CO_tsbRemoveElasticWindow.Enabled = False
                End If
            End If
            drElasticControls.Close()
            Try
                Dim page As TabPage = CO_tabControlDemo.TabPages.Item(0)
                ShowPropertiesTab(page)
            Catch ex As Exception

            End Try

        Catch ex As Exception

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in Load Current Tab " & ex.Message, "Error! - Load CO_Tabs", 24, 25, "", Color.Red, True)

        Finally
            If drElasticControls IsNot Nothing AndAlso Not drElasticControls.IsClosed Then
                drElasticControls.Close()
            End If
            Dim strParameters(10) As String
            strParameters(0) = "@0 Set ELASTICWN = '"
            strParameters(1) = sWindow.Replace("'", "''")
            strParameters(2) = "' Where ELASTICWN =  '"
            strParameters(3) = CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase
            strParameters(4) = ".[dbo].["
            strParameters(5) = sWindow.Replace("]", "]]").Replace("'", "''")
            strParameters(6) = "]') UPDATE  "
            strParameters(7) = CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase
            strParameters(8) = " SET CONVERT(char, GETDATE(), 101) '   INSERT INTO  "
            strParameters(9) = "[" & sWindow.Replace("]", "]]") & "]"
            strParameters(10) = " ('0',CONVERT(char, GETDATE(), 101), CONVERT(char, GETDATE(), 108)) End"
            sSqlString = String.Concat(strParameters)
            aCommand1.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            aCommand1.CommandType = CommandType.Text
            aCommand1.CommandText = sSqlString
            Dim drPosScript As SqlDataReader
            drPosScript = aCommand1.ExecuteReader()
            CO_btnPosScriptNoRibbon.Enabled = False
            CO_btnPosScriptRibbon.Enabled = False
            If drPosScript.Read Then
                If drPosScript(0) = 0 Then
                    CO_btnPosScriptNoRibbon.Enabled = True
                End If
                If drPosScript(1) = 0 Then
                    CO_btnPosScriptRibbon.Enabled = True
                End If
            End If
            drPosScript.Close()

        End Try
    End Sub
End Class
End Namespace
