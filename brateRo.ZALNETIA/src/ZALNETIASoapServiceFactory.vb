' Builds the SOAP client for the web service at a given address and shapes every request that
' client sends. Create starts from the named binding, widens the size and reader limits, and sets
' 30-second timeouts. It derives the proxy and security mode from the URI scheme and the passed
' proxy, registers XElement fault details on each operation, and attaches AddCDataBehavior. That
' behavior installs AddCDataInspector, which rewrites each outgoing message so that Description
' elements carry CDATA. DebugOutputBehaviour and DebugMessageInspector follow the same
' behavior-to-inspector pattern, buffering and re-creating each request and reply.
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.Net
Imports brateRo.ZALNETIA.psWS

Public Class ZALNETIASoapServiceFactory
    Implements IQACSoapServiceFactory

    Public Function Create(ByVal pswsUri As Uri, ByVal proxy As IWebProxy) As ServiceSoap Implements IQACSoapServiceFactory.Create

        ' Instantiate the web service using the proper binding and address values
        Dim wsBinding = New BasicHttpBinding("PsWsSoap")

        ' Increase the MaxReceivedMessageSize so that large collections don't fail
        wsBinding.MaxReceivedMessageSize = 2000000000

        'set the binding timeout
        wsBinding.OpenTimeout = New TimeSpan(0, 0, 30)
        ' On the client, SendTimeout covers the whole request-reply exchange, so any call that
        ' runs past 30 seconds fails instead of waiting.
        wsBinding.CloseTimeout = New TimeSpan(0, 0, 30)
        wsBinding.SendTimeout = New TimeSpan(0, 0, 30)
        wsBinding.ReceiveTimeout = New TimeSpan(0, 0, 30)

        ' Max lifts the reader limits on depth, string length, array length and bytes per read,
        ' which could otherwise reject a large reply that fits the message size limit.
        wsBinding.ReaderQuotas = Xml.XmlDictionaryReaderQuotas.Max

        ' With the system default proxy turned off, only the proxy passed in is used; when Nothing
        ' is passed, requests go direct.
        wsBinding.UseDefaultWebProxy = False
        ' BypassProxyOnLocal exists only on the concrete WebProxy class, so other IWebProxy
        ' implementations keep the binding's default.
        Dim explicitProxy = TryCast(proxy, WebProxy)
        If explicitProxy IsNot Nothing Then
            wsBinding.BypassProxyOnLocal = explicitProxy.BypassProxyOnLocal
        End If

        'Set up the proxy -  Proxy authentication mode to Basic
        If proxy IsNot Nothing Then

            'determine proxy URL
            wsBinding.ProxyAddress = proxy.GetProxy(pswsUri)


            ' Without credentials the binding keeps its default proxy credential type.
            If proxy.Credentials IsNot Nothing Then

                'using default proxy credentials
                If proxy.Credentials Is CredentialCache.DefaultCredentials Then

                    ' A reference comparison with the process's default credentials selects NTLM;
                    ' any other credentials object selects Basic, using the user name and password
                    ' copied into ClientCredentials below.
                    wsBinding.Security.Transport.ProxyCredentialType = HttpProxyCredentialType.Ntlm

                Else

                    wsBinding.Security.Transport.ProxyCredentialType = HttpProxyCredentialType.Basic

                End If


            End If

        End If

        ' HTTPS gets transport security. Plain HTTP with a proxy uses TransportCredentialOnly so
        ' proxy credentials can still be sent, and plain HTTP without a proxy uses no security.
        If pswsUri.Scheme.ToLower() = "https" Then
            wsBinding.Security.Mode = BasicHttpSecurityMode.Transport
            ' The certificate callback is process-wide, so it is set only when none is registered
            ' yet. It accepts a server certificate only when there are no SSL policy errors.
            If (ServicePointManager.ServerCertificateValidationCallback Is Nothing) Then
                ServicePointManager.ServerCertificateValidationCallback = _
                    Function(sender, certificate, chain, sslPolicyErrors) sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
            End If
        ElseIf proxy IsNot Nothing Then
            wsBinding.Security.Mode = BasicHttpSecurityMode.TransportCredentialOnly
        Else
            wsBinding.Security.Mode = BasicHttpSecurityMode.None
        End If

        Dim endpoint = New EndpointAddress(pswsUri)
        Dim pswsService = New ServiceSoapClient(wsBinding, endpoint)
        ' Mono's WCF client reads a fault detail that matches no fault contract as ExceptionDetail and
        ' fails on the server's <err Text="..."/>; declared as XElement, the fault arrives as a
        ' FaultException, which Utils.GetSoapFaultDetails reads.
        For Each operation In pswsService.Endpoint.Contract.Operations
            ' Each fault is named after its operation plus "Fault", so an operation X gets a fault
            ' XFault.
            operation.Faults.Add(New FaultDescription(operation.Name & "Fault") With {.DetailType = GetType(Xml.Linq.XElement)})
        Next

        If (proxy IsNot Nothing) AndAlso (proxy.Credentials IsNot Nothing) Then
            ' GetCredential is called with an empty authentication type once per field, and the
            ' results fill the client credentials used for the proxy.
            pswsService.ClientCredentials.UserName.UserName = proxy.Credentials.GetCredential(pswsUri, "").UserName
            pswsService.ClientCredentials.UserName.Password = proxy.Credentials.GetCredential(pswsUri, "").Password
        End If

        ' Because it is added last, every request from this client passes through
        ' AddCDataInspector before it is sent.
        pswsService.Endpoint.Behaviors.Add(New AddCDataBehavior())

        Return pswsService
    End Function
