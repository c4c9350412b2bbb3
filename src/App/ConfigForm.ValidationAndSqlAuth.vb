Imports Dexterity.ApplicationHooks
Imports Dexterity.Utilities
Imports Microsoft.Dexterity.Applications
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports TenTec.Windows.iGridLib
Imports TenTec.Windows.iGridLib.iGListColumn
Imports TGPResources.TGPStrings.EnuResx
Imports System.Security.Cryptography
Imports Microsoft.Win32

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    Private Sub ApplyValidationRows(sender As Object, e As EventArgs) Handles btn_Val_Save.Click
        Dim cmd As New SqlCommand()
        Dim sSQL As String
        Dim iCommit As Integer
        Dim sEntityJSON As String
        Dim bAddNewSmartListObject As Boolean
        Dim bDeleteSmartListObject As Boolean
        Dim bAddNewSmartListColumn As Boolean
        Dim bShowinPowerUserRole As Boolean

        Try
            cmd.CommandType = CommandType.Text
            cmd.Connection = DictionaryAddIn.FourthConnection

            'Save each row
            For Each dgr As DataGridViewRow In dgvValidate.Rows

                sEntityJSON = ""
                bAddNewSmartListObject = 0
                bDeleteSmartListObject = 0
                bAddNewSmartListColumn = 0
                bShowinPowerUserRole = 0

                If dgr.Cells(StringTable.ReadString(3812120)).Value IsNot Nothing Then
                    sEntityJSON = dgr.Cells(StringTable.ReadString(3812120)).Value.ToString.Trim
                End If
                If sEntityJSON Is Nothing Then sEntityJSON = ""

                bShowinPowerUserRole = dgr.Cells(StringTable.ReadString(3812020)).Value
                bAddNewSmartListColumn = dgr.Cells(StringTable.ReadString(3811964)).Value
                bDeleteSmartListObject = dgr.Cells(StringTable.ReadString(3812072)).Value
                bAddNewSmartListObject = dgr.Cells(StringTable.ReadString(3812403)).Value

                dgr.Cells(StringTable.ReadString(3812120)).ErrorText = ""

                If Convert.ToString(dgr.Cells(StringTable.ReadString(3811949)).Value).Trim <> "" Then

                    If sEntityJSON = "" Then
                        sSQL = StringTable.ReadString(3917484) + dgr.Tag + StringTable.ReadString(121241)
                        cmd.CommandText = sSQL
                        iCommit = cmd.ExecuteNonQuery()
                        If iCommit Then
                            dgr.Cells(StringTable.ReadString(3812020)).Value = 0
                            dgr.Cells(StringTable.ReadString(3811964)).Value = 0

                            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3917770), StringTable.ReadString(3917805) + dgr.Tag, sSQL, StringTable.ReadString(3917820) & sEntityJSON & StringTable.ReadString(3917855) & iCommit.ToString())
                        End If
                    Else
                        sSQL = StringTable.ReadString(3917886) & sEntityJSON.Replace("'", "''") & StringTable.ReadString(3917981)
                        cmd.CommandText = sSQL
                        iCommit = CInt(cmd.ExecuteScalar)

                        If iCommit = 0 Then
                            dgr.Cells(StringTable.ReadString(3812120)).ErrorText = StringTable.ReadString(3918036)
                        Else

                            sSQL = StringTable.ReadString(3918095) + dgr.Tag + StringTable.ReadString(3918206)
                            sSQL = sSQL + StringTable.ReadString(3918263) + dgr.Tag + StringTable.ReadString(3918403)
                            sSQL = sSQL + StringTable.ReadString(3918418) + sEntityJSON.Replace("'", "''") + StringTable.ReadString(3918481) + dgr.Tag + StringTable.ReadString(3918518)
                            cmd.CommandText = sSQL
                            Dim Rows As Integer = cmd.ExecuteNonQuery()

                            sSQL = StringTable.ReadString(3918095) + dgr.Tag + StringTable.ReadString(3918573)
                            sSQL = sSQL + StringTable.ReadString(3918636) + dgr.Tag + StringTable.ReadString(3918403)
                            sSQL = sSQL + StringTable.ReadString(3918418) + IIf(bShowinPowerUserRole, StringTable.ReadString(39355), StringTable.ReadString(89498)) + StringTable.ReadString(3918481) + dgr.Tag + StringTable.ReadString(3918782)
                            cmd.CommandText = sSQL
                            Dim Rows2 As Integer = cmd.ExecuteNonQuery()

                            sSQL = StringTable.ReadString(3918095) + dgr.Tag + StringTable.ReadString(3918843)
                            sSQL = sSQL + StringTable.ReadString(3918914) + dgr.Tag + StringTable.ReadString(3918403)
                            sSQL = sSQL + StringTable.ReadString(3918418) + IIf(bAddNewSmartListColumn, StringTable.ReadString(39355), StringTable.ReadString(89498)) + StringTable.ReadString(3918481) + dgr.Tag + StringTable.ReadString(3919068)
                            cmd.CommandText = sSQL
                            Dim Rows3 As Integer = cmd.ExecuteNonQuery()

                            sSQL = StringTable.ReadString(3918095) + dgr.Tag + StringTable.ReadString(3919137)
                            sSQL = sSQL + StringTable.ReadString(3919206) + dgr.Tag + StringTable.ReadString(3918403)
                            sSQL = sSQL + StringTable.ReadString(3918418) + IIf(bDeleteSmartListObject, StringTable.ReadString(39355), StringTable.ReadString(89498)) + StringTable.ReadString(3918481) + dgr.Tag + StringTable.ReadString(3919358)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()

                            sEntityJSON = CStr(dgr.Cells(StringTable.ReadString(3812178)).Tag)
                            If sEntityJSON Is Nothing Then sEntityJSON = ""

                            sSQL = StringTable.ReadString(3918095) + dgr.Tag + StringTable.ReadString(3919425)
                            sSQL = sSQL + StringTable.ReadString(3919488) + dgr.Tag + StringTable.ReadString(3918403)
                            sSQL = sSQL + StringTable.ReadString(3918418) + LookupHandlers.EncodeValue(StringTable.ReadString(3919634) + sEntityJSON) + StringTable.ReadString(3918481) + dgr.Tag + StringTable.ReadString(3919657)
                            cmd.CommandText = sSQL
                            Dim Rows4 As Integer = cmd.ExecuteNonQuery()

                            sSQL = StringTable.ReadString(3918095) + dgr.Tag + StringTable.ReadString(3919718)
                            sSQL = sSQL + StringTable.ReadString(3919797) + dgr.Tag + StringTable.ReadString(3918403)
                            sSQL = sSQL + StringTable.ReadString(3918418) + IIf(bAddNewSmartListObject, StringTable.ReadString(39355), StringTable.ReadString(89498)) + StringTable.ReadString(3918481) + dgr.Tag + StringTable.ReadString(3919959)
                            cmd.CommandText = sSQL
                            cmd.ExecuteNonQuery()

                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3820809), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Sub MaskPasswordCells(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        'Change the password to display as dots and save all values in .tag
        Try

            If e.ColumnIndex = 7 Or e.ColumnIndex = 9 Then

                If e.Value IsNot Nothing Then
                    DataGridView1.Rows(e.RowIndex).Tag = e.Value
                    e.Value = New String("●"c, e.Value.ToString.Length)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnEditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
    End Sub

    Private Sub LoadSettings(sender As Object, e As EventArgs)

        Try
            If LookupHandlers.LookupValue2(StringTable.ReadString(3826361), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(39355) Then
                btnTGPBridgeActivate.Text = StringTable.ReadString(3920036)
            End If

            If BridgePanel.Visible Then
                txtSQLServer.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3920049), StringTable.ReadString(3826361), Dynamics.Globals.SqlServer.Value.ToString.Trim, "", False, False)
                SqlDatabaseTextBox.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3920068), StringTable.ReadString(3826361), DictionaryAddIn.DatabaseName.ToString.Trim, "", False, False)
                txtSQLLogin.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3920079), StringTable.ReadString(3826361), "", "", False, False)
                txtSQLPassword.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3920096), StringTable.ReadString(3826361), "", "", False, False)
                rbSQLIntegAuth.Checked = IIf(LookupHandlers.LookupValue2(StringTable.ReadString(3920109), StringTable.ReadString(3826361), StringTable.ReadString(3920134), "", False, False) = StringTable.ReadString(3920134), True, False)
                txtTGPBridgeFolder.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3920155), StringTable.ReadString(3826361), "", "", False, False)
            End If

            cmbCopyPasteEntities.Items.Clear()
            cmbCopyPasteEntities.Items.Add(StringTable.ReadString(3920180))
            Dim ChoiceValue1 As Integer = cmbCopyPasteEntities.Items.Add(StringTable.ReadString(3835830))
            Dim ChoiceValue2 As Integer = cmbCopyPasteEntities.Items.Add(StringTable.ReadString(3920211))
            Dim ChoiceValue3 As Integer = cmbCopyPasteEntities.Items.Add(StringTable.ReadString(3920262))
        Catch ex As Exception
            Dim bQ As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3920299) & ex.Message, StringTable.ReadString(3820809), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub


    Private Sub ToggleSqlCredentials(sender As Object, e As EventArgs) Handles rbSQLIntegAuth.CheckedChanged
        If rbSQLIntegAuth.Checked Then
            lblSQLLogin.Enabled = False
            SqlPasswordLabel.Enabled = False
            txtSQLLogin.Enabled = False
            txtSQLPassword.Enabled = False
        Else
            lblSQLLogin.Enabled = True
            SqlPasswordLabel.Enabled = True
            txtSQLLogin.Enabled = True
            txtSQLPassword.Enabled = True
        End If
    End Sub


    Private Sub ShowPasswordReset(sender As Object, e As EventArgs) Handles btn_P_TGPPassword.Click

        Try
            If DictionaryAddIn.CompanyId = -1 Then
                Dim bQ = DictionaryAddIn.ShowMessage(StringTable.ReadString(3920364), StringTable.ReadString(3920473), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            If DictionaryAddIn.FlagBit10 = False Then
                Dim bQ = DictionaryAddIn.ShowMessage(StringTable.ReadString(3920500), StringTable.ReadString(3845242), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            If DictionaryAddIn.IsAdminBypass = False Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3846522), StringTable.ReadString(3900313), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            ShowSplashOnly()
            If Not _isInitialized Then
                InitializeControls()
            End If

            pnlPasswordReset.Visible = True
            Me.Text = StringTable.ReadString(3920728)

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
