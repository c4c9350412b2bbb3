Imports System.Data.SqlClient
Imports System.ServiceModel

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ' The Registration form's constants, keys and messages that its parts read.

    Private Const procname As String = "CO_frmRegistration_Load"
    Private Const CO_from_ As String = "From: "
    Private Const CO_sub_ As String = "Sub: "
    Private Const CO_advTitaniumGP_ As String = "Titanium GP: "
    Private Const CO_advMessageTitaniumGP_ As String = "Normal"
    Private Const CO_OK_ As Integer = MsgBoxStyle.OkOnly
    Private Const CO_OK As Integer = MsgBoxStyle.OkOnly
    Private Const CO_OKCANCEL As Integer = MsgBoxStyle.OkCancel
    Private Const CO_YESNO As Integer = MsgBoxStyle.YesNo
    Private Const CO_INFO As Integer = MsgBoxStyle.Information
    Private Const CO_EXCLAMATION As Integer = MsgBoxStyle.Exclamation
    Private Const CO_CRITICAL As Integer = MsgBoxStyle.Critical
    Private Const SET_VALUE_ZERO As Integer = 0
    Private Const CO_sSEPARATOR As String = "|"
    Private Const CO_dtLastSupportedExpiration As String = "2000-01-01"
    Private Const CO_Symbol As String = "Site "
    Private Const TitaniumGP_LOADING_MESSAGE As String = "Loading..."
    Private Const TitaniumGP_LOADING_SUBMESSAGE As String = "Please wait"

    ' The licence and subscription services.
    Private Const pv_URLallFunctions As String = "https://licensing.example/"
    Private Const A_SERVICES_TIMEOUT_ADVLICENSE_PAGE As String = "https://licensing.example/timeout"
    Private Const CO_gbol_AllowCookies As Boolean = True
    Private Const CO_gint_MaxReceivedMessageSize As Integer = 65536000
    Private Const CO_gint_MaxBufferSize As Integer = 65536000
    Private Const CO_gint_MaxBufferPoolSize As Integer = 65536000
    Private Const CO_gbool_SecurityMode As BasicHttpSecurityMode = BasicHttpSecurityMode.None
    Private Const CO_gint_MaxDepth As Integer = 65536000
    Private Const CO_gint_MaxArrayLength As Integer = 65536000
    Private Const CO_gint_MaxStringContentLength As Integer = 65536000

    ' The keys that encrypt what the form sends: hidden, not in the project (see CO_advTitaniumGP_HiddenText).
    Private Shared ReadOnly CALTRex_Key As String = CO_advTitaniumGP_HiddenText.CO_Marker("CALTRex_Key")
    Private Shared ReadOnly PR_Key As String = CO_advTitaniumGP_HiddenText.CO_Marker("PR_Key")

    ' The header of the subscription messages: the company they are for.
    Private Shared ReadOnly Property pv_tgpGpCompanyid As String
        Get
            Return Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString.Trim
        End Get
    End Property

    ' The configuration module the billing profile is saved under.
    Private NotInheritable Class gtCO_Table
        Public Const LKUPPROFILE As String = "LKUPPROFILE"
    End Class

    ' The values the licence object (CO_TGPADVLicense) reports.
    Private Enum GP_TGPLicensesEnum
        Not_Valid_type = -1
        Customer_Registration = 0
        Customer_Registration_GP_Fresh_Install = 1
        Trial = 2
        Permanent = 3
    End Enum

    Private Enum LicenseStatus
        Valid = 1
    End Enum

    Private NotInheritable Class Lic
        Public Enum LicenseStatus
            FORMAT_OK = 1
        End Enum
    End Class

    Private Enum c_TGPLicType
        c_TGPLicType_Lite = 1
    End Enum

    Private Enum GP_MessageIconsEnum
        Error_Icon = MsgBoxStyle.Critical
    End Enum

    Private Enum GP_MessageButtonsEnum
        Ok_Only = MsgBoxStyle.OkOnly
    End Enum

    ' The licence grid's column that holds the licence key.
    Private ReadOnly Property CO_licenseField As DataGridViewColumn
        Get
            Return CO_dgvLicenses.Columns("CO_Licenses")
        End Get
    End Property

    Private ReadOnly Property CO_licenseNumberField As DataGridViewColumn
        Get
            Return CO_dgvLicenses.Columns("CO_Licenses")
        End Get
    End Property

    ' The form's hidden texts (links, binding names, XML paths): not in the project, each reads
    ' back as its marker (see CO_advTitaniumGP_HiddenText).
    Private Shared Function CO_advListString(ByVal CO_iTable As Integer, ByVal CO_iEntry As Integer, ByVal CO_iLanguage As Integer) As String
        Return CO_advTitaniumGP_HiddenText.CO_Marker(CO_iTable & "." & CO_iEntry & "." & CO_iLanguage)
    End Function

    Private Shared Function CO_AdvTX4Invoice_frmSubscription(ByVal CO_iId As Integer) As String
        Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
    End Function

    Private Shared Function CO_advTGPCnvT(ByVal CO_iId As Integer) As String
        Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
    End Function

    Private Shared Function CO_advString(ByVal CO_sText As String) As String
        Return CO_sText
    End Function

    ''' <summary>
    ''' The version of the company database's server, shown on the Install page.
    ''' </summary>
    Private Function CO_SQLServerVersion() As String
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            Using CO_cmd As New SqlCommand("SELECT @@VERSION", CO_advTitaniumGP_TitaniumGP.CO_sConn)
                Return Convert.ToString(CO_cmd.ExecuteScalar())
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
End Namespace