End Class

#Region "how recieve debug information about requests"
''' <summary>
''' Attaches DebugMessageInspector on the client side only; the validation, binding-parameter and
''' dispatch hooks do nothing.
''' </summary>
Public Class DebugOutputBehaviour
    Implements IEndpointBehavior

    Public Sub Validate(endpoint As ServiceModel.Description.ServiceEndpoint) Implements IEndpointBehavior.Validate
    End Sub

    Public Sub AddBindingParameters(endpoint As ServiceModel.Description.ServiceEndpoint, _
                                    bindingParameters As ServiceModel.Channels.BindingParameterCollection) _
                                    Implements IEndpointBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(endpoint As ServiceModel.Description.ServiceEndpoint, _
                                     endpointDispatcher As ServiceModel.Dispatcher.EndpointDispatcher) _
                                     Implements IEndpointBehavior.ApplyDispatchBehavior
    End Sub

    Public Sub ApplyClientBehavior(endpoint As ServiceModel.Description.ServiceEndpoint, _
                                   clientRuntime As ServiceModel.Dispatcher.ClientRuntime) _
                                   Implements IEndpointBehavior.ApplyClientBehavior

        clientRuntime.MessageInspectors.Add(New DebugMessageInspector())
    End Sub
End Class
Public Class DebugMessageInspector
    Implements IClientMessageInspector

    ''' <summary>
    ''' A Message can be read only once, so the trace writes one copy from the buffer and returns a
    ''' second, unread copy for the caller to use.
    ''' </summary>
    Private Function TraceMessage(buffer As ServiceModel.Channels.MessageBuffer, _
                                  header As String) As ServiceModel.Channels.Message

        Dim msg = buffer.CreateMessage()
        Dim sb As New Text.StringBuilder()
        Dim xw As Xml.XmlWriter = Xml.XmlWriter.Create(sb, New Xml.XmlWriterSettings() With {.Indent = True})
        msg.WriteMessage(xw)
        xw.Close()
        Return buffer.CreateMessage()
    End Function

    Public Function BeforeSendRequest(ByRef request As ServiceModel.Channels.Message, _
                                      channel As ServiceModel.IClientChannel) As Object _
                                      Implements IClientMessageInspector.BeforeSendRequest
        ' CreateBufferedCopy consumes the original request, so the ByRef parameter must be
        ' replaced with a fresh copy; Integer.MaxValue lets the buffer hold the whole message.
        request = Me.TraceMessage(request.CreateBufferedCopy(Integer.MaxValue), "Request")
        Return Nothing
    End Function

    Public Sub AfterReceiveReply(ByRef reply As ServiceModel.Channels.Message, _
                                 correlationState As Object) _
                                 Implements IClientMessageInspector.AfterReceiveReply

        ' The reply is replaced the same way because buffering consumes it.
        reply = Me.TraceMessage(reply.CreateBufferedCopy(Integer.MaxValue), "Response")
    End Sub
