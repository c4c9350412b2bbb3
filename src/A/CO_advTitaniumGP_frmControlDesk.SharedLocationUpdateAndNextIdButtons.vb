#Region "Imports Statements"
Imports System.ServiceModel
Imports System.IO
Imports System.Threading
Imports System.Reflection
Imports System.Runtime.CompilerServices
#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region "Show Progress at GP Logon"
    Public Shared Sub CO_ShowProgress()
        Dim ThreadShowProgress As System.Threading.Thread
        Dim myErrorChannel As Int32
        Try
            ThreadShowProgress = New System.Threading.Thread(AddressOf CO_frmSplashScreen)
            ThreadShowProgress.Start()
        Catch ex As Exception
            myErrorChannel = 276644
        End Try
    End Sub
#End Region

    Private Sub CO_btn_Upd_SharedLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btn_Upd_SharedLocation.Click
        Dim myNewLocation As String = uLblTGPWebService
        Dim myTempfolder As String = System.IO.Path.GetTempPath
        Dim myMemoryStream As New System.IO.MemoryStream
        Dim myTempfile As String = System.IO.Path.GetTempFileName
        Dim myFileStream As System.IO.FileStream = Nothing
        Dim bytBuffer() As Byte = Nothing
        Dim arrData() As Byte = Nothing
        Dim fs As System.IO.FileStream = Nothing
        Dim oWSgetDLL As CO_advTitaniumGP_CheckUpdatesSoapClient = Nothing
        Dim myDLLtoReplace As String = ""
        Dim sSourceFolder As String = System.IO.Path.GetTempPath
        Dim iProgressStep As Int32 = 276648
        Dim blnDLLD As Boolean = True
        Dim mycolor As Color
        Dim myErrorList As String()

        'CO_advMessage(prompt, title, GPx1, GPx2, mysigEmail, color, messageType)
        Try
            If Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = True Then
                Dim myReturnValue As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("", "", 276660, 276664, "", Color.Red)
                Exit Sub
            End If

            'This will allow you to download the file from the Internet
            Dim oBinding As BasicHttpBinding = New BasicHttpBinding

            Dim oEndpoint As EndpointAddress = daltaDex.VendorServiceAddress.For(myNewLocation, oBinding)
            oBinding.Name = "CO_advTitaniumGP_CheckUpdatesSoap"
            oBinding.AllowCookies = False
            oBinding.MaxReceivedMessageSize = 2147483647
            oBinding.MaxBufferSize = 2147483647
            oBinding.MaxBufferPoolSize = 6000000
            oBinding.Security.Mode = BasicHttpSecurityMode.None
            oBinding.ReaderQuotas.MaxDepth = 128
            oBinding.ReaderQuotas.MaxArrayLength = 32768
            oBinding.ReaderQuotas.MaxStringContentLength = 32768

            oWSgetDLL = New CO_advTitaniumGP_CheckUpdatesSoapClient(oBinding, oEndpoint)
            Dim myReturnString As String = CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction("", "", "")
            If oWSgetDLL Is Nothing Then
                Dim myReturnValue As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("You do not have internet connectivity. If this problem persists, call us.", "No Internet Connection at this time.", 276700, 276704, "", mycolor)
            End If

            If CO_txtNewDLLLocation.Text.Trim = "" Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Your DLL path is not entered under Customise!", _
                                                          "Your DLL path is not entered under Customise! Do you wish to continue?", 276716, 276720, "", mycolor)
                Exit Sub
            End If

            oWSgetDLL.Endpoint.Binding.Name = "CO_advTitaniumGP_CheckUpdatesSoap"
            oWSgetDLL.Endpoint.Binding = oBinding
            oWSgetDLL.Endpoint.Contract.ConfigurationName = "CO_advTitaniumGP_CheckUpdatesSoap"

            'method in webservice class
            iProgressStep = 276724
            arrData = oWSgetDLL.CO_DownloadFile(myReturnString)
            If arrData Is Nothing Then
                'means page did not exist
                Dim myResult As System.Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show("CO_DownloadFile failed to find the URL", "")
                Exit Sub
            End If

            'write the data obtained from the web service to a local disc
            iProgressStep = 276728
            fs = New FileStream(myTempfile, FileMode.Create)
            fs.Write(arrData, 0, arrData.Length)
            fs.Close()
            fs = Nothing

            System.IO.File.Copy(myTempfile, CO_txtNewDLLLocation.Text & "\CO_advTitaniumGP.DLL.new", True)
            If System.IO.File.Exists(CO_txtNewDLLLocation.Text & "\CO_advTitaniumGP.DLL") = True Then System.IO.File.Delete(CO_txtNewDLLLocation.Text & "\CO_advTitaniumGP.DLL")
            System.IO.File.Move(CO_txtNewDLLLocation.Text & "\CO_advTitaniumGP.DLL.new", CO_txtNewDLLLocation.Text & "\CO_advTitaniumGP.DLL")

            iProgressStep = 276740
            System.IO.File.Delete(myTempfile)
            iProgressStep = 276744

            CO_Label1.Text = "The new version of TitaniumGP has been copied to: "
            iProgressStep = 276748
            CO_lblNewTGPMsg.Text = "The new version of TitaniumGP has been copied to: "

            'Look up the new version (InternetVersion) of the product on the webserver
            Dim ctrlID As String = oWSgetDLL.CO_CurrentVersion(myReturnString)
            iProgressStep = 276752
            CO_Label5.Text = ctrlID
            If ctrlID.Trim = "" Then ctrlID = "0.0.0"

            'Create a Version object for that number (InternetVersion)
            Dim InternetVersion As New System.Version(ctrlID.Replace("[", ""))

            'Look up this version (ThisVersion) of the product's number
            iProgressStep = 276764
            Dim ThisVersion As System.Version = Reflection.Assembly.GetExecutingAssembly.GetName.Version

            Dim myLocalVersion As System.Version
            If System.IO.File.Exists(CO_txtNewDLLLocation.Text & "\CO_advTitaniumGP.DLL") Then
                myLocalVersion = New System.Version(System.Diagnostics.FileVersionInfo.GetVersionInfo(CO_txtNewDLLLocation.Text & "\CO_advTitaniumGP.DLL").FileVersion.ToString)
            Else
                myLocalVersion = New System.Version("0.0.0")
            End If
            CO_btn_Upd_SharedLocation.Image = Nothing
            CO_pic_Upd_SharedLocation.Image = Nothing
            oWSgetDLL.Close()

            CO_lbl_Upd_AtTitaniumGP.Text = (New Version(ctrlID.Replace("[", ""))).ToString
            CO_lbl_Upd_Running.Text = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
            CO_lbl_Upd_SharedLocation.Text = myLocalVersion.ToString

            'Compare InternetVersion with the version at the shared location
            Select Case InternetVersion.CompareTo(myLocalVersion)
                Case 0
                    CO_pic_Upd_SharedLocation.Image = My.Resources.tab_icon_accept
                Case 1
                    CO_pic_Upd_SharedLocation.Image = My.Resources.tab_icon_alert
                    CO_btn_Upd_SharedLocation.Image = My.Resources.tab_arrow_down
                Case -1
                    CO_pic_Upd_SharedLocation.Image = My.Resources.tab_action_stop
            End Select

            Dim myReturnValue2 As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("The DLL has been replaced.", "Download Completed", 276772, 276776, "", Color.LimeGreen)

        Catch ex As System.NullReferenceException
            Dim myReturnValue As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("You do not have internet connectivity. If this problem persists, call us. Exception: " & ex.Message, _
                                                               "Error 3361016", 276780, 276784, "", Color.Red)
        Catch ex As UnauthorizedAccessException
            myErrorList = New String() {"Ensure that the Windows or Application Log On has permissions to write to the new DLL Path. Exception: ", ex.Message, " Line Number: ", iProgressStep.ToString, " Massive deduction"}
            Dim myReturnValue As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(myErrorList), "Error 3420959", 276812, 276816, "", Color.Red)

        Catch ex As System.Net.WebException
            myErrorList = New String() {"Ensure that the Windows or Application Log On has permissions to write to the new DLL Path. Exception: ", ex.Message, " Line Number: ", iProgressStep.ToString, " WebException"}
            Dim myReturnValue As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(myErrorList), "Error 3420959", _
                                                                276844, 276848, "", Color.Red)
        Catch ex As Exception
            myErrorList = New String() {"Ensure that the Windows or Application Log On has permissions to write to the new DLL Path. Exception: ", ex.Message, " Line Number: ", iProgressStep.ToString, " WebException"}
            Dim myReturnValue As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(myErrorList), "Error 3420959", 276876, 276880, "", Color.Red)
        Finally
            If oWSgetDLL IsNot Nothing Then oWSgetDLL.Abort()
            Try
                If fs IsNot Nothing Then fs.Close()
            Catch ex As Exception
            End Try
            Try
                If System.IO.File.Exists(myTempfile) Then System.IO.File.Delete(myTempfile)
            Catch ex As Exception
            End Try
        End Try
    End Sub


    Private Sub CO_btnNextIDCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnNextIDCustomer.Click
        CO_advTitaniumGP_tgpNextID.CO_NextCustID(sender, e)
    End Sub

    Private Sub CO_btnNextIDEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnNextIDEmployee.Click
        CO_advTitaniumGP_tgpNextID.CO_NextEmplID(sender, e)
    End Sub

    Private Sub CO_btnNextIDVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnNextIDVendor.Click
        CO_advTitaniumGP_tgpNextID.CO_NextVendorID(sender, e)
    End Sub

    Private Sub CO_btnNextIDProspect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnNextIDProspect.Click
        CO_advTitaniumGP_tgpNextID.CO_NextProspectID(sender, e)
    End Sub

    Private Sub CO_btnNextIDItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnNextIDItem.Click
        CO_advTitaniumGP_tgpNextID.CO_NextItemID(sender, e)
    End Sub

    Private Sub CO_btnAddressValidation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnAddressValidation.Click
        Dim myFrm As CO_advTitaniumGP_frmAddressCheckConfig
        Try
            myFrm = New CO_advTitaniumGP_frmAddressCheckConfig
            myFrm.CO_CloudService = "AddressValidation" 'Name of cloud service
            myFrm.CO_CloudServiceDescription = "Add a confidence level to the physical address." 'Cloud service description
            myFrm.CO_CloudServiceURL = "https://cloudservices.example/addressvalidation-master/SOAP?wsdl" 'Web Service Description Language (WSDL) http://en.wikipedia.org/wiki/Web_Services_Description_Language
            myFrm.CO_CloudInfoURL = "https://cloudservices.example/addressvalidation-master/SOAP-help"
            myFrm.Show()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "")
        End Try
    End Sub

    Private Sub CO_btnComputerVision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnComputerVision.Click
        Dim myFrm As CO_advTitaniumGP_frmAddressCheckConfig
        Try
            myFrm = New CO_advTitaniumGP_frmAddressCheckConfig
            myFrm.CO_CloudService = "Google: Computer Vision API" 'Name of cloud service
            myFrm.CO_CloudServiceDescription = "Extract printed or handwritten text from images using Google's Cloud Vision API." 'Cloud service description
            myFrm.CO_CloudServiceURL = "https://cloudservices.example/computervision-master/SOAP?wsdl" 'Web Service Description Language (WSDL)
            myFrm.Show()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "")
        End Try
    End Sub

End Class
End Namespace
