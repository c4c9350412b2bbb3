Imports System.ServiceModel

Namespace daltaDex
''' <summary>
''' Where the vendor's web services are reached: the address a caller names keeps its path (an
''' address that can't be read keeps none), but its scheme, host and port come from the setting
''' VendorServicesUrl (on this machine, the services' stand-in, e.g. http://localhost:8731/). A
''' plain http address turns the binding's transport security off, which http can't carry.
''' </summary>
Public NotInheritable Class VendorServiceAddress

    Public Shared Function [For](ByVal serviceUrl As String, ByVal binding As BasicHttpBinding) As EndpointAddress
        Dim named As Uri = Nothing
        Dim path As String = If(Uri.TryCreate(serviceUrl, UriKind.Absolute, named), named.PathAndQuery, "/")
        Dim target As New Uri(New Uri(CStr(Global.My.MySettings.Default("VendorServicesUrl"))), path)
        If target.Scheme = Uri.UriSchemeHttp AndAlso binding IsNot Nothing AndAlso binding.Security.Mode = BasicHttpSecurityMode.Transport Then
            binding.Security.Mode = BasicHttpSecurityMode.None
        End If
        Return New EndpointAddress(target)
    End Function

    ''' <summary>The same for a client that takes its address as a string (Url).</summary>
    Public Shared Function [For](ByVal serviceUrl As String) As String
        Return [For](serviceUrl, Nothing).Uri.ToString()
    End Function

End Class
End Namespace
