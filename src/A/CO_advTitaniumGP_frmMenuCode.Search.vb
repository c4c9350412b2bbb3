Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Office
Namespace A
Partial Public Class CO_advTitaniumGP_frmMenuCode
    Inherits Form

    ''' <summary>
    ''' Runs the code chosen from the search list: the menu steps back so the window the code opens
    ''' gets the focus, and the box is ready for the next code.
    ''' </summary>
    Private Sub CO_ExecCommand()
        CO_txtSearchCode.Text = ""
        Me.SendToBack()
    End Sub

    Public Sub CO_ExecSearch()
        Dim typedText As String = ""

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
        Else
            Try
                CO_sCmd.Cancel()
                CO_Tooltip.Hide(Me)
                If CO_fSearchList Is Nothing Then CO_fSearchList = New daltaDex.frmSearchList
                If CO_eChar.KeyCode = Keys.Up Or CO_eChar.KeyCode = Keys.Down Or CO_eChar.KeyCode = Keys.PageUp Or CO_eChar.KeyCode = Keys.PageDown Then
                    If CO_fSearchList.Visible And (CO_eChar.KeyCode = Keys.Up Or CO_eChar.KeyCode = Keys.Down Or CO_eChar.KeyCode = Keys.PageDown) Then
                        CO_fSearchList.Focus()
                        CO_fSearchList.lstSearchList.Focus()
                        If CO_fSearchList.lstSearchList.SelectedIndices.Count = 0 Then
                            CO_fSearchList.lstSearchList.SelectedIndices.Add(0)
                        ElseIf CO_fSearchList.lstSearchList.Items.Count > CO_fSearchList.lstSearchList.SelectedIndices(0) + 1 Then
                            Dim fNext As Integer = CO_fSearchList.lstSearchList.SelectedIndices(0) + 1
                            CO_fSearchList.lstSearchList.SelectedIndices.Clear()
                            CO_fSearchList.lstSearchList.SelectedIndices.Add(fNext)
                        End If
                    End If
                ElseIf (CO_eChar.KeyCode = Keys.Enter) = False Then
                    If (Len(RTrim(CO_txtSearchCode.Text)) > 0) = False Or CO_eChar.KeyValue < 112 And (CO_eChar.KeyCode = Keys.F1) = True Then
                        CO_fSearchList.lstSearchList.Items.Clear()
                        CO_fSearchList.Visible = False
                    Else
                        Dim fSearch As String = Replace(Replace(CO_txtSearchCode.Text, vbTab, ""), "'", "", , , CompareMethod.Text)

                        Dim searchTerms() As String = Split(fSearch, ",", , CompareMethod.Text)
                        Dim fSearchParty As String = ""
                        Dim caretPosition As Integer = 0
                        For Each searchTerm In searchTerms
                            fSearchParty = fSearchParty & "'" & searchTerm & "'" + ","
                        Next
                        fSearchParty = Mid(fSearchParty, 1, Len(fSearchParty) - 1)
                        Dim fSQL As String = ""
                        fSQL = fSQL & "SELECT @Search" & ""
                        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then fSQL = ""

                        fSQL = fSQL & ""
                        If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") Then
                            fSQL = fSQL & " FROM (SELECT * FROM (" & Replace(fSearchParty, "PROJECT", "") & _
                                    ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If

                        fSQL = fSQL & " UNION SELECT * FROM (SELECT @{DBO}@.VERSION() AS SKU, @{DBO}@.VERSION(), '' AS '" & _
                                CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & _
                                "',+999 AS [Priority], '" & _
                                Dynamics.Globals.UserId.Value.ToUpper.Trim & _
                                "" & _
                                Dynamics.Globals.CompanyId.Value.ToString.Trim & _
                                "" & _
                                Replace(fSearchParty, "PROJECT", "") & _
                                ")  Table0) AS TablePr WHERE TablePr.[Priority]"

                        '
                        '   CUSTOMERS
                        '
                        If CO_iRM_Customer_Maintenance Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "CUSTOMER TRANSACTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "'CUSTOMER TRANSACTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If

                        If CO_iPM_Transaction_Entry Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "ROJECT") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "VENDOR") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If
                        If CO_iRM_Sales_Entry Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "SALES TRANSACTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "CUSTOMER TRANSACTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If
                        If CO_iSOP_Entry Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "'SALES TRANSACTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "CUSTOMER TRANSACTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If
                        If CO_iIV_Item_Maintenance Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "'ITEM") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "Master") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If
                        If CO_iIV_Item_Maintenance = False And CO_iIV_Item_Inquiry Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "'ITEM") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "Master") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If

                        If CO_iIV_Transaction_Entry Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "Transaction") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If CO_iIV_Transfer_Entry Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "Transaction") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If CO_iPM_Vendor_Maintenance Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "VENDOR") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "PROJECT TRANSACTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If
                        If CO_iPOP_PO_Entry Then
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "PURCHASE ORDER") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                            fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "VENDOR") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        End If
                        If CO_iPOP_Receivings_Entry Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "RECEIPT") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If CO_iPOP_Invoice_Entry Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "RECEIPT") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If CO_iGL_Account_Maintenance Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "ECTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If CO_iGL_Unit_Account_Maintenance Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "ECTION") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If CO_iGL_Transaction_Entry Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "Journal Entry") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If CO_iGL_Journal_Entry_Inquiry Then fSQL = fSQL & " UNION SELECT * FROM (SELECT TOP 5000 *, [SortOder] AS [Priority] FROM (" & Replace(fSearchParty, "PROJECT", "Journal Entry") & ")  Table0) AS TablePr WHERE TablePr.[Priority]"
                        If UCase(Microsoft.VisualBasic.Right(RTrim(fSQL), 8)) = "ORDER BY" Then
                            fSQL = RTrim(fSQL)
                            fSQL = Microsoft.VisualBasic.Left(fSQL, Len(fSQL) - 8)
                            fSQL = fSQL & ","
                        End If
                        fSQL = fSQL & "" & fSearchParty
                        fSQL = fSQL & ""
                        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                        CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        CO_sCmd.CommandType = System.Data.CommandType.Text
                        CO_sCmd.CommandText = fSQL
                        CO_sCmd.Parameters.Clear()
                        Dim fSearchParam As New SqlParameter("@Search", System.Data.SqlDbType.NVarChar)
                        fSearchParam.Value = fSearch
                        CO_sCmd.Parameters.Add(fSearchParam)
                        CO_sCmd.CommandTimeout = 0
                        CO_sReader = CO_sCmd.ExecuteReader
                        Dim fDataExists As Boolean = False
                        Dim fRows As Integer = 0
                        CO_fSearchList.lstSearchList.Items.Clear()
                        typedText = CO_txtSearchCode.Text
                        caretPosition = CO_txtSearchCode.SelectionStart
                        fRows = 0
                        While CO_sReader.Read
                            CO_fSearchList.lstSearchList.Groups.Add(CO_sReader("SORT").ToString.Trim, CO_sReader("SORT").ToString.Trim)
                            CO_fSearchList.lstSearchList.Items.Add(CO_sReader("SKU").ToString.Trim, CO_sReader("ICON"))
                            CO_fSearchList.lstSearchList.Items.Item(fRows).Group = CO_fSearchList.lstSearchList.Groups(CO_sReader("SORT").ToString.Trim)
                            CO_fSearchList.lstSearchList.Items(fRows).SubItems.Add(CO_sReader("PROJECT").ToString.Trim)
                            CO_fSearchList.lstSearchList.Items(fRows).SubItems.Add(CO_sReader("Qty Per").ToString.Trim)
                            fRows = fRows + 1
                            fDataExists = True
                        End While
                        If fDataExists Then
                            If CO_fSearchList.Visible = False Then CO_fSearchList.Show(Me)
                            CO_fSearchList.Height = CO_fSearchList.lstSearchList.Height + 25
                            CO_fSearchList.Left = Me.Left + CO_txtSearchCode.Left + 11
                            CO_fSearchList.Top = Me.Top + CO_txtSearchCode.Top + CO_txtSearchCode.Height + 25
                            Me.Focus()
                            CO_txtSearchCode.Text = typedText
                            CO_txtSearchCode.SelectionStart = caretPosition
                            CO_txtSearchCode.Focus()
                        Else
                            CO_fSearchList.lstSearchList.Items.Clear()
                            CO_fSearchList.Hide()
                        End If
                        CO_sReader.Close()
                    End If
                Else
                    If CO_txtSearchCode.Text.IndexOf("") = 0 Then
                        If CO_fSearchList.lstSearchList.Items.Count = 1 Then
                            CO_txtSearchCode.Text = CO_fSearchList.lstSearchList.Items(0).SubItems.Item(1).Text
                        End If
                    End If
                    If CO_fSearchList.lstSearchList.Items.Count < 3 Then
                        Dim fSearchText As String
                        fSearchText = System.Text.RegularExpressions.Regex.Replace(CO_txtSearchCode.Text, "[, ]+", "")
                        If CO_iSOP_Entry Then
                            If CO_SOPDocs.Contains(fSearchText) Then
                                CO_txtSearchCode.Text = CO_txtSearchCode.Text.Trim() & ", " & CO_txtSearchCode.Text.Trim() & ", "
                            End If
                        End If
                        If CO_iPOP_PO_Entry Then
                            If (CO_POPDocs.Contains(CO_POPDocs)) Then
                            End If
                        End If
                        If CO_iPOP_Receivings_Entry Then
                            If (CO_POPDocs.Contains(CO_POPDocs)) Then
                            End If
                        End If
                    End If
                    CO_fSearchList.lstSearchList.Items.Clear()
                    CO_fSearchList.Hide()

                    CO_fSearchList.Close()
                    CO_fSearchList.Dispose()
                    CO_fSearchList = Nothing
                    CO_ExecCommand()
                End If
            Catch eError2 As Exception
                If CO_sReader IsNot Nothing AndAlso Not CO_sReader.IsClosed Then CO_sReader.Close()
                CO_txtSearchCode.Text = ""
                MessageBox.Show("Error calling SearchList" & vbCrLf & typedText & vbCrLf & eError2.Message & vbCrLf & "Tell advTGP Support", "Error Form (advTGP_CO_ExecSearch)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub


End Class
End Namespace
