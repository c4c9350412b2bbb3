Imports System.Net
Imports System.Security.Cryptography
Imports System.Text

Namespace App
Partial Friend Class ConfigForm
    Inherits Form

    Private Shared _textEncryptor As TripleDESCryptoServiceProvider

    Private Function GenerateRandomString() As Object
        Dim result As Object
        Try
            Dim sChars As String = StringTable.ReadString(3908593)
            Dim sb As New StringBuilder
            Dim rng As New RNGCryptoServiceProvider
            Dim rndBytes(3) As Byte
            For i As Integer = 1 To 100
                rng.GetBytes(rndBytes)
                Dim idx As Integer = CInt(BitConverter.ToUInt32(rndBytes, 0) Mod CUInt(sChars.Length))
                Dim ch As Char = sChars(idx)
                sb.Append(ch)
            Next
            result = Mid(sb.ToString, 1, 99)
        Catch ex As Exception
            result = ""
        End Try
        Return result
    End Function

    Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

#Region "Test Email"


    Private Sub SendPasswordReset(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestEmail1.Click

        Dim varService As String = "http://localhost:87/Service1.svc"

        Try


            Dim basicBinding As ServiceModel.BasicHttpBinding = New ServiceModel.BasicHttpBinding()

            If txtTGPPwdResetEmailTest.Text.ToString.Trim = "" Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3908743), "Password Reset Email Check", 0, 0, "", Drawing.Color.Gold, StringTable.ReadString(12546))
                Exit Sub
            End If

            Dim vService As EmailServiceClient


            With basicBinding
                .Name = "WCF"
                .AllowCookies = True
                .MaxReceivedMessageSize = 400000000
                .MaxBufferSize = 400000000
                .MaxBufferPoolSize = 400000000
                .Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport
                .ReaderQuotas.MaxDepth = 400000000
                .ReaderQuotas.MaxArrayLength = 400000000
                .ReaderQuotas.MaxStringContentLength = 400000000
            End With

            Dim vEndPointAddress As ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(varService, basicBinding)
            vService = New EmailServiceClient(basicBinding, vEndPointAddress)
            Try

            Dim varWindowsUser As String = ""

            varWindowsUser = varWindowsUser & ""

            varWindowsUser = varWindowsUser & DictionaryAddIn.SelectedAccountNumber.Trim & "|"
            varWindowsUser = varWindowsUser & txtTGPPwdResetEmailTest.Text & "|"

            varWindowsUser = varWindowsUser & "|"
            varWindowsUser = varWindowsUser & "" & "|"
            varWindowsUser = varWindowsUser & Microsoft.Dexterity.Applications.Dynamics.Globals.UserName.Value.Trim() & "|"
            varWindowsUser = varWindowsUser & "Wks=" & Dns.GetHostName.Trim & "|Date=" & Date.Now.ToString & "|"
            varWindowsUser = varWindowsUser & "" & "|"
            varWindowsUser = varWindowsUser & "VelveTia TGP Password Reset"

            varWindowsUser = If(varWindowsUser, "")

            Dim varEncryptedString As String = CStr(LookupHandlers.CBAsymetricEncryptMessage("", txtTGPPwdResetEmailTest.Text, varWindowsUser))

            Dim byteArray() As Byte = Encoding.Unicode.GetBytes(varWindowsUser)
            Dim ms As New System.IO.MemoryStream
            Dim cs As New CryptoStream(ms, _resetEncryptor.CreateEncryptor, CryptoStreamMode.Write)
            cs.Write(byteArray, 0, byteArray.Length)
            cs.FlushFinalBlock()
            varWindowsUser = Convert.ToBase64String(ms.ToArray())

            varWindowsUser = System.Net.WebUtility.HtmlEncode(varWindowsUser)
            Dim vDialogResult As System.Windows.Forms.DialogResult
            vDialogResult = System.Windows.Forms.MessageBox.Show(vService.PasswordResetEmail(StringTable.ReadString(846648), varWindowsUser), "Password Reset Email Check")
            Finally
                Try
                    vService.Close()
                Catch
                    vService.Abort()
                End Try
            End Try

        Catch ex As Exception
            Dim vDialogResult As System.Windows.Forms.DialogResult
            vDialogResult = System.Windows.Forms.MessageBox.Show(ex.Message, "WCF Does Not Respond")
            Exit Sub
        End Try

    End Sub

