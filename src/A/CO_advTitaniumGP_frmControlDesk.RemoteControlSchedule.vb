' Event handlers for the remote-control and copy-and-paste parts of the control desk form. Two
' buttons set or clear all nine schedule checkboxes at once. Toggling the enable box is allowed
' only for a power user. Enabling also needs the remote-control feature flag, and it asks for
' confirmation before creating a temporary login, starting or stopping the service, saving the
' setting and mirroring it into CO_lvConfig. The notification menu entry is then relabelled to
' match. Option Compare Text makes the menu-text comparisons ignore case.
Option Compare Text
Imports A.CO_advTitaniumGP_TGPRemote
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region "Form Control Events"

    ''' <summary>
    ''' Ticks both month-position boxes and all seven weekday boxes, so the schedule covers every
    ''' day.
    ''' </summary>
    Private Sub CO_btnRCMarkAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnRCMarkAll.Click
        CO_chkRCLastDayofMonth.Checked = True
        CO_chkRCFirst3DaysOfMonth.Checked = True
        CO_chkRCMon.Checked = True
        CO_chkRCTue.Checked = True
        CO_chkRCWed.Checked = True
        CO_chkRCThu.Checked = True
        CO_chkRCFri.Checked = True
        CO_chkRCSat.Checked = True
        CO_chkRCSun.Checked = True
    End Sub

    ''' <summary>
    ''' Clears the same nine boxes that CO_btnRCMarkAll_Click ticks.
    ''' </summary>
    Private Sub CO_btnUnMarkAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnUnMarkAll.Click
        CO_chkRCLastDayofMonth.Checked = False
        CO_chkRCFirst3DaysOfMonth.Checked = False
        CO_chkRCMon.Checked = False
        CO_chkRCTue.Checked = False
        CO_chkRCWed.Checked = False
        CO_chkRCThu.Checked = False
        CO_chkRCFri.Checked = False
        CO_chkRCSat.Checked = False
        CO_chkRCSun.Checked = False
    End Sub

    ''' <summary>
    ''' Has the shape of a RemoteCertificateValidationCallback so it can be handed to the SSL stack.
    ''' It is Shared because it reads no form state.
    ''' </summary>
    Private Shared Function CO_ValidateRemoteCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal policyErrors As SslPolicyErrors) As Boolean
        Dim bNameMatches As Boolean
        bNameMatches = False
        ' Any policy error, such as an untrusted chain or a host-name mismatch, rejects the
        ' certificate before its subject is read. This check also keeps Subject from being touched
        ' on a null certificate.
        If policyErrors <> SslPolicyErrors.None OrElse certificate Is Nothing Then
            Return False
        End If
        ' String.Contains compares ordinally and ignores Option Compare Text, so the subject is
        ' upper-cased to make the match case-insensitive. The fixed text may sit anywhere in the
        ' subject string.
        If certificate.Subject.ToUpper.Contains("GOLDPLAZA") Then
            bNameMatches = True
        End If
        Return bNameMatches
    End Function

    Private Sub CO_chkEnableRemoteControl_CheckedChanged(ByVal e As Object, ByVal g As System.EventArgs) Handles CO_chkEnableRemoteControl.CheckedChanged
        Dim cmdC As New SqlClient.SqlCommand
        Dim cError As Color = Color.Red

        ' This check runs before the Try block and the reconnect, for both enabling and disabling.
        ' On refusal the checkbox keeps the state the user just clicked it to.
        If Dynamics.Globals.PowerUser.Value = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(
                "Remote Control may only be activated by Administrator user",
                msgTitaniumGP, 0, 0, , Color.Red, "!")
            Exit Sub
        End If
        Try
            'Force a check to reconnect
            CO_sConnOpen()

            ' The box's new state picks the branch: checked means the user asked to enable,
            ' unchecked means they asked to stop.
            If CO_chkEnableRemoteControl.Checked = True Then
                If Not CO_rFeatureTGPRemoteControl Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("This feature requires a Subscription",
                            msgTitaniumGP, 0, 0, , Color.Red, "!")
                    Exit Sub
                Else
                    ' Button2 is the default, so pressing Enter answers No and nothing is started
                    ' or saved.
                    If MessageBox.Show("A dialog prompt will provide you a temporary password" & vbLf & "Click Yes to Proceed with your change", "Remote Control Request", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                        CO_chkEnableRemoteControl.Checked = True
                        CO_grpRemoteControlConfig.Enabled = True
                        ' The temporary login is created before the service starts, and its
                        ' password is shown only in the final success message.
                        Dim pword As String = CO_CreateTitaniumGPLogin()
                        CO_StartRemoteControl()
                        ' The saved value and the list-view check both come from CO_cGlobalKey,
                        ' which keeps the stored row and the CO_lvConfig item at CO_CurrentLoad in
                        ' step.
                        CO_tgpSaveConfig(CO_CurrentLoad, "", "", CO_cGlobalKey.chkEnableRemoteControl_Value2, CO_cGlobalKey.chkEnableRemoteControl_Enabled)  'We try to not save what we cannot load at next startup.
                        CO_lvConfig.Items(CO_CurrentLoad).Checked = CO_cGlobalKey.chkEnableRemoteControl_Enabled
                        Try
                            Dim tChangeNotification As Boolean = False
                            Dim itm As Object
                            ' Only ToolStripMenuItem entries are examined; separators and other
                            ' item types are skipped. Every entry reading either label is
                            ' relabelled, and a new entry is added only when none matched.
                            For Each itm In CO_NotificationMenu.Items
                                If itm.GetType IsNot GetType(ToolStripMenuItem) Then Continue For
                                Dim tsmenu As ToolStripMenuItem = CType(itm, ToolStripMenuItem)
                                If (tsmenu.Text = "No Notifications") Or (tsmenu.Text = "Some Notifications") Then
                                    tChangeNotification = True
                                    tsmenu.Image = My.Resources.tab_flag_green
                                    tsmenu.Text = "No Notifications"
                                End If
                            Next

                            If tChangeNotification = False Then
                                Dim mni As ToolStripItem = CO_NotificationMenu.Items.Add("No Notifications", My.Resources.tab_flag_green)
                            End If


                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remote Control Enabled - Temp Password set to: " & pword,
                                "Remote Control", 0, 0, , Color.LimeGreen, "!")
                        Catch ex As Exception
                            ' A menu failure is only logged. By this point the service has started
                            ' and the setting is saved, so remote control stays enabled.
                            CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_CurrentLoad, "toggleremote", "NotificationMenu", ex.Message)
                        End Try
                    End If
                End If
            Else
                ' Mirrors the enable path: Button2 (No) is the default, and Yes stops the service,
                ' saves "0" with the disabled flag, and unchecks the list-view item.
                If MessageBox.Show("Remote Control Currently ENABLED.." & vbCrLf & "Click Yes to STOP REMOTE CONTROL" & vbCrLf & "Click No to maintain the current STATE",
                        "Remote Control Request", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    CO_chkEnableRemoteControl.Checked = False  'This will not fire the _checkedchanged event.. so run code.
                    CO_grpRemoteControlConfig.Enabled = False
                    CO_StopRemoteControl()
                    CO_tgpSaveConfig(CO_CurrentLoad, "", "", "0", CO_cGlobalKey.chkEnableRemoteControl_Disabled)  'We try to not save what we cannot load at next startup.
                    CO_lvConfig.Items(CO_CurrentLoad).Checked = CO_cGlobalKey.chkEnableRemoteControl_Disabled

                    Try
                        Dim tChangeNotification As Boolean = False
                        Dim itm As Object
                        For Each itm In CO_NotificationMenu.Items
                            If itm.GetType IsNot GetType(ToolStripMenuItem) Then Continue For
                            Dim tsmenu As ToolStripMenuItem = CType(itm, ToolStripMenuItem)
                            If (tsmenu.Text = "No Notifications") Or (tsmenu.Text = "Some Notifications") Then
                                tChangeNotification = True
                                tsmenu.Image = My.Resources.tab_flag_white
                                tsmenu.Text = "Some Notifications"
                            End If
                        Next

                        ' When no menu entry matched, a white-flag "Some Notifications" entry is
                        ' appended so the stopped state is still visible.
                        If tChangeNotification = False Then
                            Dim mni As ToolStripItem = CO_NotificationMenu.Items.Add("Some Notifications", My.Resources.tab_flag_white)
                        End If

                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remote Control STOPPING", "Remote Control", 0, 0, , Color.Gold, "!")

                    Catch ex As Exception
                        CO_advTitaniumGP_TitaniumGP.CO_advLogging(CO_CurrentLoad, "toggleremote stop", "NotificationMenu", ex.Message)
                    End Try
                End If
            End If

        Catch ex As Exception

            ' Failures from the reconnect, the login, start or stop, or saving land here. The
            ' checkbox may already show the new state even though the change did not finish.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remote Control ERROR.." & ex.Message,
                         "Remote Control", 0, 0, , cError, "!")
        End Try

    End Sub

    ''' <summary>
    ''' Hides the other panels, shows the copy-and-paste panel, retitles the form and keeps the
    ''' version label on top. Any exception is swallowed, so a failure leaves the screen unchanged
    ''' without a message.
    ''' </summary>
    Private Sub CO_btnCopyPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCopyPaste.Click
        Try
            CO_PanelsOff()
            CO_pnlCopyPaste.Visible = True
            Me.Text = "Copy and Paste"
            CO_lblVersion.BringToFront()
        Catch ex As Exception
        End Try
    End Sub


#End Region

End Class
End Namespace
