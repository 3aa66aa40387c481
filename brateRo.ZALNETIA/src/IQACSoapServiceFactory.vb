''' <summary>
''' Creates a psWS SOAP client for a service address and proxy.
''' </summary>
Public Interface IQACSoapServiceFactory

    Function Create(ByVal pswsUri As Uri, ByVal proxy As Net.IWebProxy) As psWS.ServiceSoap

End Interface
