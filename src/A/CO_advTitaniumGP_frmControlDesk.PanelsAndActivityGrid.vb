' Hides the control desk's content panels, swaps hover images on two buttons, numbers grid rows
' and handles clicks in the activity grid. A click on the activity grid first checks licensing,
' whether remote control is enabled and power-user status. It then reads the clicked row's user
' ID, IP address and SQL session ID. Depending on the column, it either asks to force a new TGP
' connection through CO_UpdateTGPConnection or builds a disconnect TGPCommand and passes it to
' CO_TGPRemote_SendUDP. In both cases a row whose address and session match this machine and login
' is refused.
Imports A.CO_advTitaniumGP_TGPRemote
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.ServiceModel
Imports System.Data.Services.Client
Imports System.Net.NetworkInformation
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region " FUNCTIONS "

#Region " PANELS "

    ''' <summary>
    ''' Hides every panel in turn and resets the caption. Because one Try wraps all the steps and
    ''' the Catch is empty, an exception partway through leaves the remaining panels as they were,
    ''' with no message.
    ''' </summary>
    Private Sub CO_PanelsOff()
        Try
            CO_pnlHome.Visible = CO_False
            CO_pnlUser.Visible = CO_False
            CO_pnlConfig.Visible = CO_False
            CO_pnlForms.Visible = CO_False
            CO_pnlDash.Visible = CO_False
            CO_pnlRemember.Visible = CO_False
            CO_pnlCopyPaste.Visible = CO_False
            CO_pnlNextID.Visible = CO_False
            CO_pnlSearch.Visible = CO_False
            CO_pnltheButton.Visible = CO_False
            CO_pnlValidate.Visible = CO_False
            CO_pnlCloud.Visible = CO_False
            CO_pnlUser.Visible = CO_False
            CO_pnlCheckUpdates.Visible = CO_False
            CO_pnlFileAttachments.Visible = CO_False
            CO_pnlPurchase.Visible = CO_False
            CO_pnlPasswordReset.Visible = CO_False
            CO_pnlContactUs.Visible = CO_False
            CO_pnlRemoteControl.Visible = CO_False
            ' The version label is only ever made visible here, never hidden: when the form is
            ' CO_695px tall or less, its visibility stays as it was.
            If Me.Height > CO_695px Then
                ' set version no
                CO_lblVersion.Visible = CO_True
            End If

            ' Sets the caption last, so it only changes if every panel assignment above succeeded.
            Me.Text = CO_advMCA_frmControlDesk
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " EVENTS "

    ''' <summary>
    ''' Pairs with the MouseLeave handler below: the colour image is shown while the pointer rests
    ''' on the button, and the black-and-white one comes back when it leaves. A resource failure is
    ''' ignored.
    ''' </summary>
    Private Sub CO_btnTheButton_MouseHover(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CO_btnTheButton.MouseHover
        Try
            CO_btnTheButton.BackgroundImage = My.Resources.TheButtonColor
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_btnTheButton_MouseLeave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CO_btnTheButton.MouseLeave
        Try
            CO_btnTheButton.BackgroundImage = My.Resources.TheButtonBW
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same hover and leave image swap as for the button above, using the Heads colour and
    ''' black-and-white images.
    ''' </summary>
    Private Sub CO_btnDash_MouseHover(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CO_btnDash.MouseHover
        Try
            CO_btnDash.BackgroundImage = My.Resources.HeadsColor
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_btnDash_MouseLeave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CO_btnDash.MouseLeave
        Try
            CO_btnDash.BackgroundImage = My.Resources.HeadsBW
        Catch ex As Exception
        End Try
    End Sub

#Region " DataGridViews "

    ''' <summary>
    ''' Writes a 1-based row number over each painted row. For example, RowIndex 0 draws "1" in the
    ''' row's inherited font and fore colour, at 20 px right of and 4 px below the row's top-left
    ''' corner.
    ''' </summary>
    Private Sub CO_dvgs_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Try
            Dim ForeColor As Color
            Using BaseBrush As New SolidBrush(e.InheritedRowStyle.ForeColor)
                e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, BaseBrush, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Here e is the sender and g carries the clicked row and column indexes. The guards run in
    ''' order (free version, remote-control setting, power user) and each exits silently except the
    ''' first.
    ''' </summary>
    Private Sub CO_dgvActivity_CellClick(ByVal e As Object, ByVal g As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvActivity.CellClick
        Dim CO_MessageColor As Color
        Try
            ' In the free version, every company except ID 2 gets the purchase prompt and no
            ' action. The non-short-circuit And evaluates both sides.
            If CO_FreeVersion And Dynamics.Globals.CompanyId.Value <> 2 Then
                Dim CO_Response As System.Windows.Forms.DialogResult = daltaDex.advMsgBox.Show(CO_PurchaseTGP, CO_UpgradeAdvStudio, daltaDex.advMsgBox.Buttons.OK_Only, daltaDex.advMsgBox.MsgIcon.Information, daltaDex.advMsgBox.AnimateStyle.None)
                Exit Sub
            End If
            'TGPRemote: REMOTE CONTROLLER OUTBOUND
            'is controller allowed to control another user? (remotecontrolenabled)
            If CO_TGPRemoteControlEnabled = CO_False Then
                ' When this controller may not remote control, a click on any column does nothing.
                Exit Sub
            End If

            'THIS IS THE CURRENT COMPANY'S DETAILS (NOT YET OURSELVES)
            If Dynamics.Globals.PowerUser.Value = CO_False Then
                ' Only a power user in the current company can go on to force or disconnect
                ' sessions.
                Exit Sub
            End If

            'check if remoting is allowed by current company
            Dim cmd As New SqlCommand
            cmd.Connection = CO_sConn
            cmd.CommandType = CO_StoredProcedure

            ' Header clicks report RowIndex -1 and are ignored.
            If g.RowIndex >= CO_0 Then
                ' Checking Contains first avoids an exception from Columns("CO_ShortCut") when the
                ' grid was built without that column.
                If CO_dgvActivity.Columns.Contains("CO_ShortCut") Then
                    ' Convert.ToString turns an empty (Nothing or DBNull) address cell into "", so
                    ' such rows are skipped rather than throwing. Line breaks are removed before
                    ' the blank test.
                    If g.ColumnIndex = CO_dgvActivity.Columns("CO_ShortCut").Index AndAlso g.RowIndex >= CO_0 AndAlso Convert.ToString(CO_dgvActivity.Rows(g.RowIndex).Cells("CO_IPAddress").Value).Replace(vbCrLf, "").Trim <> "" Then
                        'shortcut clicked on a row with an address
                        If CO_dgvActivity.Rows(g.RowIndex).Cells("CO_IPAddress").Value.ToString.Replace(vbCrLf, "").Trim = CO_GetIPv4Address("") And CO_dgvActivity.Rows(g.RowIndex).Cells("CO_SQLSessionID").Value.ToString = Dynamics.Globals.SqlSessionId.Value.ToString.Trim Then
                            'DONT REMOTE CONTROL MYSELF
                            Dim CO_OK As Boolean = CO_advMessage("Already connected to the company.", "Connection Successful", CO_0, CO_1sec, "", CO_MessageColor, CO_True)
                            ' A matching IPv4 address and SQL session mean the row is this very
                            ' login, so only an informational message is shown.
                            Exit Sub
                        Else 'REMOTE CONTROL DIFFERENT COMPUTER USER
                            'ask to proceed. if yes, force a new TGP connection
                            Dim CO_msgReply As Integer
                            ' The prompt is built from five parts. For example, user "sa" and
                            ' session "57" give "...machine(s) where:sa", two line breaks, then
                            ' "57 has already made a successful TGP connection."
                            Dim CO_msgBuild(0 To 4) As String
                            CO_msgBuild(0) = "Force a new TGP connection on zero or more machine(s) where:"
                            CO_msgBuild(1) = CO_dgvActivity.Rows(g.RowIndex).Cells("CO_User_ID").Value.ToString.Trim
                            CO_msgBuild(2) = vbCrLf & vbCrLf
                            CO_msgBuild(3) = CO_dgvActivity.Rows(g.RowIndex).Cells("CO_SQLSessionID").Value.ToString.Trim
                            CO_msgBuild(4) = " has already made a successful TGP connection."
                            ' Only a reply equal to CO_MessageBoxReply proceeds; any other answer
                            ' leaves the session untouched.
                            CO_msgReply = MessageBox.Show(String.Join("", CO_msgBuild), "Active TGP Connection Detected", CO_MessageBoxButtons, CO_MessageBoxIcon, CO_MessageBoxDefaultButton)
                            If CO_msgReply = CO_MessageBoxReply Then
                                ' CInt parses the session cell text. Non-numeric text throws, and
                                ' the outer handler shows that error.
                                Call CO_UpdateTGPConnection(CInt(CO_dgvActivity.Rows(g.RowIndex).Cells("CO_SQLSessionID").Value.ToString.Trim), "FORCE TGP CONNECTION", "True")
                            End If
                        End If 'mustn't remote control myself
                    End If 't/c proper row
                End If 'has shortcut column
                ' This check runs after the shortcut block whenever that block did not exit. The
                ' clicked column index can match at most one of these columns.
                If CO_dgvActivity.Columns.Contains("CO_Disconnect") Then
                    If g.ColumnIndex = CO_dgvActivity.Columns("CO_Disconnect").Index AndAlso g.RowIndex >= CO_0 AndAlso Convert.ToString(CO_dgvActivity.Rows(g.RowIndex).Cells("CO_IPAddress").Value).Replace(vbCrLf, "").Trim <> "" Then
                        'disconnect clicked on a row with an address
                        If CO_dgvActivity.Rows(g.RowIndex).Cells("CO_IPAddress").Value.ToString.Replace(vbCrLf, "").Trim = CO_GetIPv4Address("") And CO_dgvActivity.Rows(g.RowIndex).Cells("CO_SQLSessionID").Value.ToString = Dynamics.Globals.SqlSessionId.Value.ToString.Trim Then
                            'DONT DISCONNECT MYSELF. HOW WOULD YOU COMMUNICATE WITH ME?
                            Dim CO_OK As Boolean = CO_advMessage("Alas, you may not disconnect yourself.", "Connection Successful", CO_0, CO_1sec, "", CO_MessageColor, CO_True)
                            Exit Sub
                        Else 'OK TO DISCONNECT A DIFFERENT COMPUTER
                            'ask to proceed
                            Dim CO_msgReply As Integer
                            Dim CO_msgBuild(0 To 4) As String
                            CO_msgBuild(0) = "Disconnect this company on zero or more machine(s) where:"
                            'get the user ID and sessionID to be used
                            CO_msgBuild(1) = CO_dgvActivity.Rows(g.RowIndex).Cells("CO_User_ID").Value.ToString.Trim
                            CO_msgBuild(2) = vbCrLf & vbCrLf
                            CO_msgBuild(3) = CO_dgvActivity.Rows(g.RowIndex).Cells("CO_SQLSessionID").Value.ToString.Trim
                            CO_msgBuild(4) = " has already made a successful TGP connection."
                            CO_msgReply = MessageBox.Show(String.Join("", CO_msgBuild), "Disconnect Active TGP Connection", CO_MessageBoxButtons, CO_MessageBoxIcon, CO_MessageBoxDefaultButton)
                            If CO_msgReply = CO_MessageBoxReply Then
                                ' The command is addressed from the current user, machine, session
                                ' and company to the user, address and session read from the
                                ' clicked row.
                                Dim CO_TGPRem As New daltaDex.TGPCommand
                                'setup TGPRemote command properties
                                CO_TGPRem.FromID = Dynamics.Globals.UserId.Value.Trim                   'current user
                                CO_TGPRem.FromIPAddress = CO_GetIPv4Address("")                         'current machine
                                CO_TGPRem.FromSQLSessionID = Dynamics.Globals.SqlSessionId.Value.ToString.Trim 'current login
                                CO_TGPRem.ToID = CO_dgvActivity.Rows(g.RowIndex).Cells("CO_User_ID").Value.ToString.Trim 'selected user ID from the grid
                                CO_TGPRem.ToIPAddress = CO_dgvActivity.Rows(g.RowIndex).Cells("CO_IPAddress").Value.ToString.Trim 'selected IP address from the grid
                                CO_TGPRem.ToSQLSessionID = CO_dgvActivity.Rows(g.RowIndex).Cells("CO_SQLSessionID").Value.ToString.Trim 'selected SQLSessionID from the grid
                                CO_TGPRem.CompanyID = Dynamics.Globals.CompanyId.Value.ToString.Trim 'current company
                                CO_TGPRem.InterID = Dynamics.Globals.IntercompanyId.Value.Trim
                                CO_TGPRem.Processed = CO_False                                          'this will be set to true by TGPRemote process upon pick up and disconnection
                                ' The command is the disconnect command, with an empty message and
                                ' RowID 0, before it is passed to CO_TGPRemote_SendUDP.
                                CO_TGPRem.Command = CO_TGPRemoteCommandDisconnect
                                CO_TGPRem.Message = ""
                                CO_TGPRem.RowID = CO_0
                                'send
                                Call CO_TGPRemote_SendUDP(CO_TGPRem)
                            End If 'do disconnect
                        End If 'must disconnect myself
                    End If 't/c proper row
                End If 'has disconnect column
                If CO_dgvActivity.Columns.Contains("CO_Remote") Then
                    If g.ColumnIndex = CO_dgvActivity.Columns("CO_Remote").Index And g.RowIndex >= CO_0 Then
                        'remote clicked on a row
                    End If 't/c proper row
                End If 'has remote column
            End If ' ignore the headers
        Catch ex As Exception
            ' Any failure in the click handling is shown to the user, for example a Nothing cell's
            ' ToString or a failed CInt.
            Call CO_advMessage(ex.Message, CO_Error_There, CO_0, CO_1sec, "", CO_MessageColor, CO_True)
        End Try
    End Sub


#End Region

#End Region

#End Region

End Class
End Namespace
