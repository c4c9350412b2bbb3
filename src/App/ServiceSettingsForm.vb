' Edits the URL, UserID and AccountKey entries of one service's settings file. The caller fills
' the public fields before showing the form. Load uses them to title the form, build the service
' link and read the current values, and Save writes the three fields back and closes. Failures in
' either step are reported through DictionaryAddIn.ShowMessage and leave the form open.
Imports System.Windows.Forms

Namespace App
Partial Class ServiceSettingsForm
    ''' <summary>
    ''' Path passed to every LookupHandlers read and write; set it before the form loads.
    ''' </summary>
    Public SettingsFile As String = ""
    Public ServiceName As String = ""
    Public ServiceId As String = ""
    Public ServiceUrl As String = ""
    Private Sub ServiceSettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = Me.ServiceName & " " & Me.Text
        Me.lnkService.Text = Me.ServiceUrl
        ' The label's first link is replaced by one covering the whole text whose LinkData is the
        ' service URL, which the click handler hands to Process.Start.
        Me.lnkService.Links.Remove(Me.lnkService.Links(0))
        Me.lnkService.Links.Add(0, lnkService.Text.Length, Me.ServiceUrl)
        Try
            Me.txtURL.Text = LookupHandlers.LookupValue2(Me.SettingsFile, "URL", "", "", False, False)
            Me.txtUserID.Text = LookupHandlers.LookupValue2(Me.SettingsFile, "UserID", "", "", False, False)
            Me.txtAccountKey.Text = LookupHandlers.LookupValue2(Me.SettingsFile, "AccountKey", "", "", False, False)
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error: Retrieve Company " & Me.ServiceName & " Registry value  - " + ex.Message, "Titanium GP", 0, 0, "", Nothing, "Error")
        End Try
    End Sub
    Private Sub lnkService_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkService.LinkClicked
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString()))
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim result As String = LookupHandlers.ExecuteWrite(Me.SettingsFile, "URL", "", Me.txtURL.Text, False)
            ' UserID and AccountKey are trimmed before saving; the URL is written as typed.
            LookupHandlers.ExecuteWrite(Me.SettingsFile, "UserID", "", Me.txtUserID.Text.Trim, False)
            LookupHandlers.ExecuteWrite(Me.SettingsFile, "AccountKey", "", Me.txtAccountKey.Text.Trim, False)
            Me.Close()
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error: Save Titanium Setting " & Me.ServiceName & " Registry value  - " + ex.Message, "Titanium GP", 0, 0, "", Nothing, "Error")
        End Try
    End Sub

End Class
End Namespace
