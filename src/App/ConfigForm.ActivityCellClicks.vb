Imports Microsoft.Dexterity.Applications.Dynamics

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowSplashOnly()

        Try
            pnlHome.Visible = False

            pnlUser.Visible = False
            pnlConfig.Visible = False
            pnlForms.Visible = False
            pnlDash.Visible = False
            pnlRemember.Visible = False
            pnlCopyPaste.Visible = False

            pnlNextID.Visible = False
            pnlSearch.Visible = False
            pnltheButton.Visible = False
            pnlValidate.Visible = False
            pnlCloud.Visible = False
            pnlUser.Visible = False
            pnlCheckUpdates.Visible = False
            pnlFileAttachments.Visible = False
            pnlPurchase.Visible = False
            pnlPasswordReset.Visible = False
            pnlContactUs.Visible = False
            pnlRemoteControl.Visible = False
            BridgePanel.Visible = False
            PictureBox4.Visible = True
            Me.Text = StringTable.ReadString(3741736)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DrawRowNumber(sender As Object, e As DataGridViewRowPostPaintEventArgs)
        Try
            Using brush As New SolidBrush(CType(CallByName(CallByName(sender, StringTable.ReadString(793536), CallType.Get), StringTable.ReadString(16296), CallType.Get), Color))
                e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, brush, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandleActivityCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvActivity.CellClick

        Try
            If DictionaryAddIn.IsProcessing = True And DictionaryAddIn.CompanyId <> -1 Then
                daltaDex.advMsgBox.Show(StringTable.ReadString(3847338),
                                            StringTable.ReadString(3808518),
                                            daltaDex.advMsgBox.Buttons.OK,
                                            daltaDex.advMsgBox.MsgIcon.Application,
                                            daltaDex.advMsgBox.AnimateStyle.FadeIn)
                Exit Sub
            End If
            If DictionaryAddIn.FlagsMenuEnabled Then
                If DictionaryAddIn.IsDebugMode = True Then

                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            'Start off by creating the command to be performed
            Dim SQLCMD As SqlClient.SqlCommand = New SqlClient.SqlCommand
            'Populate the command variables
            SQLCMD.Connection = DictionaryAddIn.FourthConnection
            SQLCMD.CommandType = CommandType.Text
            If e.RowIndex < 0 Then Exit Sub

            If dgvActivity.Columns.Contains(StringTable.ReadString(3752338)) Then
                If e.ColumnIndex = dgvActivity.Columns.Item(StringTable.ReadString(3752338)).Index And e.RowIndex >= 0 And dgvActivity.Rows(e.RowIndex).Cells(
                    StringTable.ReadString(3751313)).Value.ToString.Replace(StringTable.ReadString(
                                                        96689), "").Trim <> "" Then
                    If dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3751313)).Value.ToString.Replace(StringTable.ReadString(
                                                                                                                                96689), "").Trim = LookupHandlers.GetLocalIPv4Address("") And dgvActivity.Rows(e.RowIndex).Cells(
                            StringTable.ReadString(3752273)).Value.ToString = Globals.SqlSessionId.Value.ToString.Trim Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(3847546),
                                                          StringTable.ReadString(
                    3750180), 0, 0, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    Else
                        If MessageBox.Show(StringTable.ReadString(3847635) & dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(
                                            3847756)).Value.ToString.Trim & StringTable.ReadString(
                                           113201) & dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3752273)).Value.ToString.Trim & StringTable.ReadString(
                                         3847769),
                                         StringTable.ReadString(3847776),
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            DisplayController.SendSessionCommand(CInt(dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3752273)).Value.ToString.Trim), StringTable.ReadString(3751349), StringTable.ReadString(844073))

                        End If
                    End If
                End If

            End If
            If dgvActivity.Columns.Contains(StringTable.ReadString(3751508)) Then

                If e.ColumnIndex = dgvActivity.Columns.Item(StringTable.ReadString(3751508)).Index And e.RowIndex >= 0 And dgvActivity.Rows(e.RowIndex).Cells(
                    StringTable.ReadString(3751313)).Value.ToString.Replace(StringTable.ReadString(
                                                        96689), "").Trim <> "" Then
                    If dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3751313)).Value.ToString.Replace(StringTable.ReadString(96689), "").Trim = LookupHandlers.GetLocalIPv4Address("") And dgvActivity.Rows(e.RowIndex).Cells(
                            StringTable.ReadString(3752273)).Value.ToString = Globals.SqlSessionId.Value.ToString.Trim Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(3847793),
                                                             StringTable.ReadString(3750180), 0, 0,
                                                             "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    Else

                        If MessageBox.Show(StringTable.ReadString(3847898) & dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(
                                            3847756)).Value.ToString.Trim & StringTable.ReadString(
                                           113201) & dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3752273)).Value.ToString.Trim & StringTable.ReadString(
                                         3847769),
                                         StringTable.ReadString(3848038),
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            Dim ThisRecord As New daltaDex.TGPCommand
                            ThisRecord.FromID = DictionaryAddIn.ClientName
                            ThisRecord.FromIPAddress = LookupHandlers.GetLocalIPv4Address("")
                            ThisRecord.FromSQLSessionID = Globals.SqlSessionId.Value.ToString.Trim
                            ThisRecord.ToID = dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3847756)).Value.ToString.Trim
                            ThisRecord.ToIPAddress = dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3751313)).Value.ToString.Trim
                            ThisRecord.ToSQLSessionID = dgvActivity.Rows(e.RowIndex).Cells(StringTable.ReadString(3752273)).Value.ToString.Trim
                            ThisRecord.CompanyID = DictionaryAddIn.CompanyId.ToString.Trim
                            ThisRecord.InterID = DictionaryAddIn.DatabaseName.Trim
                            ThisRecord.Processed = 0
                            ThisRecord.Command = StringTable.ReadString(3750217)
                            ThisRecord.Message = ""
                            ThisRecord.RowID = 0

                            DisplayController.QueueCommand(ThisRecord)
                        End If

                    End If

                End If

            End If
            If dgvActivity.Columns.Contains(StringTable.ReadString(3848067)) Then

                If e.ColumnIndex = dgvActivity.Columns.Item(StringTable.ReadString(3848067)).Index And e.RowIndex >= 0 Then
                End If

            End If

        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3848094), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Finally
        End Try


    End Sub

    Private Sub HandleLockedDocsCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLockedDocs.CellClick

        Try
            If DictionaryAddIn.IsProcessing = True Then
                daltaDex.advMsgBox.Show(StringTable.ReadString(3848125),
                                            StringTable.ReadString(3808518),
                                            daltaDex.advMsgBox.Buttons.OK,
                                            daltaDex.advMsgBox.MsgIcon.Application,
                                            daltaDex.advMsgBox.AnimateStyle.FadeIn)
                Exit Sub
            End If

            If Not DictionaryAddIn.IsDebugMode Then
                daltaDex.advMsgBox.Show(StringTable.ReadString(3848222),
                                        StringTable.ReadString(3808518),
                                        daltaDex.advMsgBox.Buttons.OK,
                                        daltaDex.advMsgBox.MsgIcon.Application,
                                        daltaDex.advMsgBox.AnimateStyle.FadeIn)
                Exit Sub
            End If

            If e.ColumnIndex = dgvLockedDocs.Columns.Item(StringTable.ReadString(3848354)).Index And e.RowIndex >= 0 Then
                Dim SQLCMD As SqlClient.SqlCommand = New SqlClient.SqlCommand
                If MessageBox.Show(StringTable.ReadString(3848381) & dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3755775)).Value.ToString.Trim & StringTable.ReadString(
                                         3848496),
                                         StringTable.ReadString(3848038),
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                    SQLCMD.Connection = DictionaryAddIn.FourthConnection
                    SQLCMD.CommandType = CommandType.Text
                    If dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3848501)).Value.ToString.Trim = StringTable.ReadString(838780) Then

                        SQLCMD.CommandText = StringTable.ReadString(3848518) &
                                             dgvLockedDocs.Rows(e.RowIndex).Cells(
                                                 StringTable.ReadString(3752273)).Value.ToString.Trim.Replace("'", "''") &
                                             StringTable.ReadString(3848621) &
                                             dgvLockedDocs.Rows(e.RowIndex).Cells(
                                                 StringTable.ReadString(3848650)).Value.ToString.Trim.Replace("'", "''")
                        Dim RecCount As Integer = SQLCMD.ExecuteNonQuery()
                    End If

                    If dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3848675)).Value.ToString.Trim = StringTable.ReadString(838780) Then

                        SQLCMD.CommandText = StringTable.ReadString(3848690) & DictionaryAddIn.ServerName2 &
                                             StringTable.ReadString(3848715) &
                                             dgvLockedDocs.Rows(e.RowIndex).Cells(
                                                 StringTable.ReadString(787986)).Value.ToString.Trim.Replace("'", "''") &
                                             StringTable.ReadString(3848774) &
                                             dgvLockedDocs.Rows(e.RowIndex).Cells(
                                                 StringTable.ReadString(3848813)).Value.ToString.Trim.Replace("'", "''")
                        SQLCMD.ExecuteNonQuery()
                    End If

                    If dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3848834)).Value.ToString.Trim = StringTable.ReadString(838780) Then

                        SQLCMD.CommandText = StringTable.ReadString(3848690) & DictionaryAddIn.ServerName2 &
                                             StringTable.ReadString(3848849) &
                                             dgvLockedDocs.Rows(e.RowIndex).Cells(
                                                 StringTable.ReadString(787986)).Value.ToString.Trim.Replace("'", "''") &
                                             StringTable.ReadString(3848774) &
                                             dgvLockedDocs.Rows(e.RowIndex).Cells(
                                                 StringTable.ReadString(3848908)).Value.ToString.Trim.Replace("'", "''")
                        SQLCMD.ExecuteNonQuery()
                    End If
                    RefreshActivityGrids()
                End If

            End If


        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3848094), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Finally
        End Try


    End Sub
    Private Sub HandleLockedBatchesCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLockedBatches.CellClick

        Try
            If DictionaryAddIn.IsProcessing = True Then
                daltaDex.advMsgBox.Show(StringTable.ReadString(3848929),
                                            StringTable.ReadString(3808518),
                                            daltaDex.advMsgBox.Buttons.OK,
                                            daltaDex.advMsgBox.MsgIcon.Application,
                                            daltaDex.advMsgBox.AnimateStyle.FadeIn)
                Exit Sub
            End If

            If e.ColumnIndex = dgvLockedBatches.Columns.Item(StringTable.ReadString(3849022)).Index And e.RowIndex >= 0 Then
                Dim SQLCMD As SqlClient.SqlCommand = New SqlClient.SqlCommand
                If MessageBox.Show(StringTable.ReadString(3849047) & dgvLockedBatches.Rows(
                                   e.RowIndex).Cells(StringTable.ReadString(
                                        3849156)).Value.ToString & StringTable.ReadString(
                                         3848496),
                                         StringTable.ReadString(3848038),
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    SQLCMD.Connection = DictionaryAddIn.FourthConnection
                    SQLCMD.CommandType = CommandType.Text
                    SQLCMD.CommandText = StringTable.ReadString(3849171) & dgvLockedBatches.Rows(
                        e.RowIndex).Cells(StringTable.ReadString(
                                                                               3849156)).Value.ToString.TrimEnd.Replace("'", "''") & StringTable.ReadString(
                                                                                                                      3848774) & dgvLockedBatches.Rows(
                                                                                                                      e.RowIndex).Cells(
                                                                                                                      StringTable.ReadString(
                                                                                                                      11207)).Value.ToString.TrimEnd.Replace("'", "''")
                    Dim RecCount As Integer = SQLCMD.ExecuteNonQuery()
                    RefreshActivityGrids()
                End If

            End If

        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3849325), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Finally
        End Try

    End Sub


End Class
End Namespace
