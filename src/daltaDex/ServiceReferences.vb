' Describes, for WCF, the SOAP messages exchanged with a subscription and billing service: request
' and response message contracts, each holding one body object. Because every message contract
' sets IsWrapped to false, its single Body field is written directly as the element inside the
' SOAP body, named after the operation (for example CreateSubscription) or its response. Each
' request body is a data contract carrying three strings, Code, Document and KeyCode (spelled
' document in the hosted-page body), serialized in that order. Each response body carries one
' string result. The types hold no logic and share no state: a caller fills a body, wraps it in
' its request class, and reads the string back from the response body.
Namespace daltaDex
''' <summary>
''' Request message for the CreateSubscription operation; with IsWrapped false no extra wrapper
''' element surrounds Body, so the body element itself is the whole SOAP body payload.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class CreateSubscriptionRequest

    ''' <summary>
    ''' The Name and Namespace here, not the field name, decide the XML element the service sees;
    ''' changing either breaks the match with what the service expects for this operation.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="CreateSubscription", Order:=0)>  _
    Public Body As daltaDex.CreateSubscriptionRequestBody

    ''' <summary>
    ''' Leaves Body as Nothing, so a caller using this constructor must assign Body before sending.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Stores the given body object itself in the field, so later changes the caller makes to that
    ''' object show up in the message.
    ''' </summary>
    Public Sub New(ByVal Body As daltaDex.CreateSubscriptionRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Data contract for the CreateSubscription payload; its namespace must equal the one on the
''' enclosing message body member so the child elements resolve under the same XML namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class CreateSubscriptionRequestBody

    ''' <summary>
    ''' EmitDefaultValue false means a field left as Nothing is left out of the XML entirely instead
    ''' of being sent as a nil element; for example Code = "A", Document = Nothing, KeyCode = "K"
    ''' produces only the Code and KeyCode elements.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    ''' <summary>
    ''' Order values fix the element sequence as Code (0), Document (1), KeyCode (2) regardless of
    ''' where the fields sit in the source; changing an Order value changes the wire format.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Document As String

    ''' <summary>
    ''' Element name comes from the field name as written, since no Name is given on the DataMember
    ''' attribute.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Assigns the three strings as given; no value is checked, trimmed or defaulted here.
    ''' </summary>
    Public Sub New(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.Document = Document
        Me.KeyCode = KeyCode
    End Sub
End Class

''' <summary>
''' Payload for listing subscriptions; it carries the same three ordered string fields as the other
''' request bodies, so the same omission rule for Nothing values applies.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class GetSubscriptionsRequestBody

    ''' <summary>
    ''' Serialized first; a Nothing value drops the element rather than sending an empty one.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Document As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.Document = Document
        Me.KeyCode = KeyCode
    End Sub
End Class

''' <summary>
''' Response message for listing subscriptions; the service's reply must use a
''' GetSubscriptionsResponse element in the same namespace for the body to be read into this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class GetSubscriptionsResponse

    ''' <summary>
    ''' Element name and namespace used to match the incoming body element against this field during
    ''' deserialization.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="GetSubscriptionsResponse", Order:=0)>  _
    Public Body As daltaDex.GetSubscriptionsResponseBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.GetSubscriptionsResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Carries the listing result as a single string, so any structure inside it is left to the caller
''' to interpret.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class GetSubscriptionsResponseBody

    ''' <summary>
    ''' Because EmitDefaultValue is false and the type is String, a reply that omits this element
    ''' leaves the field as Nothing, which callers should expect.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public GetSubscriptionsResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal GetSubscriptionsResult As String)
        MyBase.New
        Me.GetSubscriptionsResult = GetSubscriptionsResult
    End Sub
End Class

''' <summary>
''' Payload for updating a subscription, laid out exactly like the create, cancel and listing
''' bodies.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class UpdateSubscriptionRequestBody

    ''' <summary>
    ''' Element order 0; the service reads these three fields as an ordered sequence.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Document As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.Document = Document
        Me.KeyCode = KeyCode
    End Sub
End Class

''' <summary>
''' Response message for the update operation, holding its body under the UpdateSubscriptionResponse
''' element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class UpdateSubscriptionResponse

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="UpdateSubscriptionResponse", Order:=0)>  _
    Public Body As daltaDex.UpdateSubscriptionResponseBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.UpdateSubscriptionResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Update outcome arrives as one string field, with no status code or typed fields beside it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class UpdateSubscriptionResponseBody

    ''' <summary>
    ''' Stays Nothing when the reply omits the element, because omitted members are not filled in on
    ''' deserialization.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public UpdateSubscriptionResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal UpdateSubscriptionResult As String)
        MyBase.New
        Me.UpdateSubscriptionResult = UpdateSubscriptionResult
    End Sub
End Class

''' <summary>
''' Request message for cancelling a subscription; the body is written as a CancelSubscription
''' element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class CancelSubscriptionRequest

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="CancelSubscription", Order:=0)>  _
    Public Body As daltaDex.CancelSubscriptionRequestBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.CancelSubscriptionRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Cancel payload with the same Code, Document, KeyCode sequence as the other request bodies.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class CancelSubscriptionRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Document As String

    ''' <summary>
    ''' Last element in the sequence (Order 2).
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.Document = Document
        Me.KeyCode = KeyCode
    End Sub
End Class

''' <summary>
''' Response message for the cancel operation, matched by the CancelSubscriptionResponse element
''' name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class CancelSubscriptionResponse

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="CancelSubscriptionResponse", Order:=0)>  _
    Public Body As daltaDex.CancelSubscriptionResponseBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.CancelSubscriptionResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Cancel outcome is returned as a single string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class CancelSubscriptionResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CancelSubscriptionResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal CancelSubscriptionResult As String)
        MyBase.New
        Me.CancelSubscriptionResult = CancelSubscriptionResult
    End Sub
