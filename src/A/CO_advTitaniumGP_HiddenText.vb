' Stand-in for the add-in's hidden text: the first commit reads its strings, keys and constants
' through these tables (CF, LCL, StringDecoder, ProtectedStrings, tgpt, CO_advConstants ...), and their
' data is not in the project. Nothing is decoded and no text stands in for a hidden string: each entry
' reads back as a marker made from its own id ("[#" & id & "]"), so distinct ids stay distinct and equal
' ids stay equal.
Namespace A

    Friend Module CO_advTitaniumGP_HiddenText

        Friend Function CO_Marker(ByVal CO_sId As String) As String
            Return "[#" & CO_sId & "]"
        End Function

        Friend Function CF(ByVal CO_iId As Integer) As String
            Return CO_Marker(CO_iId.ToString(Globalization.CultureInfo.InvariantCulture))
        End Function

        Friend Function LCL(ByVal CO_iId As Integer) As String
            Return CO_Marker(CO_iId.ToString(Globalization.CultureInfo.InvariantCulture))
        End Function

        Friend Function GetDictionaryString(ByVal CO_iId As Integer) As String
            Return CO_Marker(CO_iId.ToString(Globalization.CultureInfo.InvariantCulture))
        End Function

    End Module

    Friend NotInheritable Class StringDecoder
        Public Shared Function Decode(ByVal CO_iId As Integer) As String
            Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
        End Function
    End Class

    Friend NotInheritable Class ProtectedStrings
        Public Shared Function GetString(ByVal CO_iId As Integer) As String
            Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
        End Function
    End Class

    Friend NotInheritable Class clsTitanium
        Public Shared Function CO_GetResourceString(ByVal CO_iId As Integer) As String
            Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
        End Function
    End Class

    Friend NotInheritable Class Encrypt
        Public Shared ReadOnly Md5DecryptionKey As String = CO_advTitaniumGP_HiddenText.CO_Marker("Encrypt.Md5DecryptionKey")
    End Class

    ' The constants CO_tgpValidateProcessing reads through the shared field tgpt.
    Friend NotInheritable Class CO_advTitaniumGP_tgptText
        Public ReadOnly CL As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.CL")
        Public ReadOnly CO_D As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.CO_D")
        Public ReadOnly CO_DEBUG As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.CO_DEBUG")
        Public ReadOnly CO_DEBUGCMD As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.CO_DEBUGCMD")
        Public ReadOnly CO_PO As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.CO_PO")
        Public ReadOnly CO_SO As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.CO_SO")
        Public ReadOnly tgpT As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpT")
        Public ReadOnly tgpCMD As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpCMD")
        Public ReadOnly tgpColon As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpColon")
        Public ReadOnly tgpD As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpD")
        Public ReadOnly tgpErr3 As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpErr3")
        Public ReadOnly tgpFL As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpFL")
        Public ReadOnly tgpG As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpG")
        Public ReadOnly tgpIM As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpIM")
        Public ReadOnly tgpInformation As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpInformation")
        Public ReadOnly tgpIsDefault As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpIsDefault")
        Public ReadOnly tgpL As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpL")
        Public ReadOnly tgpMiddleCenter As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpMiddleCenter")
        Public ReadOnly tgpNETDebug As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpNETDebug")
        Public ReadOnly tgpNS As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpNS")
        Public ReadOnly tgpOutput As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpOutput")
        Public ReadOnly tgpP As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpP")
        Public ReadOnly tgpPO As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpPO")
        Public ReadOnly tgpPR As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpPR")
        Public ReadOnly tgpSO As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpSO")
        Public ReadOnly tgpSQL1 As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpSQL1")
        Public ReadOnly tgpSQL2 As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpSQL2")
        Public ReadOnly tgpStoredprocedure As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpStoredprocedure")
        Public ReadOnly tgpTarget As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpTarget")
        Public ReadOnly tgpirgSP As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpirgSP")
        Public ReadOnly tgpn As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpn")
        Public ReadOnly tgpn1 As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpn1")
        Public ReadOnly tgpt1 As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpt1")
        Public ReadOnly tgpt2 As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgpt2")
        Public ReadOnly tgptP As String = CO_advTitaniumGP_HiddenText.CO_Marker("tgpt.tgptP")
    End Class

End Namespace
