Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.DynamicsDictionary

Namespace A
Partial Public Class CO_advTitaniumGP_frmGrid
    Inherits DexUIForm

    Private Sub CO_GetJournal_I(ByVal sCondition As String)

        Dim CO_JournalBind As New BindingSource 'used for assigning a datasource to a grid control
        Dim sSQL As String
        Dim iCol3 As Int32
        Dim CO_Dim_Rec_Grid_Temp, iColPaid, iColAmount, iColTotal, iColRemark, iColDate, iColSource As Int32
        Try

            sSQL = "select HSTDCSNO 'Entry'" & vbCrLf & IIf(CO_CurrencyCode = CO_TxtInt, _
                    ",CSHSTDCT + CHSTDDBT 'Amount (Hours)'" & vbCrLf, _
                    "," & CO_MoneyDBOI & " + " & CO_MoneyCROI & " 'Amount'" & vbCrLf) & _
                    "," & CO_DateDBO & " 'EntryDate'" & vbCrLf & _
                    IIf(CO_CurrencyCode = CO_TxtInt, "", "") & _
                    "," & CO_NumberDBOI & " 'Remark'" & vbCrLf & _
                    "," & CO_MemoDBOI & " 'Source Document'" & vbCrLf & _
                    ", [ROLLBACK] FROM HC700160 WHERE HSTDCSNO = @Key" & vbCrLf

            iCol3 = MO_Grd_Pay_Amt_DBO
            CO_dGrid.DataSource = CO_JournalBind
            CO_JournalBind.DataSource = CO_GetData(sSQL, sCondition)

            CO_Dim_Rec_Grid_Temp = MO_Grd_Pay_Checked
            iColPaid = MO_Grd_Pay_Paid
            iColAmount = CO_Dim_Temp_Col
            iColTotal = CO_Dim_Amount_Col
            iColRemark = CO_Remark_Col_Temp
            iColDate = CO_Entry_Date_Col_Temp
            iColSource = CO_Source_Col_Temp
            CO_dGrid.Columns(CO_Dim_Rec_Grid_Temp).ReadOnly = CO_UnChecked
            CO_dGrid.Columns(MO_Grd_Pay_Paid).ReadOnly = CO_UnChecked

            CO_dGrid.Columns(iColAmount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(iColTotal).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(iColDate).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            CO_dGrid.Columns(iColAmount).DefaultCellStyle.Format = CO_Amount_Format
            CO_dGrid.Columns(iColTotal).DefaultCellStyle.Format = CO_Amount_Format
            CO_dGrid.Columns(iColDate).DefaultCellStyle.Format = CO_Date_Format

            If CO_dGrid.RowCount > CO_Zero_Int Then
                CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            End If

            CO_dGrid.Columns(iColAmount).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(iColTotal).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(iColDate).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            CO_dGrid.Columns(CO_Dim_Rec_Grid_Def).Width = CO_Batch_NumberForce_Temp
            CO_dGrid.Columns(CO_Entry_Number_Col_Temp).Width = CO_JournalEntry_ForceFormed_Temp
            CO_dGrid.ColumnHeadersHeight = 34

            For iCol3 = CO_Amount_Col_Temp To MO_Grd_Pay_Checked
                CO_dGrid.Columns(iCol3).Width = CO_dGrid.Columns(iCol3).Width + CO_Int_One
            Next iCol3
            CO_dGrid.Focus()


        Catch ex As Exception
            Dim Res As DialogResult = System.Windows.Forms.MessageBox.Show(ex.Message, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub CO_GetQuickJournal(ByVal sCondition As String)
        Dim CO_JournalBind As New BindingSource 'used for assigning a datasource to a grid control
        Dim sSQL As String
        Dim iCol1, iCol3, CO_Dim_Rec_Grid_Temp, CO_Grid_Int As Int32
        Try

            Dim sOrgId As String = If(sCondition, "").Replace("'", "''")
            sSQL = "AND (HC700130.CORGID = '" & sOrgId & "'" & vbCrLf & _
                   "OR ISNULL(HC700131.TORGID, '') = '" & sOrgId & "')"
            CO_Grid_Int = CO_Zero_Int
            CO_dGrid.DataSource = CO_JournalBind
            CO_JournalBind.DataSource = CO_GetData(sSQL)

            iCol3 = MO_Grd_Pay_Amt_DBO
            CO_Dim_Rec_Grid_Temp = MO_Grd_Pay_Checked
            CO_dGrid.Columns(iCol1).ReadOnly = CO_UnChecked
            CO_dGrid.Columns(MO_Grd_Pay_Paid).ReadOnly = CO_UnChecked

            If CO_dGrid.RowCount > CO_Zero_Int Then
                CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            End If

            CO_dGrid.Columns(CO_Batch_Number_Col_Temp).Width = CO_JournalBatchForceFormed_Temp
            CO_dGrid.Columns(CO_Entry_Number_Col_Temp).Width = CO_JournalEntryForceFormed_Temp
            CO_dGrid.Columns(CO_Entry_Date_Col_Temp).Width = CO_JournalEntryDateForceFormed_Temp
            CO_dGrid.Columns(CO_Reference_Col_Temp).Width = CO_JournalReferenceForceFormed_Temp
            CO_dGrid.ColumnHeadersHeight = CO_JournalForceFormed_Temp

            For CO_Grid_Int = CO_Zero_Int To CO_Journal_Str_Loop_Int
                CO_dGrid.Columns(CO_Grid_Int).Width = CO_dGrid.Columns(CO_Grid_Int).Width + CO_Batch_Number_Col_Temp
            Next CO_Grid_Int

            If CO_dGrid.Focus Then

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub CO_GetReceivings(ByVal sCondition As String)
        Dim CO_ReceivingBind As New BindingSource 'used for assigning a datasource to a grid control
        Dim sSQL As String
        Try

            sSQL = "select PRCHSTRK 'Entry'" & IIf(CO_CurrencyCode = CO_TxtInt, ",ACTUALCOST + CRDTAMNT * -1 'Amount (Hours)'" & vbCrLf, _
                            "," & CO_MoneyDBRI & " + " & CO_MoneyCRERI & " 'Amount'" & vbCrLf) & _
                            ", ORIGTYPE 'Type'" & vbCrLf & _
                            IIf(CO_CurrencyCode = CO_TxtInt, "", "") & _
                            ", DSCRIPTN 'Description'" & vbCrLf & _
                            "," & CO_DateDBRI & " 'EntryDate'" & vbCrLf & _
                            "," & CO_VoodooDBRI & " 'Source Document'" & vbCrLf & _
                            ", DOCTNMBR 'Document Number'" & vbCrLf & _
                            "," & CO_MemoDBRI & " 'Related Transaction'" & vbCrLf & _
                            "," & CO_MemoCRERI & " 'Related Document'" & vbCrLf & _
                            ", PSTGDATE 'Posting Date'" & vbCrLf & _
                            ", BACHNUMB 'Batch Number'" & vbCrLf & _
                            ", RCRDTYPE 'Record Type'" & vbCrLf & _
                            "" & vbCrLf & _
                            ", SERLTNUM 'Serial'" & vbCrLf & _
                            ", LOTNUMBR 'Lot'" & vbCrLf & _
                            "" & CO_DateInventroyRI & " 'Expires'" & vbCrLf & _
                            "FROM POP10310 WHERE POPRCTNM = @Key"

            ' The data comes first: Mono's grid makes its columns when it is bound, not when the
            ' binding source it holds gets its data.
            CO_ReceivingBind.DataSource = CO_GetData(sSQL, sCondition)
            CO_dGrid.DataSource = CO_ReceivingBind

            CO_dGrid.Columns(CO_Dim_Rec_Grid_Total).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Batch_Number_Col_Temp).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Entry_Number_Int).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Dim_Rec_Grid_Def + CO_Zero_Int).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Batch_Number_Col_Temp - CO_Int_One).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            CO_dGrid.Columns(CO_Entry_Number_Int).DefaultCellStyle.Format = CO_Date_Format
            CO_dGrid.Columns(CO_Dim_Rec_Grid_Total).DefaultCellStyle.Format = CO_Amount_Format
            CO_dGrid.Columns(CO_Dim_Rec_Grid_Def + CO_Zero_Int).DefaultCellStyle.Format = CO_Date_Format
            CO_dGrid.Columns(CO_Batch_Number_Col_Temp).DefaultCellStyle.Format = CO_Amount_Format
            CO_dGrid.Columns(CO_Batch_Number_Col_Temp - CO_Int_One).DefaultCellStyle.Format = CO_Date_Format

            If CO_dGrid.RowCount > CO_Zero_Int Then
                CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            End If


            CO_dGrid.Columns(CO_Dim_Rec_Grid_Total).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Batch_Number_Col_Temp).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Entry_Number_Int).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Dim_Rec_Grid_Def + CO_Zero_Int).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            CO_dGrid.Columns(CO_Batch_Number_Col_Temp - CO_Int_One).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            CO_dGrid.Columns(CO_Amount_Col_Temp).Width = CO_Due_Date_Col_Temp
            CO_dGrid.Columns(CO_Entry_Number_Col_Temp).Width = CO_JournalEntry_ForceFormed_Temp
            CO_dGrid.ColumnHeadersHeight = 34

            For CO_LoopThr_Int As Int32 = CO_Amount_Col_Temp To CO_Cash_Sweep_Temp_Two
                CO_dGrid.Columns(CO_LoopThr_Int).Width = CO_dGrid.Columns(CO_LoopThr_Int).Width + CO_Int_One
            Next CO_LoopThr_Int

            If CO_dGrid.Focus Then

            End If

        Catch ex As Exception
            Dim Res As DialogResult = System.Windows.Forms.MessageBox.Show(ex.Message, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

End Class
End Namespace