End Class

''' <summary>
''' Request message for creating a hosted page, written as a CreateHostedPage element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class CreateHostedPageRequest

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="CreateHostedPage", Order:=0)>  _
    Public Body As daltaDex.CreateHostedPageRequestBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.CreateHostedPageRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Hosted-page payload; unlike its siblings its second field is named in lower case, which the
''' serializer carries onto the wire.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class CreateHostedPageRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    ''' <summary>
    ''' The XML element is named document, not Document, because the element name is taken from the
    ''' field name as declared; renaming it to match the other bodies would change the element the
    ''' service receives.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public document As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Parameter and field share the lower-case name, so the assignment below targets the field
    ''' through Me.
    ''' </summary>
    Public Sub New(ByVal Code As String, ByVal document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.document = document
        Me.KeyCode = KeyCode
    End Sub
End Class

''' <summary>
''' Response message for the hosted-page operation, read from a CreateHostedPageResponse element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class CreateHostedPageResponse

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="CreateHostedPageResponse", Order:=0)>  _
    Public Body As daltaDex.CreateHostedPageResponseBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.CreateHostedPageResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Request message for fetching plans, written as a GetPlans element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class GetPlansRequest

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="GetPlans", Order:=0)>  _
    Public Body As daltaDex.GetPlansRequestBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.GetPlansRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Plans request payload, using the same three ordered string fields as the other request bodies.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class GetPlansRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Document As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.Document = Document
        Me.KeyCode = KeyCode
    End Sub
End Class

''' <summary>
''' Response message for the plans operation, bound to the GetPlansResponse element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class GetPlansResponse

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="GetPlansResponse", Order:=0)>  _
    Public Body As daltaDex.GetPlansResponseBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.GetPlansResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Plans come back as one string in GetPlansResult; parsing it is up to the caller.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class GetPlansResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public GetPlansResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal GetPlansResult As String)
        MyBase.New
        Me.GetPlansResult = GetPlansResult
    End Sub
End Class

''' <summary>
''' Request message for creating a customer, written as a CreateCustomer element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class CreateCustomerRequest

    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://billing.example/", Name:="CreateCustomer", Order:=0)>  _
    Public Body As daltaDex.CreateCustomerRequestBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As daltaDex.CreateCustomerRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' Customer creation payload; like the other request bodies it omits any field left as Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="https://billing.example/")>  _
Public Class CreateCustomerRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Document As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Copies the three strings into the fields in the same order as their serialization order.
    ''' </summary>
    Public Sub New(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.Document = Document
        Me.KeyCode = KeyCode
    End Sub
End Class

End Namespace
