Option Compare Text

Imports System.Reflection
Imports System.IO

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region " Programming and function calls "

    Private Sub CO_btnReloadSQLObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnReloadSQLObjects.Click
        Dim CO_Flogs As CO_advTitaniumGP_frmSQLObjects ' Specify the new form to work with
        Dim exVariable As Exception
        Dim MessageBack As Drawing.Color
        Try
            CO_Flogs = New CO_advTitaniumGP_frmSQLObjects

            If CO_IsSysAdmin = False Then
                Dim ssTitle As String = "Access Denied"
                Dim sMsg As String = "Sorry, but you do not have enough rights to work with SQL Objects."

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(sMsg, ssTitle, , , "", MessageBack)
            Else
                CO_Flogs.Show()
            End If
        Catch ex As Exception
            exVariable = ex
        End Try
    End Sub

#End Region

#Region " Update "

    Private Sub CO_btn_Upd_AtTitaniumGP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btn_Upd_AtTitaniumGP.Click
        CO_CheckTGPVersions()
    End Sub

    Private Sub CO_CheckTGPVersions()
        Dim ServerErrorConStr As String
        Dim bndBind As System.ServiceModel.BasicHttpBinding
        Dim epEndP As System.ServiceModel.EndpointAddress
        Dim svcService As CO_advTitaniumGP_CheckUpdatesSoapClient = Nothing
        Dim currentPrg As Integer
        Dim MessageBack As Drawing.Color
        Dim sUpdateWebService As String
        Dim sTempPath As String = System.IO.Path.GetTempPath()
        Dim msMemoryStream As New System.IO.MemoryStream
        Dim sFileToGet As String = System.IO.Path.GetTempFileName
        Dim fsFileStream As FileStream = Nothing
        Dim byArray() As Byte = Nothing
        Dim byInBuffer() As Byte = Nothing
        Dim fsOutStream As FileStream = Nothing
        Dim sFileToSaveAs As String

        sUpdateWebService = uLblTGPWebService

        sFileToSaveAs = uLblTitaniumGP
        sTempPath = System.IO.Path.GetTempPath()
        currentPrg = 2

        Dim sLocationUpd As String
        Dim bSkipSameVer As Boolean

        bSkipSameVer = False
        sLocationUpd = Path.GetDirectoryName(Assembly.GetExecutingAssembly.CodeBase).Replace("file:\", "").Trim

        Try
            bndBind = New System.ServiceModel.BasicHttpBinding
            epEndP = New System.ServiceModel.EndpointAddress(sUpdateWebService)

            bndBind.Name = "basic"
            bndBind.AllowCookies = False
            bndBind.MaxReceivedMessageSize = 1000000000
            bndBind.MaxBufferSize = 1000000000
            bndBind.MaxBufferPoolSize = 1000000000
            bndBind.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.None
            bndBind.ReaderQuotas.MaxDepth = 64000
            bndBind.ReaderQuotas.MaxArrayLength = 1000000000
            bndBind.ReaderQuotas.MaxStringContentLength = 1000000000

            svcService = New CO_advTitaniumGP_CheckUpdatesSoapClient(bndBind, epEndP)
            currentPrg = 4
            currentPrg = 6

            Dim sVersions As String = CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction("CurVer", "", "")
            currentPrg = 7
            If svcService Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("NULL_SERVICE." & vbCrLf & "Please check TitaniumGP Web Service. Check SQL connection. Contact TitaniumGP Support Line at 555-0100", "Version), Control Desk", , , "", MessageBack)
            End If
            If svcService.CO_CurrentVersion(sVersions) Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Failed to Connect to Server." & sVersions, "Version, Control Desk", , , "", MessageBack)
                Exit Try
            End If
            ServerErrorConStr = svcService.CO_CurrentVersion(sVersions)
            currentPrg = 8
            CO_Label5.Text = ServerErrorConStr
            If ServerErrorConStr.Trim = "" = True Then
                ServerErrorConStr = "1.0.1.1"
            End If
            Dim svCurrVer As System.Version = New System.Version(ServerErrorConStr.Replace("Version:", ""))
            currentPrg = 23
            Dim svTGPVersion As System.Version
            Dim svSharedVersion As System.Version
            svTGPVersion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
            If File.Exists(Me.CO_txtNewDLLLocation.Text & "\" & uLblTitaniumGP) = True Then
                svSharedVersion = New System.Version(System.Diagnostics.FileVersionInfo.GetVersionInfo(Me.CO_txtNewDLLLocation.Text & "\" & uLblTitaniumGP).FileVersion.ToString)
            Else
                svSharedVersion = New System.Version("1.0.1.1")
            End If

            Me.CO_lbl_Upd_AtTitaniumGP.Text = svCurrVer.ToString
            Me.CO_lbl_Upd_Running.Text = svTGPVersion.ToString
            Me.CO_lbl_Upd_SharedLocation.Text = svSharedVersion.ToString
            currentPrg = 25

            Me.CO_btn_Upd_ThisClient.Image = Nothing
            Me.CO_btn_Upd_SharedLocation.Image = Nothing
            Me.CO_pic_Upd_Running.Image = Nothing
            Me.CO_pic_Upd_SharedLocation.Image = Nothing

            Select Case svCurrVer.CompareTo(svTGPVersion)
                Case 0
                    Me.CO_pic_Upd_Running.Image = My.Resources.tab_icon_accept
                Case 1
                    Me.CO_pic_Upd_Running.Image = My.Resources.tab_icon_alert
                    Me.CO_btn_Upd_ThisClient.Image = My.Resources.tab_arrow_down
                Case -1
                    Me.CO_pic_Upd_Running.Image = My.Resources.tab_action_stop
            End Select

            Select Case svCurrVer.CompareTo(svSharedVersion)
                Case 0
                    Me.CO_pic_Upd_SharedLocation.Image = My.Resources.tab_icon_accept
                Case 1
                    Me.CO_pic_Upd_SharedLocation.Image = My.Resources.tab_icon_alert
                    Me.CO_btn_Upd_SharedLocation.Image = My.Resources.tab_arrow_down
                Case -1
                    Me.CO_pic_Upd_SharedLocation.Image = My.Resources.tab_action_stop
            End Select

            CO_CheckedVersions = True

        Catch ex As NullReferenceException
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Connecting to Web Service Error." & vbCrLf & ex.Message, "Version, Control Desk", , , "", MessageBack)
        Catch ex As System.UnauthorizedAccessException
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Connecting to Web Service Error." & vbCrLf & ex.Message & vbCrLf & "Error occured on Stage: " & currentPrg.ToString & _
                                                      vbCrLf & "And also make sure your computer is connected to internet.", _
                                                      "Version, Control Desk", , , "", Drawing.Color.Red)
        Catch ex As System.Net.WebException
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Connecting to Web Service Error." & vbCrLf & ex.Message & vbCrLf & "Error occured on Stage: " & currentPrg.ToString & _
                                                      vbCrLf & "And also make sure your computer is connected to internet.", _
                                                      "Version, Control Desk", , , "", Drawing.Color.Red)
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Connecting to Web Service Error." & vbCrLf & ex.Message & vbCrLf & "Error occured on Stage: " & currentPrg.ToString & _
                                                      vbCrLf & "And also make sure your computer is connected to internet.", _
                                                      "Version, Control Desk", , , "", Drawing.Color.Red)

        Finally
            If svcService IsNot Nothing Then svcService.Abort()
            If File.Exists(sFileToGet) Then File.Delete(sFileToGet)
        End Try

    End Sub

    Private Sub CO_btn_Upd_ThisClient_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_btn_Upd_ThisClient.MouseDown
        If e.Button = MouseButtons.Middle = True Then
            If CO_advTitaniumGP_TitaniumGP.CO_advInput("Update Client Anyway", "This will update client even if the version is similar. This will replace your current client with the one replacing it.", "", , , "", Drawing.Color.Blue) = DialogResult.OK Then
                CO_procUpdateThisClient(True)
            End If
        End If
    End Sub

    Private Sub CO_btn_Upd_ThisClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btn_Upd_ThisClient.Click
        CO_procUpdateThisClient(False)
    End Sub

#End Region

End Class
End Namespace