End Class
#End Region

''' <summary>
''' Its only effect is adding AddCDataInspector to the client runtime.
''' </summary>
Public Class AddCDataBehavior
    Implements IEndpointBehavior

    Public Sub Validate(endpoint As ServiceModel.Description.ServiceEndpoint) Implements IEndpointBehavior.Validate
    End Sub

    Public Sub AddBindingParameters(endpoint As ServiceModel.Description.ServiceEndpoint, _
                                    bindingParameters As ServiceModel.Channels.BindingParameterCollection) _
            Implements IEndpointBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(endpoint As ServiceModel.Description.ServiceEndpoint, _
                                     endpointDispatcher As ServiceModel.Dispatcher.EndpointDispatcher) _
            Implements IEndpointBehavior.ApplyDispatchBehavior
    End Sub

    Public Sub ApplyClientBehavior(endpoint As ServiceModel.Description.ServiceEndpoint, _
                                   clientRuntime As ServiceModel.Dispatcher.ClientRuntime) _
            Implements IEndpointBehavior.ApplyClientBehavior
        clientRuntime.MessageInspectors.Add(New AddCDataInspector())
    End Sub
End Class

Public Class AddCDataInspector
    Implements IClientMessageInspector

    Public Function BeforeSendRequest(ByRef request As ServiceModel.Channels.Message, _
                                      channel As ServiceModel.IClientChannel) As Object _
            Implements IClientMessageInspector.BeforeSendRequest

        ' The buffer keeps an untouched copy for the fallback used when no Body element is found.
        Dim mb As ServiceModel.Channels.MessageBuffer = request.CreateBufferedCopy(Integer.MaxValue)
        Dim m As ServiceModel.Channels.Message = mb.CreateMessage()

        Dim sb As New Text.StringBuilder()
        Dim xw As Xml.XmlWriter = Xml.XmlWriter.Create(sb, New Xml.XmlWriterSettings() With {.Indent = True})
        m.WriteMessage(xw)
        xw.Flush()
        xw.Close()

        ' A Message is read-only, so it is written out to text and parsed into an XDocument that
        ' can be edited.
        Dim xd As Xml.Linq.XDocument = Xml.Linq.XDocument.Parse(sb.ToString())

        ' Matching on LocalName finds Description elements at any depth and in any namespace.
        Dim toCDataElements = From xe In xd.Root.Descendants Where xe.Name.LocalName = "Description"

        For Each xe As Xml.Linq.XElement In toCDataElements
            ' Value is already entity-decoded, so this only turns literal "&lt;"/"&gt;" text into
            ' angle brackets. For example, "&amp;lt;b&amp;gt;" on the wire becomes "<b>" inside
            ' the CDATA.
            Dim s = xe.Value.Replace("&lt;", "<").Replace("&gt;", ">")
            ' ReplaceNodes drops the element's children, including nested elements, leaving a
            ' single CDATA section holding the text.
            xe.ReplaceNodes(New Xml.Linq.XCData(s))
        Next

        ' The envelope Body is found by local name alone, so it is matched whatever its namespace.
        Dim bodyElement As Xml.Linq.XElement = xd.Root.Descendants.FirstOrDefault(Function(xe) xe.Name.LocalName = "Body")
        If bodyElement Is Nothing Then
            ' Without a Body, a fresh copy from the buffer is sent unchanged.
            request = mb.CreateMessage()
            Return Nothing
        End If
        ' The first descendant of Body is the operation element, and its reader becomes the new
        ' message body; First throws if Body has no child element.
        Dim bodyReader As Xml.XmlReader = bodyElement.Descendants().First().CreateReader()
        ' The rebuilt message keeps the original SOAP version, and its headers are then copied
        ' from the parsed copy m.
        request = ServiceModel.Channels.Message.CreateMessage(m.Version, Nothing, bodyReader)
        request.Headers.CopyHeadersFrom(m)
        ' No correlation state is returned because AfterReceiveReply does nothing.
        Return Nothing
    End Function

    Public Sub AfterReceiveReply(ByRef reply As ServiceModel.Channels.Message, _
                                 correlationState As Object) _
            Implements IClientMessageInspector.AfterReceiveReply
    End Sub
End Class
