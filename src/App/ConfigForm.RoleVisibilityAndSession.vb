' Decides which page buttons the configuration form shows, and prepares state for the session.
' ApplyRoleVisibility hides every page button and then shows the group for the requested page.
' Some buttons in a group appear only under admin bypass or debug mode. It then hides each feature
' whose flag and setting do not both hold. InitializeSession sets the site-licensed flag, runs the
' update check and installs the certificate callback. It then sets the shared TripleDES key and IV
' and fills the feedback name and site boxes.
Option Explicit On

Imports Microsoft.Dexterity.Applications
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every ConfigForm instance shares this provider. Its Key and IV are set only in
    ''' InitializeSession, so any use of it depends on that method having run first.
    ''' </summary>
    Private Shared _resetEncryptor As New System.Security.Cryptography.TripleDESCryptoServiceProvider

    Private Sub ApplyRoleVisibility(ByVal pageName As String)
        ' Layout is suspended so that about twenty-five visibility changes cause a single layout
        ' pass when ResumeLayout runs.
        SuspendLayout()

        ' Everything starts hidden, so a button shows only if a page block below turns it on. A
        ' pageName that matches none of the four strings leaves every button hidden.
        btn_P_Dashboard.Visible = False
        btn_P_Tools.Visible = False
        btn_P_Features.Visible = False
        btn_P_CopyPaste.Visible = False
        btn_P_Search.Visible = False
        btn_P_NextID.Visible = False
        btn_P_ElasticWindows.Visible = False
        btn_P_GPadministrator.Visible = False
        btn_P_TGPValidate.Visible = False
        btn_P_TGPRemember.Visible = False
        btn_P_TGPRemoteControl.Visible = False
        btn_P_TGPPassword.Visible = False
        btn_P_TGPBridge.Visible = False
        btn_P_CheckForUpdates.Visible = False
        btn_P_ContactUs.Visible = False
        btn_P_EventLog.Visible = False
        btn_P_SQLLibrary.Visible = False
        btn_P_TGPExecute.Visible = False
        btn_P_TGPResources.Visible = False
        btn_P_TGPSafe.Visible = False
        btn_P_TGPLabeling.Visible = False
        btn_P_TGPImages.Visible = False
        btn_P_FileAttachments.Visible = False
        btn_P_ElasticDesigner.Visible = False
        btn_P_TheButton.Visible = False 'v 5.133

        ' This is set to the same table string on every call, whatever pageName is.
        _currentPage = StringTable.ReadString(3825521)
        If pageName = StringTable.ReadString(92563) Then
            btn_P_Dashboard.Visible = True
            btn_P_Tools.Visible = True
            btn_P_Features.Visible = True
            If (DictionaryAddIn.IsAdminBypass = True) Or (DictionaryAddIn.IsDebugMode = True) Then btn_P_GPadministrator.Visible = True
        End If

        If pageName = StringTable.ReadString(3825546) Then
            btn_P_ElasticWindows.Visible = True
            btn_P_CopyPaste.Visible = True
            btn_P_Search.Visible = True
            btn_P_NextID.Visible = True
            btn_P_TGPResources.Visible = True 'v 5.122 - remove to not show resource information
        End If

        If pageName = StringTable.ReadString(3825563) Then
            btn_P_ContactUs.Visible = True
            btn_P_EventLog.Visible = True
            btn_P_SQLLibrary.Visible = True
            btn_P_TGPExecute.Visible = True
            ' File attachments and the designer stay hidden on this page unless admin bypass or
            ' debug mode is on.
            If DictionaryAddIn.IsAdminBypass Or DictionaryAddIn.IsDebugMode Then
                btn_P_FileAttachments.Visible = True
                btn_P_ElasticDesigner.Visible = True
            End If
        End If

        If pageName = StringTable.ReadString(3825574) Then
            btn_P_TGPValidate.Visible = True
            btn_P_TGPRemember.Visible = True
            btn_P_TGPRemoteControl.Visible = True
            btn_P_CheckForUpdates.Visible = True
            btn_P_TheButton.Visible = True 'v 5.133
            If DictionaryAddIn.IsAdminBypass Or DictionaryAddIn.IsDebugMode Then
                btn_P_TGPSafe.Visible = True
            End If
        End If

        ' These lines come after the page blocks, so SQLLibrary stays hidden even when the page
        ' above turned it on.
        btn_P_SQLLibrary.Visible = False
        btn_P_TGPImages.Visible = False 'Not using these features - eliminate the maintenence

        ' Each line hides a button unless both its flag bit and its feature setting hold. They run
        ' last so they override the page blocks. For example, page 3825574 shows TGPValidate, and
        ' the FlagBit9 line then hides it again when FlagBit9 And IsEnabled is not true.
        If (Not (DictionaryAddIn.FlagBit7 And DictionaryAddIn.RememberEnabled)) Then btn_P_TGPRemember.Visible = False
        If (Not (DictionaryAddIn.FlagBit12 And DictionaryAddIn.BridgeEnabled)) Then btn_P_TGPBridge.Visible = False
        If (Not (DictionaryAddIn.FlagBit2 And DictionaryAddIn.LookupMenuEnabled)) Then btn_P_Search.Visible = False
        If (Not (DictionaryAddIn.FlagBit11 And DictionaryAddIn.FlagsRoleAllowed)) Then btn_P_TGPRemoteControl.Visible = False
        If (Not (DictionaryAddIn.FlagBit10 And DictionaryAddIn.PasswordEnabled)) Then btn_P_TGPPassword.Visible = False
        If (Not (DictionaryAddIn.FlagBit8 And DictionaryAddIn.DynamicTabEnabled)) Then btn_P_TGPExecute.Visible = False
        If (Not (DictionaryAddIn.FlagBit9 And DictionaryAddIn.IsEnabled)) Then btn_P_TGPValidate.Visible = False
        If (Not (DictionaryAddIn.FlagBit14 And DictionaryAddIn.LabelingEnabled)) Then btn_P_TGPLabeling.Visible = False
        If (Not (DictionaryAddIn.FlagBit4 And DictionaryAddIn.NextIdEnabled)) Then btn_P_NextID.Visible = False

        ResumeLayout()

    End Sub

    Private Sub InitializeSession()

        ' Any exception ends the remaining steps and is shown to the user. A throw from the update check, for
        ' instance, leaves the callback, key, IV and name boxes unset.
        Try

            ' The site-licensed flag is copied from the SqlSaUser global before the update check
            ' runs.
            DictionaryAddIn._isSiteLicensed = Dynamics.Globals.SqlSaUser.Value
            Dim hasNewVersion As Boolean = CheckNewTgpVersion(False)

            ' This replaces the process-wide callback for HTTPS requests. A certificate is
            ' accepted only when validation reports no policy errors.
            ServicePointManager.ServerCertificateValidationCallback = Function(sender As Object, certificate As X509Certificate, chain As X509Chain, policyErrors As SslPolicyErrors) policyErrors = SslPolicyErrors.None

            _isEncrypted = LookupHandlers.IsEncrypted()

            ' With the provider's default 192-bit key and 64-bit block, KeySize \ 8 requests 24
            ' key bytes and BlockSize \ 8 requests 8 IV bytes.
            _resetEncryptor.Key = LookupHandlers.TruncateHash(StringTable.ReadString(89248), _resetEncryptor.KeySize \ 8)
            _resetEncryptor.IV = LookupHandlers.TruncateHash("", _resetEncryptor.BlockSize \ 8)

            txtFeedbackName.Text = Dynamics.Globals.UserName.Value.Trim
            txtFeedbackSite.Text = Dynamics.Globals.SiteName.Value.Trim

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
End Namespace
