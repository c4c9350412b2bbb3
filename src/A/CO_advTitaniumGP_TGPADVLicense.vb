' Stand-in for the add-in's licence object (CO_CreateLicenseObject), which the first commit uses and
' does not hold. The licence format and its keys are not in the project, so this object decodes no
' licence: every licence it is given reads as invalid (CO_LicError), no feature is licensed, no
' expiry date is known and no download succeeds. The licence checks that use it stay in force.
Namespace A

    Public Enum LicenseType
        None = 0
        Trial = 1
        Full = 2
    End Enum

    Public Enum c_TGPLicFeature
        c_TGPLicFeature_Elastic = 1
        c_TGPLicFeature_CopyPaste = 2
        c_TGPLicFeature_Search = 3
        c_TGPLicFeature_SaveToExcel = 4
        c_TGPLicFeature_NextID = 5
        c_TGPLicFeature_FreeLicense = 6
        c_TGPLicFeature_Remember = 8
        c_TGPLicFeature_ExecuteMenu = 9
        c_TGPLicFeature_ValidateCombo = 10
        c_TGPLicFeature_RemoteControl = 12
    End Enum

    Public Class CO_TGPADVLicense

        ' What the caller hands in or reads back as it was given.
        Public CO_OrganisationName As String = ""
        Public CO_SerialKey As String = ""
        Public CO_GPSerial As String = ""
        Public CO_GPLicense As String = ""
        Public CO_Licensekey As String = ""
        Public CO_EncryptedLicense As String = ""
        Public Licenses As String = ""
        Public ProductKey As String = ""
        Public LicenseKey As String = ""
        Public LicenseXml As String = ""
        Public CO_sKey As String = ""
        Public CO_sUser As String = ""
        Public CO_sLicenses As String = ""
        Public CO_License As String = ""

        ' What a decoded licence would say: nothing, since none is decoded.
        Public ReadOnly CO_LicError As Boolean = True
        Public ReadOnly Product As String = ""
        Public CO_LicenseCode As String = ""
        Public ReadOnly CO_sType As String = ""
        Public ReadOnly CO_sExpirationDate As String = ""
        Public ReadOnly CO_sNumMonthKey As String = ""
        Public ReadOnly CO_ExpirationDate As Date = Date.MinValue
        Public ReadOnly CO_ExpiryDate As Date = Date.MinValue
        Public ReadOnly LicenseType As Integer = 0
        Public ReadOnly EnumLicenseType As LicenseType = A.LicenseType.None
        Public ReadOnly CO_nType As Integer = 0
        Public ReadOnly CO_licType As Integer = 0
        Public ReadOnly CO_iIsTrial As Integer = 0
        Public ReadOnly CO_iNumOfCompanies As Integer = 0
        Public ReadOnly CO_Status As Integer = 0
        Public ReadOnly Status As Integer = 0
        Public ReadOnly LicenseStatus As Integer = 0
        Public ReadOnly CO_bCreative As Boolean = False
        Public ReadOnly UserType As Integer = -1
        Public ReadOnly Company As String = ""

        Public Function IsLicensed(ByVal CO_iFeature As Integer) As Boolean
            Return False
        End Function

        Public Function CO_IsLFEnabled(ByVal CO_Feature As c_TGPLicFeature) As Boolean
            Return False
        End Function

        Public Function IsAdmin() As Boolean
            Return False
        End Function

        Public Function GetSiteVariable(ByVal CO_sName As String, ByVal CO_sSite As String) As Object
            Return Nothing
        End Function

        Public Function CO_bIsDevelopment() As Boolean
            Return False
        End Function

        Public Function CO_GetLicenseValue(ByVal CO_sName As String, ByVal CO_sSeparator As String) As String
            Return ""
        End Function

        Public Function CO_GetValue(ByVal CO_sName As String, ByVal CO_sSeparator As String) As String
            Return ""
        End Function

        Public Function CO_fnGetStringValueOfSubkey(ByVal CO_sKey As String, ByVal CO_sSubkey As String) As String
            Return ""
        End Function

        Public Function CO_GetLicenseExpiryDate() As Date
            Return CO_ExpiryDate
        End Function

        Public Function DownloadLicense(ByVal ParamArray CO_args() As Object) As Boolean
            Return False
        End Function

        Public Function GetLastError() As String
            Return "No licence could be read."
        End Function

        Public Sub Close()
        End Sub

        Public Sub CO_DisposeLicenseObject()
        End Sub

    End Class

    ' The licence key store that CO_LCryptoLoad opens at start; it holds no key.
    Public Class cLicenceCrypto
    End Class

End Namespace
