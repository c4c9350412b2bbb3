' Stand-in for the vendor's web services (licence check, registration, subscriptions and billing,
' update check, e-mail and feedback), which can't be had here. It answers the add-in's SOAP 1.1
' calls on loopback, whatever the path:
' - licence check (GetLatestLicense, UpdateRegistration, LicenseTick, Coupon, Subscription): always
'   refuses, answering an empty result (no licence); the registration upload (Upload) gets a fault;
' - subscriptions and billing (GetCustomer, CreateCustomer, CreateSubscription, GetSubscriptions,
'   UpdateSubscription, CancelSubscription, GetPlans, CreateHostedPage, SubsTest): "unpaid";
' - update check: CurrentVersion answers 0.0.0.0 (no newer version), DownloadFile nothing;
' - test e-mail, e-mail code, feedback and debug information (TestEmail, EmailCode, SaveFeedback,
'   DebugInfo): accepted; each is written as a text file to the mail folder, so a person can read
'   what was sent.
' A reply's body element is the operation's name with "Response" in the request element's
' namespace, its result element ("...Result") in the namespace of the request's fields. Each reply
' closes its connection: a connection kept open for the next request stalled the add-in's next call
' under Mono when it came back to it after a few seconds (seen with the stand-in in the add-in's
' own process: an update check after a feedback send timed out).

Imports System.Net
Imports System.Threading

Public Class VendorServices
    Implements IDisposable

    Public Const DefaultPrefix As String = "http://localhost:8731/"

    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly LicenceOperations As String() = {"GetLatestLicense", "UpdateRegistration", "LicenseTick", "Coupon", "Subscription"}
    Private Shared ReadOnly BillingOperations As String() = {"GetCustomer", "CreateCustomer", "CreateSubscription", "GetSubscriptions", "UpdateSubscription", "CancelSubscription", "GetPlans", "CreateHostedPage", "SubsTest"}
    Private Shared ReadOnly MailOperations As String() = {"TestEmail", "EmailCode", "SaveFeedback", "DebugInfo"}

    Private ReadOnly _listener As New HttpListener()
    Private ReadOnly _thread As Thread
    Private _count As Integer

    Public ReadOnly Property Prefix As String
    Public ReadOnly Property MailFolder As String

    Private Sub New(ByVal prefix As String, ByVal mailFolder As String)
        Me.Prefix = prefix
        Me.MailFolder = IO.Path.GetFullPath(mailFolder)
        IO.Directory.CreateDirectory(Me.MailFolder)
        _listener.Prefixes.Add(prefix)
        _listener.Start()
        _thread = New Thread(AddressOf Listen) With {.IsBackground = True, .Name = "VendorServices"}
        _thread.Start()
    End Sub

    ''' <summary>
    ''' Starts answering on prefix (an http://host:port/ address of this machine).
    ''' </summary>
    Public Shared Function Start(ByVal prefix As String, ByVal mailFolder As String) As VendorServices
        Return New VendorServices(prefix, mailFolder)
    End Function

    Public Sub [Stop]()
        If _listener.IsListening Then _listener.Stop()
        _listener.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub

    Private Sub Listen()
        While _listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = _listener.GetContext()
            Catch ex As HttpListenerException
                Exit While
            Catch ex As ObjectDisposedException
                Exit While
            Catch ex As InvalidOperationException
                Exit While
            End Try
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex)
            Finally
                context.Response.Close()
            End Try
        End While
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As XElement
        Try
            Using reader As New IO.StreamReader(context.Request.InputStream, Text.Encoding.UTF8)
                request = XElement.Parse(reader.ReadToEnd())
            End Using
        Catch ex As Xml.XmlException
            Send(context, 400, Fault("Client", "The request is not a SOAP message."))
            Exit Sub
        End Try
        Dim operation As XElement = request.Element(Soap + "Body")?.Elements().FirstOrDefault()
        If operation Is Nothing Then
            Send(context, 400, Fault("Client", "The request is not a SOAP message."))
            Exit Sub
        End If
        Dim name As String = operation.Name.LocalName
        Dim fields As List(Of XElement) = operation.Elements().ToList()
        Dim fieldNamespace As XNamespace = If(fields.Count > 0, fields(0).Name.Namespace, operation.Name.Namespace)

        Dim result As String
        If LicenceOperations.Contains(name) Then
            result = ""
        ElseIf BillingOperations.Contains(name) Then
            result = "unpaid"
        ElseIf name = "CurrentVersion" Then
            result = "0.0.0.0"
        ElseIf name = "DownloadFile" Then
            result = Nothing
        ElseIf MailOperations.Contains(name) Then
            result = "Received as " & Save(name, fields)
        ElseIf name = "Upload" Then
            Send(context, 500, Fault("Server", "The registration is refused."))
            Exit Sub
        Else
            Send(context, 500, Fault("Client", "Unknown operation " & name & "."))
            Exit Sub
        End If

        Dim response As New XElement(operation.Name.Namespace + (name & "Response"))
        If result IsNot Nothing Then response.Add(New XElement(fieldNamespace + (name & "Result"), result))
        Send(context, 200, response)
    End Sub

    ''' <summary>
    ''' Writes one message as "name: value" lines; returns the file's name.
    ''' </summary>
    Private Function Save(ByVal operation As String, ByVal fields As List(Of XElement)) As String
        Dim number As Integer = Interlocked.Increment(_count)
        Dim fileName As String = String.Format("{0:yyyyMMdd-HHmmss}-{1:0000}-{2}.txt", DateTime.Now, number, operation)
        Dim text As New Text.StringBuilder()
        text.AppendLine("Operation: " & operation)
        text.AppendLine("Received: " & DateTime.Now.ToString("s"))
        For Each field As XElement In fields
            text.AppendLine(field.Name.LocalName & ": " & field.Value)
        Next
        IO.File.WriteAllText(IO.Path.Combine(MailFolder, fileName), text.ToString())
        Return fileName
    End Function

    Private Shared Function Fault(ByVal code As String, ByVal message As String) As XElement
        Return New XElement(Soap + "Fault",
                            New XElement("faultcode", "s:" & code),
                            New XElement("faultstring", message))
    End Function

    Private Shared Sub Send(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal body As XElement)
        Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "s", Soap.NamespaceName), New XElement(Soap + "Body", body))
        Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
        context.Response.KeepAlive = False
        context.Response.StatusCode = status
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' Services.exe [prefix [mail folder]]: answers until Enter is pressed (or, without a console
    ''' input, until the process is ended). Defaults: http://localhost:8731/ and ./ServiceMail.
    ''' </summary>
    Public Shared Sub Main(ByVal args() As String)
        Dim prefix As String = If(args.Length > 0, args(0), DefaultPrefix)
        Dim folder As String = If(args.Length > 1, args(1), "ServiceMail")
        Using services As VendorServices = Start(prefix, folder)
            Console.WriteLine("Vendor services stand-in on " & services.Prefix & ", mail in " & services.MailFolder)
            If Console.IsInputRedirected Then
                Thread.Sleep(Timeout.Infinite)
            Else
                Console.ReadLine()
            End If
        End Using
    End Sub

End Class
