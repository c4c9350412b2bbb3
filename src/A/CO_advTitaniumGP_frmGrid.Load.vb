Imports A.CO_advTitaniumGP_TitaniumGP
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Bridge

Namespace A

Partial Public Class CO_advTitaniumGP_frmGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'This file contains the 'MyBase.Load' event handler
    'The code is minimal to reduce the chance of corupting this file if the form is ever recreated in the RW designer.
    Private Sub CO_frmGrid_Load(ByVal e As System.Object, ByVal g As System.EventArgs) Handles MyBase.Load

        Dim mGrid As New DataGridViewCheckBoxColumn
        Dim sRec As String
        Dim iStatus As TableError
        Dim iLoop As Integer

        'Position the close button
        CO_btnClose.Left = (Width - 100)
        CO_btnClose.Top = 20
        ' With Left at Width - 100 and a width of 75, the button ends 25 short of the form's
        ' Width. For example, a Width of 900 puts it from 800 to 875.
        CO_btnClose.Width = 75
        CO_btnClose.Height = 23

        Try
            ' Each grid type is tested by its own If rather than ElseIf, so every check runs. A
            ' type that matches none leaves the grid as it already stands, and the grid is still
            ' copied and focused.
            CO_tStartTime = Now

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNSalesTransactionEntry Or CO_GridType = CO_sWNSalesTransactionInquiry Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                ' Only the sales branch moves the grid down for Glass. Top goes to 500 and Height
                ' shrinks by 500, so the bottom stays at CO_GridHeight. For example, a
                ' CO_GridHeight of 2000 gives Top 500 and Height 1500. Without Glass the grid ends
                ' 300 short of CO_GridHeight.
                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 500
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 500)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                ' This runs after Columns.Clear, so columns left from the designer or an earlier
                ' load are gone before the grid is filled. It takes both keys, as do the batch,
                ' item transaction and bill of materials loaders. The others take only CO_Key1.
                CO_GetOrder(CO_Key1, CO_Key2)

            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNReceivingsTransactionEntry Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                ' Here Glass shifts the grid right by 400 but keeps its size. A CO_GridWidth of
                ' 2000 gives Width 1200, so the grid spans 400 to 1600 instead of 0 to 1200. The
                ' same layout repeats in the later branches.
                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetReceivings(CO_Key1)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNPMBatch Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetPMBatch(CO_Key1, CO_Key2)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNTransactionEntry Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetJournal(CO_Key1)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNJEInquiry Then

                'Set the GridWidth ************************************
                sRec = ""
                ' The key must be chosen before the key field is set and GetFirst is called,
                ' because GetFirst and GetNext walk records in the active key's order.
                CO_tn_frmJE_I.Tables.GlTrxLineWork.Key = 2
                CO_tn_frmJE_I.Tables.GlTrxLineWork.JournalEntry.Value = CO_Key1

                ' A failed GetFirst only shows its status. The reads below are then skipped.
                iStatus = CO_tn_frmJE_I.Tables.GlTrxLineWork.GetFirst()
                If iStatus <> TableError.NoErrors Then
                    MessageBox.Show(iStatus.ToString)
                End If

                ' This reads at most five lines of this entry. The loop stops at the end of the
                ' table, on a failed read, or when the current line belongs to another entry.
                For iLoop = 1 To 5
                    If iStatus <> TableError.NoErrors OrElse CO_tn_frmJE_I.Tables.GlTrxLineWork.JournalEntry.Value <> CO_Key1 Then Exit For
                    sRec = sRec & CO_tn_frmJE_I.Tables.GlAccountMstr.AccountNumber(1).Value.ToString & vbCrLf
                    sRec = sRec & "Entry: " & CO_tn_frmJE_I.Tables.GlTrxLineWork.JournalEntry.Value.ToString & vbCrLf
                    sRec = sRec & "Desc: " & CO_tn_frmJE_I.Tables.GlTrxLineWork.Description.Value.ToString & vbCrLf
                    sRec = sRec & CO_tn_frmJE_I.Tables.GlTrxLineWork.DebitAmount.Value.ToString & vbCrLf
                    sRec = sRec & CO_tn_frmJE_I.Tables.GlTrxLineWork.CreditAmount.Value.ToString & vbCrLf

                    iStatus = CO_tn_frmJE_I.Tables.GlTrxLineWork.GetNext()

                    If iStatus <> TableError.NoErrors AndAlso iStatus <> TableError.EndOfTable Then
                        MessageBox.Show(iStatus.ToString)
                    End If
                Next

                ' In this branch the lines are read before the columns are cleared and the grid is
                ' laid out. In every other branch the clear comes first.
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetJournal_I(CO_Key1)
            End If

            If CO_GridType = CO_sWNQuickJournal Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetQuickJournal(CO_Key1)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNPurchaseOrderEntry Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetPO(CO_Key1)
            End If
            '*****************************************************************
            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNItemTransferEntry Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetInvTransfer(CO_Key1)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNItemTransactionEntry Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetInvTransaction(CO_Key1, CO_Key2)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNStockCountSch Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetStockCountSch(CO_Key1)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNStockCountEntry Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetStockCountEntry(CO_Key1)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNBillOfMaterials Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetBillOfMaterials(CO_Key1, CO_Key2)
            End If


            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNPriceSheetMnt Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetPriceSheet(CO_Key1)
            End If

            'UI FRAMEWORK CHECK ****************************************
            If CO_GridType = CO_sWNItemPriceList Then
                'Set the GridWidth ************************************
                CO_dGrid.Columns.Clear()

                If CO_GlassIsEnabled = True Then
                    'Add any Advanced or Glass User Fields to the form
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 400
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                Else
                    CO_dGrid.Top = 0
                    CO_dGrid.Left = 0
                    CO_dGrid.Height = (CO_GridHeight - 300)
                    CO_dGrid.Width = (CO_GridWidth - 800)
                End If

                CO_GetPriceList(CO_Key1)
            End If

            'End of FRAMEWORK CHECKS ***********************************
            '***********************************************************
            'Position the Escape label
            CO_lblESC.Top = 0
            ' This matches the close button's Left. With Top 0 against the button's 20, the label
            ' sits at the top of that column, above the button.
            CO_lblESC.Left = (Width - 100)

            ' This runs once, after whichever loader matched, so it copies the rows that loader
            ' left in the grid.
            CO_CopyAllRowsToClipboard()

            ' The completion time is logged only when every step above succeeded. CO_tStartTime
            ' was stamped before any load began.
            CO_sLog = CO_sLog & "Grid Load completed at: " & Now.TimeOfDay.ToString & vbCrLf

            'Focus on the grid
            Focus()
            ' The form takes focus first and then the grid, so keystrokes go to the grid when the
            ' window opens.
            CO_dGrid.Focus()


        Catch eException As Exception
            ' Any failure in sizing, loading or copying lands here and only its message is shown.
            ' The label, clipboard copy, log line and focus steps are then skipped. The close
            ' button keeps its place because it was set before the Try.
            Dim results As DialogResult = MessageBox.Show(eException.Message, "Notification", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

End Class

End Namespace
