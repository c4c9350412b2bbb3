' Event handlers for the control desk form that resize its button panel, open the security form
' and help page, and save remote-control session settings. Each setting is written through
' CO_tgpSaveConfig under the "TitaniumGP\RemoteControl" parent key, with "1" or "0" for flags and
' text for numbers and day lists. A power user is stopped before the security form opens or any
' activation setting is saved. The activate handler saves every value first and only then updates
' the shared status fields CO_RemoteControlStatus and CO_RemoteControlDisconnectedStatus.
' CO_EncryptDocument turns a string into Base64 triple-DES ciphertext using the CO_TripleDesPR
' field.
Imports A.CO_advTitaniumGP_TGPRemote
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports Microsoft.Dexterity.Bridge
Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Win32
Imports Microsoft.Dexterity.Applications.Dynamics
Imports System.IO
Imports System.Text

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shrinks every panel button by 40 pixels wide and 20 high, using only CO_btnPasswordReset's
    ''' width as the guard. For example, a 140-wide button goes to 100 on one click and 60 on the
    ''' next, and further clicks then do nothing because 60 is under 100.
    ''' </summary>
    Private Sub CO_btnSmallBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSmallBoxes.Click
        '' SWITCH TO SMALL BUTTONS
        If CO_btnPasswordReset.Width < 100 Then
        Else
            ' Suspending layout lets the flow panel reflow once at ResumeLayout instead of after
            ' each of the forty size changes.
            CO_flpButtons.SuspendLayout()

            '' WIDTH
            CO_btnUserPreferences.Width = CO_btnUserPreferences.Width - 40
            CO_btnSystemConfig.Width = CO_btnSystemConfig.Width - 40
            CO_btnFormConfig.Width = CO_btnFormConfig.Width - 40
            CO_btnDash.Width = CO_btnDash.Width - 40
            CO_btnSearch.Width = CO_btnSearch.Width - 40
            CO_btnNextID.Width = CO_btnNextID.Width - 40
            CO_btnCloud.Width = CO_btnCloud.Width - 40
            CO_btnTheButton.Width = CO_btnTheButton.Width - 40
            CO_btnTGPValidate.Width = CO_btnTGPValidate.Width - 40
            CO_btnTGPRemember.Width = CO_btnTGPRemember.Width - 40
            CO_btnTGPRemoteControl.Width = CO_btnTGPRemoteControl.Width - 40
            CO_btnElasticDesigner.Width = CO_btnElasticDesigner.Width - 40
            CO_btnSQLLibrary.Width = CO_btnSQLLibrary.Width - 40
            CO_btnTGPExecute.Width = CO_btnTGPExecute.Width - 40
            CO_btnFileAttachments.Width = CO_btnFileAttachments.Width - 40
            CO_btnScreenshots.Width = CO_btnScreenshots.Width - 40
            CO_btnTGPUpdate.Width = CO_btnTGPUpdate.Width - 40
            CO_btnPurchase.Width = CO_btnPurchase.Width - 40
            CO_btnPasswordReset.Width = CO_btnPasswordReset.Width - 40
            CO_btnContactUs.Width = CO_btnContactUs.Width - 40

            '' HEIGHT
            CO_btnUserPreferences.Height = CO_btnUserPreferences.Height - 20
            CO_btnSystemConfig.Height = CO_btnSystemConfig.Height - 20
            CO_btnFormConfig.Height = CO_btnFormConfig.Height - 20
            CO_btnDash.Height = CO_btnDash.Height - 20
            CO_btnSearch.Height = CO_btnSearch.Height - 20
            CO_btnNextID.Height = CO_btnNextID.Height - 20
            CO_btnCloud.Height = CO_btnCloud.Height - 20
            CO_btnTheButton.Height = CO_btnTheButton.Height - 20
            CO_btnTGPValidate.Height = CO_btnTGPValidate.Height - 20
            CO_btnTGPRemember.Height = CO_btnTGPRemember.Height - 20
            CO_btnTGPRemoteControl.Height = CO_btnTGPRemoteControl.Height - 20
            CO_btnElasticDesigner.Height = CO_btnElasticDesigner.Height - 20
            CO_btnSQLLibrary.Height = CO_btnSQLLibrary.Height - 20
            CO_btnTGPExecute.Height = CO_btnTGPExecute.Height - 20
            CO_btnFileAttachments.Height = CO_btnFileAttachments.Height - 20
            CO_btnScreenshots.Height = CO_btnScreenshots.Height - 20
            CO_btnTGPUpdate.Height = CO_btnTGPUpdate.Height - 20
            CO_btnPurchase.Height = CO_btnPurchase.Height - 20
            CO_btnPasswordReset.Height = CO_btnPasswordReset.Height - 20
            CO_btnContactUs.Height = CO_btnContactUs.Height - 20

            CO_flpButtons.ResumeLayout()
        End If
    End Sub


    ''' <summary>
    ''' Encodes the text as UTF-16 (two bytes per character), encrypts it with the encryptor from
    ''' CO_TripleDesPR, and returns the ciphertext as Base64. Equal input and an unchanged algorithm
    ''' give the same output, so the result can be compared or stored as text.
    ''' </summary>
    Private Function CO_EncryptDocument(ByVal CutLong As String) As String
        Dim DocumentBytes As Byte()
        DocumentBytes = System.Text.Encoding.Unicode.GetBytes(CutLong)

        Dim EncryptStream As MemoryStream
        EncryptStream = New MemoryStream()

        Dim CryptoStream As CryptoStream
        ' The crypto stream writes ciphertext into the memory stream, which is read back once all
        ' input has been written.
        CryptoStream = New CryptoStream(EncryptStream, CO_TripleDesPR.CreateEncryptor(), CryptoStreamMode.Write)

        CryptoStream.Write(DocumentBytes, 0, DocumentBytes.Length)

        ' Writes the padded final block; without it the last partial block would be missing from
        ' EncryptStream and the ciphertext would be incomplete.
        CryptoStream.FlushFinalBlock()

        CO_EncryptDocument = Convert.ToBase64String(EncryptStream.ToArray)
        Exit Function
    End Function

    ''' <summary>
    ''' Power users get a notice and return before the security form is created. All other users get
    ''' a new, non-modal instance of the security form on each click.
    ''' </summary>
    Private Sub CO_btnDisableForSomeUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnDisableUsers.Click
        Dim CO_advTGPSEC As CO_advTitaniumGP_frmTGPSecurity
        If Globals.PowerUser.Value = True Then
            Dim CO_MsgColor As Color
            CO_advMessage("TGP Security", "YOU ARE EITHER USING FULL VERSION or POWER USER - SECURITY SETTINGS APPLY WHEN YOU COMPLETE COMMISSION / TESTING PERIOD.", vbOKOnly, , "", CO_MsgColor)
            Exit Sub
        End If

        CO_advTGPSEC = New CO_advTitaniumGP_frmTGPSecurity
        CO_advTGPSEC.Show()
    End Sub

    ''' <summary>
    ''' Grays out or restores the schedule labels and day checkboxes to match the checkbox, and
    ''' enables or disables the hour, minute and inactivity spinners. The day checkboxes are only
    ''' recolored, not disabled. The flag is saved at once, apart from the activate button, under
    ''' the same key that button writes.
    ''' </summary>
    Private Sub CO_chkTGPRemote_CloseInactiveSessions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_chkTGPRemote_CloseInactiveSessions.CheckedChanged
        Dim CO_KeyVar As String
        Dim CO_KeyParent As String

        If CO_chkTGPRemote_CloseInactiveSessions.Checked Then
            CO_chkTGPRemote_CloseInactiveSessions.ForeColor = SystemColors.ControlText

            CO_Label44.ForeColor = SystemColors.ControlText
            CO_Label45.ForeColor = SystemColors.ControlText
            CO_chkRCLastDayofMonth.ForeColor = SystemColors.ControlText
            CO_chkRCFirst3DaysOfMonth.ForeColor = SystemColors.ControlText
            CO_chkRCMon.ForeColor = SystemColors.ControlText
            CO_chkRCTue.ForeColor = SystemColors.ControlText
            CO_chkRCWed.ForeColor = SystemColors.ControlText
            CO_chkRCThu.ForeColor = SystemColors.ControlText
            CO_chkRCFri.ForeColor = SystemColors.ControlText
            CO_chkRCSat.ForeColor = SystemColors.ControlText
            CO_chkRCSun.ForeColor = SystemColors.ControlText
            CO_nudHour.Enabled = True
            CO_nudMinute.Enabled = True
            CO_nudInactivity.Enabled = True

            CO_KeyVar = "TitaniumGPRemoteCloseInactiveSessions"
            CO_KeyParent = "TitaniumGP\RemoteControl"
            CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", "1")
        Else
            CO_chkTGPRemote_CloseInactiveSessions.ForeColor = Color.Gray

            CO_Label44.ForeColor = Color.Gray
            CO_Label45.ForeColor = Color.Gray
            CO_chkRCLastDayofMonth.ForeColor = Color.Gray
            CO_chkRCFirst3DaysOfMonth.ForeColor = Color.Gray
            CO_chkRCMon.ForeColor = Color.Gray
            CO_chkRCTue.ForeColor = Color.Gray
            CO_chkRCWed.ForeColor = Color.Gray
            CO_chkRCThu.ForeColor = Color.Gray
            CO_chkRCFri.ForeColor = Color.Gray
            CO_chkRCSat.ForeColor = Color.Gray
            CO_chkRCSun.ForeColor = Color.Gray
            CO_nudHour.Enabled = False
            CO_nudMinute.Enabled = False
            CO_nudInactivity.Enabled = False

            CO_KeyVar = "TitaniumGPRemoteCloseInactiveSessions"
            CO_KeyParent = "TitaniumGP\RemoteControl"
            ' The "0" branch writes the same key as the "1" branch above, so the stored flag
            ' follows each check change.
            Dim Result As String = CO_AdvTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", "0")
        End If
    End Sub

    ''' <summary>
    ''' Passes the address built by CO_GetHelpURL to Process.Start, which opens it with the shell's
    ''' default handler.
    ''' </summary>
    Private Sub CO_picHelp_TGPRemoteControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_picHelp_TGPRemoteControl.Click
        Call Process.Start(CO_GetHelpURL("TGPRemoteControl", "TGPRemoteControl"))
    End Sub

    ''' <summary>
    ''' Saves the complete remote-control configuration in a fixed order: both close flags, hour,
    ''' minute, inactivity time, and the day list. It then resets per-user day-close settings and
    ''' finally updates the two status fields. If any step throws, the keys saved before it stay
    ''' saved and the status fields keep their old values.
    ''' </summary>
    Private Sub CO_btnRemoteControlActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnRemoteControlActivate.Click
        Try
            Dim CO_KeyVar As String
            Dim CO_KeyParent As String

            ''***************************
            '' CHECK IF POWER USER
            ''***************************
            If Globals.PowerUser.Value = True Then
                CO_advMessage("TGP Remote Control", "POWER USER - SETTING WILL APPLY WHEN COMMISSION IS COMPLETED.", vbOKOnly, , "", Color.Gold)
                Exit Sub
            End If

            ' A checked box saves "1" and also calls CO_SetDayClose(True). An unchecked box only
            ' saves "0".
            If CO_chkTGPRemote_CloseInactiveSessions.Checked Then
                CO_KeyVar = "TitaniumGPRemoteCloseInactiveSessions"
                CO_KeyParent = "TitaniumGP\RemoteControl"
                Dim CO_KeyResult As String = CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", "1")
                CO_SetDayClose(True)
            Else
                CO_KeyVar = "TitaniumGPRemoteCloseInactiveSessions"
                CO_KeyParent = "TitaniumGP\RemoteControl"
                Dim CO_KeyResult As String = CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", "0")
            End If

            If CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Checked Then
                CO_KeyVar = "TitaniumGPRemoteCloseDisconnectedSessions"
                CO_KeyParent = "TitaniumGP\RemoteControl"
                CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", "1")
                ' When both boxes are checked, CO_SetDayClose(True) runs twice in the same click.
                CO_SetDayClose(True)
            Else
                CO_KeyVar = "TitaniumGPRemoteCloseDisconnectedSessions"
                CO_KeyParent = "TitaniumGP\RemoteControl"
                Dim CO_KeyResult As String = CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", "0")
            End If

            CO_KeyVar = "TitaniumGPHour"
            CO_KeyParent = "TitaniumGP\RemoteControl"
            ' NumericUpDown.Value is a Decimal, so the stored text is its ToString in the current
            ' culture.
            Dim CO_KeyResult1 As String = CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", CO_nudHour.Value.ToString)

            CO_KeyVar = "TitaniumGPMinutes"
            CO_KeyParent = "TitaniumGP\RemoteControl"
            Dim CO_KeyResult2 As String = CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", CO_nudMinute.Value.ToString)

            CO_KeyVar = "TitaniumGPCloseInactiveSessionsTime"
            CO_KeyParent = "TitaniumGP\RemoteControl"
            CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", CO_nudInactivity.Value.ToString)

            CO_KeyVar = "CO_advDayClose"
            CO_KeyParent = "TitaniumGP\RemoteControl"
            Dim CO_DAYSWEEK As String
            ' Builds the weekday codes in Monday-to-Sunday order, then a comma, then the month
            ' codes. For example, Mon, Fri and last day checked gives CO_RMon & CO_RFri & "," &
            ' CO_RLastDay. With nothing checked the string is just ",", so the separator is always
            ' present. IIf evaluates both branches, and + joins the returned string values.
            CO_DAYSWEEK = IIf(CO_chkRCMon.Checked = True, CO_RMon, "") + IIf(CO_chkRCTue.Checked = True, CO_RTue, "") + IIf(CO_chkRCWed.Checked = True, CO_RWed, "") + IIf(CO_chkRCThu.Checked = True, CO_RThu, "") + IIf(CO_chkRCFri.Checked = True, CO_RFri, "") + IIf(CO_chkRCSat.Checked = True, CO_RSat, "") + IIf(CO_chkRCSun.Checked = True, CO_RSun, "") + "," + IIf(CO_chkRCLastDayofMonth.Checked = True, CO_RLastDay, "") + IIf(CO_chkRCFirst3DaysOfMonth.Checked = True, CO_RFirst3Days, "")
            Dim CO_KeyResult5 As String = CO_tgpSaveConfig(CO_KeyVar, CO_KeyParent, "", CO_DAYSWEEK)

            ' CO_ResetDayCloseConfigAllUsers runs once for each checked close option, so it runs
            ' twice when both boxes are checked.
            If CO_chkTGPRemote_CloseInactiveSessions.Checked Then
                Call CO_ResetDayCloseConfigAllUsers()
            End If

            If CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Checked Then
                Call CO_ResetDayCloseConfigAllUsers()
            End If

            ' The status fields are set only after all saves succeed, so they reflect the last
            ' fully saved activation.
            CO_RemoteControlStatus = CO_chkTGPRemote_CloseInactiveSessions.Checked
            CO_RemoteControlDisconnectedStatus = CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Checked

        Catch ex As Exception
            ' Any failure during saving is shown in a red message box and is not rethrown, so the
            ' form stays open.
            CO_advMessage("ERROR" & CO_Cr & CO_Cr & " " & ex.Message, "REMOTE CONTROL FORMS & TITANIUMGP EXTENSIONS.", vbOKOnly, , "", Color.Red)
        End Try
    End Sub
End Class
End Namespace
