' Queries a remote address-suggestion service through the WCF Data Services (OData) client.
' AddressCheckContainer points a DataServiceContext at the service root. Its SuggestAddresses
' builds a query against the service operation of that name, and the results are materialized as
' AddressCheckEntity objects. Building the query sends nothing; the request goes out only when the
' caller enumerates or executes it.
Option Strict On
Imports System.Data.Services.Client

Namespace daltaDex.MelissaData
    ''' <summary>
    ''' Holds one suggested address. The client fills it by matching names in the response to these
    ''' property names, so renaming a property stops that value from being read. Confidence is the
    ''' only numeric field; all the others arrive as strings.
    ''' </summary>
    Class AddressCheckEntity

        'Properties               
        Friend Property Confidence() As Double
        Friend Property CompanyName() As [String]
        Friend Property AddressLine() As [String]
        Friend Property ZipCode() As [String]
        Friend Property Latitude() As [String]
        Friend Property Longitude() As [String]
        Friend Property Results() As [String]
        Friend Property AddressLine2() As [String]
        Friend Property PrivateMailbox() As [String]
        Friend Property Suite() As [String]
        Friend Property City() As [String]
        Friend Property State() As [String]
        Friend Property Plus4() As [String]
        Friend Property CarrierRoute() As [String]
        Friend Property DeliveryPointCode() As [String]
        Friend Property DeliveryPointCheckDigit() As [String]
        Friend Property AddressKey() As [String]
        Friend Property Urbanization() As [String]
        Friend Property Country() As [String]
        Friend Property CongressionalDistrict() As [String]
        Friend Property AddressTypeCode() As [String]
        Friend Property AddressTypeDescription() As [String]
        Friend Property CountyName() As [String]
        Friend Property CountyFips() As [String]
        Friend Property PlaceCode() As [String]
        Friend Property PlaceName() As [String]
        Friend Property TimeZoneCode() As [String]
        Friend Property TimeZoneName() As [String]
        Friend Property CBSACode() As [String]
        Friend Property CBSATitle() As [String]
        Friend Property CBSALevel() As [String]
        Friend Property CBSADivisionCode() As [String]
        Friend Property CBSADivisionTitle() As [String]
        Friend Property CBSADivisionLevel() As [String]
        Friend Property CensusBlock() As [String]
        Friend Property CensusTract() As [String]
        Friend Property Unrecognized() As [String]

    End Class

    Class AddressCheckContainer
        Inherits DataServiceContext

        ''' <summary>
        ''' Every query created by this context is resolved against serviceRoot.
        ''' </summary>
        Friend Sub New(serviceRoot As Uri)
            MyBase.New(serviceRoot)
        End Sub
        Friend Function SuggestAddresses(Address As String, MaximumSuggestions As Integer, MinimumConfidence As Double) As DataServiceQuery(Of AddressCheckEntity)
            ' Only Nothing is rejected. An empty string passes this check and is sent as the
            ' literal ''.
            If Address Is Nothing Then
                Throw New ArgumentNullException("Address", "Address cannot be null or empty")
            End If
            ' Each option becomes a URL query parameter. For example, 5 and 0.8 produce
            ' MaximumSuggestions=5 and MinimumConfidence=0.8.
            Dim query = CreateQuery(Of AddressCheckEntity)("SuggestAddresses").AddQueryOption("MaximumSuggestions", MaximumSuggestions).AddQueryOption("MinimumConfidence", MinimumConfidence)
            If (Address IsNot Nothing) Then
                ' The single quotes mark the value as an OData string literal, and
                ' EscapeDataString percent-encodes it first. For example, "1 Main St" is passed as
                ' '1%20Main%20St'.
                query = query.AddQueryOption("Address", "'" & System.Uri.EscapeDataString(Address) & "'")
            End If
            Return query
        End Function
    End Class


End Namespace
