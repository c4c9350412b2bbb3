' Handles a timer tick that either shows a tray balloon on one weekday or refreshes a stored check
' date, then disables the timer.
Namespace App

  Partial Friend Class DictionaryAddIn

#Region "Check for Updates"

    Public Shared Sub OnUpdateCheckTick(ByVal sender As Object, ByVal e As EventArgs)
      Try
        Dim settingName As String = StringTable.ReadString(95223)
        Dim settingGroup As String = StringTable.ReadString(9819)

        ' VB's And/Or do not short-circuit, so LookupValue2 is always called, even when none of
        ' the three flags is set.
        If LookupHandlers.LookupValue2(settingName, settingGroup, ClientName, StringTable.ReadString(39355), False, True) <> StringTable.ReadString(89498) And (IsDebugMode Or _isSiteLicensed Or IsAdminBypass) Then
          ' Asc(...) Mod 5 yields 0–4, so only Sunday through Thursday can match; a SiteName
          ' starting with "A" (65) gives 0, which is Sunday.
          If Now.DayOfWeek = Asc(SiteName) Mod 5 Then
            If LookupHandlers.GetCompanyId() = StringTable.ReadString(95248) Then
              TrayIcon.BalloonTipTitle = StringTable.ReadString(9819)
              TrayIcon.BalloonTipText = StringTable.ReadString(95265)
              TrayIcon.ShowBalloonTip(500)
            End If
          End If
        Else
          settingGroup = StringTable.ReadString(95308)
          settingName = StringTable.ReadString(9819)
          _lastCheckDate = CDate(LookupHandlers.LookupValue2(settingGroup, settingName, "", StringTable.ReadString(95327), False, False))

          ' Writes today's date only when the stored date is later than 30 days ago.
          If Date.Compare(_lastCheckDate, Today.AddDays(-30)) > 0 Then
            Dim companyId As String = LookupHandlers.GetCompanyId()
            settingName = StringTable.ReadString(95308)
            settingGroup = StringTable.ReadString(9819)
            Dim writeResult As String = LookupHandlers.ExecuteWrite(settingName, settingGroup, "", Today.ToShortDateString(), False)
          End If
        End If

        ' Any exception skips this line and leaves the timer enabled, so the tick repeats.
        tmrTGPCheckUpdates.Enabled = False ' clear timer
      Catch AVe As AccessViolationException
        Dim dr As DialogResult = MessageBox.Show(StringTable.ReadString(95348) & AVe.Message)
      Catch ex As Exception

      End Try
    End Sub
#End Region

  End Class
End Namespace
