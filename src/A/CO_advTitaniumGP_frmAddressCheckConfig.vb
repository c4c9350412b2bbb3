' Lets the user view and edit the URL, user ID and account key stored for one cloud address
' service. The caller sets the public CO_CloudService, CO_CloudServiceDescription and
' CO_CloudServiceURL fields before the form loads, because the Load handler reads them. Load reads
' the stored values through CO_tgpCheckConfig, and Save writes them back through CO_tgpSaveConfig.
' Any error in either step is shown in a message box naming the service.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Namespace A
Public Class CO_advTitaniumGP_frmAddressCheckConfig
    Public CO_CloudService As String = ""
    Public CO_CloudServiceDescription As String = ""
    Public CO_CloudServiceURL As String = ""
    Public CO_CloudInfoURL As String = ""

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmAddressValidationConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The description goes in front of the existing caption, so a description "Geo" and an
        ' empty caption give "Geo Configuration".
        Me.Text = CO_CloudServiceDescription & " Configuration" & Me.Text

        CO_lnkService.Text = CO_CloudServiceURL

        ' The label's first link is replaced by one that spans the whole text and carries the URL
        ' as LinkData, which the click handler opens.
        CO_lnkService.Links.Remove(CO_lnkService.Links.Item(0))
        CO_lnkService.Links.Add(0, CO_lnkService.Text.Length, CO_CloudServiceURL)

        Try
            CO_txtURL.Text = CO_tgpCheckConfig(CO_CloudService, "URL")
            CO_txtUserID.Text = CO_tgpCheckConfig(CO_CloudService, "UserID")
            CO_txtAccountKey.Text = CO_tgpCheckConfig(CO_CloudService, "AccountKey")

        Catch ex As Exception
            Dim CO_messageBoxClrDummy As Color
            CO_advMessage("Enable service to check Address of " & CO_CloudServiceDescription & vbCrLf & ex.Message, "Address Suggestion", 0, 0, "", CO_messageBoxClrDummy, "advTitaniumGP")
        End Try

    End Sub


    Private Sub CO_lnkService_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CO_lnkService.LinkClicked

        Dim CO_process As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString)
        System.Diagnostics.Process.Start(CO_process)

    End Sub
    Private Sub CO_btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSave.Click

        Try
            CO_tgpSaveConfig(CO_CloudService, "URL", "", CO_txtURL.Text)

            ' The URL is saved exactly as typed, but the user ID and account key are trimmed
            ' first.
            CO_tgpSaveConfig(CO_CloudService, "UserID", "", CO_txtUserID.Text.Trim)

            CO_tgpSaveConfig(CO_CloudService, "AccountKey", "", CO_txtAccountKey.Text.Trim)

            ' The form closes only when all three saves succeed; after an error it stays open with
            ' the entered values.
            Me.Close()

        Catch ex As Exception
            Dim CO_messageBoxClrDummy As Color
            CO_advMessage("Enable service to check Address of " & CO_CloudServiceDescription & vbCrLf & ex.Message, "Address Suggestion", 1, 0, "", CO_messageBoxClrDummy, "advTitaniumGP")
        End Try
    End Sub
End Class
End Namespace
