Option Strict Off
Option Explicit On
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Imports System.Security.Cryptography

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_frmRegistration_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try

            CO_TripleDesReg.Key = CO_TruncateHash(CALTRex_Key, CO_TripleDesReg.KeySize \ 8)
            CO_TripleDesReg.IV = CO_TruncateHash("", CO_TripleDesReg.BlockSize \ 8)

            CO_TripleDesPR.Key = CO_TruncateHash(PR_Key, CO_TripleDesPR.KeySize \ 8)
            CO_TripleDesPR.IV = CO_TruncateHash("", CO_TripleDesPR.BlockSize \ 8)

            Call CO_DebugWindow(procname, "START")

            Me.Width = 465
            CO_lblVersion.Text = "TGP: " & CO_DynamicsGPVersion & Chr(9) & "TitaniumGP: " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & Chr(9) & ", # of licensed TGP Users: " & CO_GPNumberOfUsers.ToString.Trim & ", CompanyID: " & Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim & ", UserID:" & Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim & ", Prefs:" & CO_Source & ", Step:" & CO_iStep.ToString.Trim & " (Click logo to see changes)"

            CO_IsConnectedToInternet = CO_CheckForInternetConnection()

            CO_pnlSplash.Dock = DockStyle.Fill


            'under SQL 
            If CO_SQLObjectsExist("cAGRE") = True Then
                Call CO_DebugWindow(procname, "Check EULA")
                If CO_tgpCheckConfig("cAGRE", "TGPRegistration", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", True, True) = "True" Then
                    CO_AgreedOnEULA = True
                    CO_chkAgree.Visible = True
                    Call CO_DebugWindow(procname, "   EULA has been agreed to ")
                Else
                    Call CO_DebugWindow(procname, "   EULA NOT agreed to ")
                End If

                If CO_tgpCheckConfig("cReviewTabletGP", "TGPRegistration", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", True, True) = "True" And CO_TGPADVConfigDYN = True Then
                    ' and according to control record, allows for ReviewTableGP to be real-time..
                    Call CO_DebugWindow(procname, "Check Control")
                    CO_SavedRegistrationFlag = True
                    Call CO_DebugWindow(procname, "Check Control")
                Else
                    Call CO_DebugWindow(procname, "   Registration Recorded as NOT Activated ")
                End If

            Else
                Call CO_DebugWindow(procname, "Start with EULA confirmation")
            End If

            CO_pnlGroup.Width = 465
            CO_pnlInstall.Width = 465
            CO_pnlLicense.Width = 465
            CO_pnlPurchase.Width = 465
            CO_pnlRegistration.Width = 465
            CO_pnlSplash.Width = 465
            Call CO_CheckPrerequisites()
            Call CO_ReviewTGPInstall()
            Call CO_WindowStatus()
            Call CO_LoadWindowInformation()
            Call CO_CheckLicenseFeatures()

            Call CO_EstablishButtonControl(CO_StartingPoint)


            If CO_tgpCheckConfig("cReviewTabletGP", "TGPRegistration", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString, "", True, True) = "True" And CO_TGPADVConfigDYN = True Then
                CO_btn_t_Registration.Image = My.Resources.tab_flag_green
            Else
                CO_btn_t_Registration.Image = My.Resources.tab_flag_red
            End If

            If CO_tgpCheckConfig("cCoupCode", "tgpRequestCoupon", "", "TRUE", True, True) = "True" Then
                CO_lblFreeTrial.Visible = True
                CO_lblCouponCode.Visible = True
                CO_txt_p_CouponCode.Visible = True
            Else
                CO_lblFreeTrial.Visible = False
                CO_lblCouponCode.Visible = False
                CO_txt_p_CouponCode.Visible = False
            End If

            If Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.Trim.ToUpper.Replace(" ", "") = "EXAMPLESITE" Then  'site name may have a space in it.

                CO_btnCoupon.Visible = True
                CO_lblFreeTrial.Text = "Provide Free Trial Coupon Code"

            End If

        Catch ex As Exception
            CO_advMessage("Startup error: " & ex.Message, "", , , , System.Drawing.Color.Red)


        End Try
    End Sub
    Private Sub CO_CheckPrerequisites()
        Call CO_DebugWindow(procname, "CO_CheckPrerequisites")
    End Sub

End Class
End Namespace