#End Region



    Private Sub ApplyHideOption(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideCheckBox.CheckedChanged
        Try
            If chkHideCheckBox.Checked = True Then
                If DictionaryAddIn.Notifier IsNot Nothing Then
                    DictionaryAddIn.Notifier.Visible = False
                End If
            Else
                If DictionaryAddIn.Notifier IsNot Nothing Then
                    DictionaryAddIn.Notifier.Visible = True
                End If
            End If
            Me.Focus()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ExpandTree(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpandAll.Click
        Try
            Dim TV1 As daltaDex.advTSTreeView = CType(advPnlRemember.Controls("advTsTreeView1"), daltaDex.advTSTreeView)
            TV1.ExpandAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CollapseTree(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCollapseAll.Click
        Try
            Dim TV1 As daltaDex.advTSTreeView = CType(advPnlRemember.Controls("advTsTreeView1"), daltaDex.advTSTreeView)
            TV1.CollapseAll()
            TV1.Nodes(0).Expand()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckForUpdates(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnableRemember.Click
        If DictionaryAddIn.IsAuthenticated = False Then
            DictionaryAddIn.ShowMessage("To setup items to remember, the utility must be running and logging on at a certain rate. To set this up, go to Tools->Setttings of the VelveTia Remember window.", StringTable.ReadString(3909252), 0, 0, "", Drawing.Color.Gold, StringTable.ReadString(12546))
            Dim searchWindow As New DbSearchForm

            searchWindow._isDirty = True
            searchWindow.Show()
            Exit Sub
        End If
        SchemaUpgrader.InitializeSchema()

        _treeView.Enabled = True
    End Sub


#Region "Clean Staging Table"
    Private Sub CleanOldRecords(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCleanSQLJob.Click
        Dim sCmdTx As String
        Dim fcmd As SqlClient.SqlCommand = New SqlClient.SqlCommand


        'make sure a valid quantity is entered
        If txtCleanQty.Text.Trim = "" Or Val(txtCleanQty.Text) < 1 Or Val(txtCleanQty.Text) > 9999 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3909293) & cmbCleanType.Text, "", 0, 0, "", Drawing.Color.Empty, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Not Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSaUser.Value And Not DictionaryAddIn.IsAdminBypass Then
            DictionaryAddIn.ShowMessage("This command can only be run by the Sa database user.", "", 0, 0, "", Drawing.Color.Empty, StringTable.ReadString(12546))

            Exit Sub
        End If

        Try
            fcmd.Connection = DictionaryAddIn.FourthConnection
            fcmd.CommandType = CommandType.Text
            sCmdTx = ""
            sCmdTx = sCmdTx & StringTable.ReadString(3909464)
            sCmdTx = sCmdTx & StringTable.ReadString(3909527) & DictionaryAddIn.DatabaseName.Trim & StringTable.ReadString(18808)
            sCmdTx = sCmdTx & StringTable.ReadString(3909745)
            sCmdTx = sCmdTx & StringTable.ReadString(3909790)


            fcmd.CommandText = sCmdTx
            fcmd.ExecuteNonQuery()

            sCmdTx = ""

            sCmdTx = sCmdTx & StringTable.ReadString(108849)
            sCmdTx = sCmdTx & StringTable.ReadString(108849)
            sCmdTx = sCmdTx & StringTable.ReadString(108849)
            sCmdTx = sCmdTx & StringTable.ReadString(3909940)
            sCmdTx = sCmdTx & StringTable.ReadString(3909977)
            sCmdTx = sCmdTx & StringTable.ReadString(3910026)
            sCmdTx = sCmdTx & StringTable.ReadString(108849)
            sCmdTx = sCmdTx & StringTable.ReadString(3910073)
            sCmdTx = sCmdTx & StringTable.ReadString(3886040)
            sCmdTx = sCmdTx & StringTable.ReadString(3910299)
            sCmdTx = sCmdTx & StringTable.ReadString(3910511)
            sCmdTx = sCmdTx & StringTable.ReadString(108849)
            sCmdTx = sCmdTx & StringTable.ReadString(3887150)
            sCmdTx = sCmdTx & StringTable.ReadString(108849)
            sCmdTx = sCmdTx & StringTable.ReadString(3910632)
            sCmdTx = sCmdTx & StringTable.ReadString(3910776)
            sCmdTx = sCmdTx & StringTable.ReadString(3910922) & DictionaryAddIn.DatabaseName.Trim & StringTable.ReadString(827095)
            sCmdTx = sCmdTx & StringTable.ReadString(3911106)
            sCmdTx = sCmdTx & StringTable.ReadString(3911137)
            sCmdTx = sCmdTx & StringTable.ReadString(3911196)
            sCmdTx = sCmdTx & StringTable.ReadString(3911249)
            sCmdTx = sCmdTx & StringTable.ReadString(3911306)
            sCmdTx = sCmdTx & StringTable.ReadString(3911357)
            sCmdTx = sCmdTx & StringTable.ReadString(3911398)
            sCmdTx = sCmdTx & StringTable.ReadString(3911576)
            sCmdTx = sCmdTx & StringTable.ReadString(3911663)
            sCmdTx = sCmdTx & StringTable.ReadString(3910511)
            sCmdTx = sCmdTx & StringTable.ReadString(108849)
            sCmdTx = sCmdTx & StringTable.ReadString(3911766)
            sCmdTx = sCmdTx & StringTable.ReadString(3911972)
            sCmdTx = sCmdTx & StringTable.ReadString(3912003)
            sCmdTx = sCmdTx & StringTable.ReadString(3912060)
            sCmdTx = sCmdTx & StringTable.ReadString(3912111)
            sCmdTx = sCmdTx & StringTable.ReadString(3912164)
            sCmdTx = sCmdTx & StringTable.ReadString(3912209)
            sCmdTx = sCmdTx & StringTable.ReadString(3912256)
            sCmdTx = sCmdTx & StringTable.ReadString(3912301)
            sCmdTx = sCmdTx & StringTable.ReadString(3912346)
            sCmdTx = sCmdTx & StringTable.ReadString(3912433) & DictionaryAddIn.DatabaseName.Trim & (StringTable.ReadString(3912486) + LookupHandlers.LoadSecondaryStatus() + StringTable.ReadString(3912533)) & Val(txtCleanQty.Text).ToString & StringTable.ReadString(3912568)
            sCmdTx = sCmdTx & StringTable.ReadString(3912603) & DictionaryAddIn.DatabaseName.Trim & StringTable.ReadString(827095)
            sCmdTx = sCmdTx & StringTable.ReadString(3912644)
            sCmdTx = sCmdTx & StringTable.ReadString(3910511)
            sCmdTx = sCmdTx & StringTable.ReadString(3912667)
            sCmdTx = sCmdTx & StringTable.ReadString(3910511)
            sCmdTx = sCmdTx & StringTable.ReadString(3912827)
            sCmdTx = sCmdTx & StringTable.ReadString(3911106)
            sCmdTx = sCmdTx & StringTable.ReadString(3913013)
            sCmdTx = sCmdTx & StringTable.ReadString(3913048)
            sCmdTx = sCmdTx & StringTable.ReadString(3913091)
            sCmdTx = sCmdTx & StringTable.ReadString(3913140)
            sCmdTx = sCmdTx & StringTable.ReadString(3913197)
            sCmdTx = sCmdTx & StringTable.ReadString(3913258)
            sCmdTx = sCmdTx & StringTable.ReadString(3913319)
            sCmdTx = sCmdTx & StringTable.ReadString(3913390)
            sCmdTx = sCmdTx & StringTable.ReadString(3913451)
            sCmdTx = sCmdTx & StringTable.ReadString(3913510)
            sCmdTx = sCmdTx & StringTable.ReadString(3913567)
            sCmdTx = sCmdTx & StringTable.ReadString(3910511)
            sCmdTx = sCmdTx & StringTable.ReadString(3913616)
            sCmdTx = sCmdTx & StringTable.ReadString(3910511)
            sCmdTx = sCmdTx & StringTable.ReadString(3913796)
            sCmdTx = sCmdTx & StringTable.ReadString(3913835)
            sCmdTx = sCmdTx & StringTable.ReadString(3913862)
            sCmdTx = sCmdTx & StringTable.ReadString(3913899)
            sCmdTx = sCmdTx & StringTable.ReadString(3913992)
            sCmdTx = sCmdTx & StringTable.ReadString(108849)


            fcmd.CommandText = sCmdTx
            Dim iReturnCode5 As Integer = fcmd.ExecuteNonQuery()

            sCmdTx = StringTable.ReadString(3914011)
            sCmdTx = sCmdTx & StringTable.ReadString(3914247)
            sCmdTx = sCmdTx & StringTable.ReadString(3914439) & Val(txtCleanQty.Text).ToString & StringTable.ReadString(3914502)

            fcmd.CommandType = CommandType.Text
            fcmd.CommandText = sCmdTx
            Dim iReturnCode2 As Integer = fcmd.ExecuteNonQuery()
            DictionaryAddIn.ShowMessage("Table has been cleaned " & txtCleanQty.Text.Trim & StringTable.ReadString(108849) & cmbCleanType.Text.Trim, "", 0, 0, "", Drawing.Color.Empty, StringTable.ReadString(12546))


        Catch ex As Exception
            DictionaryAddIn.ShowMessage("An error has occured : " & ex.Message, "", 0, 0, "", Drawing.Color.Empty, StringTable.ReadString(12546))
        End Try
    End Sub

#End Region

    Private Shared Function EncryptText(ByVal strString As String) As String
        Dim encryptedStream As New System.IO.MemoryStream
        Try
            Dim byteArray() As Byte = Encoding.Unicode.GetBytes(strString)
            Dim cs As New CryptoStream(encryptedStream, _textEncryptor.CreateEncryptor, CryptoStreamMode.Write)
            cs.Write(byteArray, 0, byteArray.Length)
            cs.FlushFinalBlock()
        Catch ex As Exception

        End Try
        Return Convert.ToBase64String(encryptedStream.ToArray())
    End Function

    Friend Shared Function ComputeTruncatedHash(ByVal pstrInput As String, ByVal pintLength As Int32) As Byte()
        Dim sha As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim byteArray() As Byte = Encoding.Unicode.GetBytes(pstrInput)
        Dim hashArray() As Byte = sha.ComputeHash(byteArray)
        ReDim Preserve hashArray(pintLength - 1)
        Return hashArray
    End Function

    Private Sub OnPerformUpdateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPerformUpdate.CheckedChanged
        If chkPerformUpdate.Checked Then
            DictionaryAddIn.GrantFileAccess = True
        Else
            DictionaryAddIn.GrantFileAccess = False
        End If

    End Sub

End Class
End Namespace
