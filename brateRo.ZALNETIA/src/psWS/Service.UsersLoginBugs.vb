' Option Strict Off permits late binding and implicit narrowing, but every conversion in this
' class is an explicit CType. These members form the client side of a SOAP web service covering
' user lookups, email sending, login information, bug records and functional specs. Each operation
' has a blocking method that passes its arguments to the inherited Invoke as an ordered object
' array and casts element 0 of the reply. It also has a pair of Async overloads and a private
' completion callback that InvokeAsync runs when the call ends. Each operation keeps its callback
' delegate in its own field, created on first use and then reused. An event is raised only when a
' handler is attached.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub User_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal User As User)
            ' This overload passes Nothing as userState, so calls started through it all report a
            ' Nothing UserState and cannot be told apart from one another in the completed event.
            Me.User_AddAsync(AuthenticationData, User, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub User_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal User As User, ByVal userState As Object)
            ' The delegate is created on the first async call and kept in this operation's own
            ' field, so later calls skip this branch and share one callback instead of allocating
            ' a new one each time.
            If (Me.User_AddOperationCompleted Is Nothing) Then
                Me.User_AddOperationCompleted = AddressOf Me.OnUser_AddOperationCompleted
            End If
            ' InvokeAsync returns at once. The name string must match a method of this class that
            ' carries SoapDocumentMethodAttribute, because the protocol finds the operation by
            ' that name, and the array must follow that method's parameter order. userState comes
            ' back unchanged in the completed event and is the key that CancelAsync uses.
            Me.InvokeAsync("User_Add", New Object() {AuthenticationData, User}, Me.User_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync calls this when the call finishes, whether it succeeded, failed or was
        ''' cancelled. The base protocol delivers an InvokeCompletedEventArgs as arg, so the cast
        ''' below holds for calls started by User_AddAsync.
        ''' </summary>
        Private Sub OnUser_AddOperationCompleted(ByVal arg As Object)
            ' User_AddCompletedEvent is the backing field VB creates for the User_AddCompleted
            ' event. It is Nothing while no handler is attached, and then the outcome of the call,
            ' including any error, is dropped without notice.
            If (Not (Me.User_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors are not thrown on this path. They travel in invokeArgs.Error, together
                ' with the cancellation flag and the caller's state, for the handler to inspect.
                RaiseEvent User_AddCompleted(Me, New User_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/User_GetIdByEmail", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function User_GetIdByEmail(ByVal AuthenticationData As AuthenticationData, ByVal Email As String) As Integer
            ' Invoke blocks until the reply arrives and throws on a SOAP fault or a transport
            ' failure. The returned array holds the method's return value at index 0, followed by
            ' any out parameters, of which this operation has none.
            Dim results() As Object = Me.Invoke("User_GetIdByEmail", New Object() {AuthenticationData, Email})
            ' CType unboxes the integer the serializer produced from the response element. A value
            ' of another type would raise InvalidCastException here rather than being converted
            ' silently.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub User_GetIdByEmailAsync(ByVal AuthenticationData As AuthenticationData, ByVal Email As String)
            ' This forwards to the three-argument overload with a Nothing userState, in the same
            ' way as every short Async overload in this class.
            Me.User_GetIdByEmailAsync(AuthenticationData, Email, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub User_GetIdByEmailAsync(ByVal AuthenticationData As AuthenticationData, ByVal Email As String, ByVal userState As Object)
            ' This uses the same lazy, once-only delegate setup as User_AddAsync, but in its own
            ' field, so each operation's callback is independent of the others.
            If (Me.User_GetIdByEmailOperationCompleted Is Nothing) Then
                Me.User_GetIdByEmailOperationCompleted = AddressOf Me.OnUser_GetIdByEmailOperationCompleted
            End If
            ' The array {AuthenticationData, Email} must keep this order, because it maps by
            ' position onto the parameters of User_GetIdByEmail.
            Me.InvokeAsync("User_GetIdByEmail", New Object() {AuthenticationData, Email}, Me.User_GetIdByEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnUser_GetIdByEmailOperationCompleted(ByVal arg As Object)
            ' If no handler is attached to User_GetIdByEmailCompleted, the id the server returned
            ' is lost, because no other path exposes it.
            If (Not (Me.User_GetIdByEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The full Results array is handed to the event args, which can take the id from
                ' element 0, just as the synchronous method does.
                RaiseEvent User_GetIdByEmailCompleted(Me, New User_GetIdByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/User_GetEmailById", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function User_GetEmailById(ByVal AuthenticationData As AuthenticationData, ByVal UserId As Integer) As String
            ' UserId is boxed into the array as an Integer and serialized by position, matching
            ' the second parameter of User_GetEmailById.
            Dim results() As Object = Me.Invoke("User_GetEmailById", New Object() {AuthenticationData, UserId})
            ' A Nothing element passes through CType to String unchanged, so callers can receive
            ' Nothing instead of an email string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub User_GetEmailByIdAsync(ByVal AuthenticationData As AuthenticationData, ByVal UserId As Integer)
            Me.User_GetEmailByIdAsync(AuthenticationData, UserId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub User_GetEmailByIdAsync(ByVal AuthenticationData As AuthenticationData, ByVal UserId As Integer, ByVal userState As Object)
            If (Me.User_GetEmailByIdOperationCompleted Is Nothing) Then
                Me.User_GetEmailByIdOperationCompleted = AddressOf Me.OnUser_GetEmailByIdOperationCompleted
            End If
            Me.InvokeAsync("User_GetEmailById", New Object() {AuthenticationData, UserId}, Me.User_GetEmailByIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnUser_GetEmailByIdOperationCompleted(ByVal arg As Object)
            If (Not (Me.User_GetEmailByIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion of the email lookup reaches callers only through this event, and only
                ' when the backing field shows that a handler is attached.
                RaiseEvent User_GetEmailByIdCompleted(Me, New User_GetEmailByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SendEmail", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendEmail(ByVal AuthenticationData As AuthenticationData, ByVal From As String, ByVal [To] As String, ByVal CC As String, ByVal Subject As String, ByVal EmailBody As String)
            ' SendEmail returns nothing, so the array from Invoke is ignored, but a server fault
            ' still surfaces as an exception from Invoke. [To] is bracketed because To is a VB
            ' keyword. The wire name comes from the parameter itself, not the brackets.
            Me.Invoke("SendEmail", New Object() {AuthenticationData, From, [To], CC, Subject, EmailBody})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendEmailAsync(ByVal AuthenticationData As AuthenticationData, ByVal From As String, ByVal [To] As String, ByVal CC As String, ByVal Subject As String, ByVal EmailBody As String)
            ' All six message arguments are forwarded untouched. Any empty or Nothing value is
            ' sent as is, because the client does no validation.
            Me.SendEmailAsync(AuthenticationData, From, [To], CC, Subject, EmailBody, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendEmailAsync(ByVal AuthenticationData As AuthenticationData, ByVal From As String, ByVal [To] As String, ByVal CC As String, ByVal Subject As String, ByVal EmailBody As String, ByVal userState As Object)
            If (Me.SendEmailOperationCompleted Is Nothing) Then
                Me.SendEmailOperationCompleted = AddressOf Me.OnSendEmailOperationCompleted
            End If
            ' The order AuthenticationData, From, To, CC, Subject, EmailBody must match
            ' SendEmail's parameter list. Swapping From and To here would address the message
            ' wrongly without raising any error.
            Me.InvokeAsync("SendEmail", New Object() {AuthenticationData, From, [To], CC, Subject, EmailBody}, Me.SendEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A plain AsyncCompletedEventArgs is enough because SendEmail has no return value.
                ' invokeArgs.Results is discarded, and only Error, Cancelled and UserState reach
                ' the handler.
                RaiseEvent SendEmailCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/GetLoginInfo", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginInfo(ByVal AppCode As String, ByVal Email As String, ByVal Password As String) As LoginInfo
            ' Unlike most operations in this class, this call takes no AuthenticationData. The
            ' application code, email and password travel as three separate string parameters in
            ' that order.
            Dim results() As Object = Me.Invoke("GetLoginInfo", New Object() {AppCode, Email, Password})
            ' CType to LoginInfo is a reference conversion. If the reply carries no LoginInfo, the
            ' method returns Nothing and does not throw, so callers must check for Nothing.
            Return CType(results(0),LoginInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLoginInfoAsync(ByVal AppCode As String, ByVal Email As String, ByVal Password As String)
            Me.GetLoginInfoAsync(AppCode, Email, Password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLoginInfoAsync(ByVal AppCode As String, ByVal Email As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetLoginInfoOperationCompleted Is Nothing) Then
                Me.GetLoginInfoOperationCompleted = AddressOf Me.OnGetLoginInfoOperationCompleted
            End If
            ' The async form sends the same three strings in the same order as GetLoginInfo, and
            ' the LoginInfo result arrives only through GetLoginInfoCompleted.
            Me.InvokeAsync("GetLoginInfo", New Object() {AppCode, Email, Password}, Me.GetLoginInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLoginInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLoginInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLoginInfoCompleted(Me, New GetLoginInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/GetLoginInfoByEntity", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginInfoByEntity(ByVal AppCode As String, ByVal Email As String, ByVal Password As String, ByVal EntityCode As String) As LoginInfo
            ' The signature is the same as GetLoginInfo with EntityCode appended as a fourth
            ' string, and it is a separate SOAP operation with its own action and its own callback
            ' field.
            Dim results() As Object = Me.Invoke("GetLoginInfoByEntity", New Object() {AppCode, Email, Password, EntityCode})
            Return CType(results(0),LoginInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLoginInfoByEntityAsync(ByVal AppCode As String, ByVal Email As String, ByVal Password As String, ByVal EntityCode As String)
            Me.GetLoginInfoByEntityAsync(AppCode, Email, Password, EntityCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLoginInfoByEntityAsync(ByVal AppCode As String, ByVal Email As String, ByVal Password As String, ByVal EntityCode As String, ByVal userState As Object)
            If (Me.GetLoginInfoByEntityOperationCompleted Is Nothing) Then
                Me.GetLoginInfoByEntityOperationCompleted = AddressOf Me.OnGetLoginInfoByEntityOperationCompleted
            End If
            ' EntityCode must stay last in this array, because its position, not its name, decides
            ' which parameter it fills.
            Me.InvokeAsync("GetLoginInfoByEntity", New Object() {AppCode, Email, Password, EntityCode}, Me.GetLoginInfoByEntityOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLoginInfoByEntityOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLoginInfoByEntityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result is wrapped in GetLoginInfoByEntityCompletedEventArgs, which is
                ' distinct from the args GetLoginInfo uses, so handlers for the two operations are
                ' not interchangeable.
                RaiseEvent GetLoginInfoByEntityCompleted(Me, New GetLoginInfoByEntityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Bugs_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Bugs_Load(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer) As Bug
            ' BugId is sent as the second positional argument after the authentication data.
            ' Whether the bug exists is decided only by the server.
            Dim results() As Object = Me.Invoke("Bugs_Load", New Object() {AuthenticationData, BugId})
            ' A reply without a bug deserializes to Nothing, which CType to Bug returns unchanged,
            ' so callers must test for it.
            Return CType(results(0),Bug)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Bugs_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer)
            Me.Bugs_LoadAsync(AuthenticationData, BugId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer, ByVal userState As Object)
            If (Me.Bugs_LoadOperationCompleted Is Nothing) Then
                Me.Bugs_LoadOperationCompleted = AddressOf Me.OnBugs_LoadOperationCompleted
            End If
            ' Starting Bugs_LoadAsync again while a call is pending is allowed. Passing distinct
            ' userState values is what lets the handler match each Bug to its request.
            Me.InvokeAsync("Bugs_Load", New Object() {AuthenticationData, BugId}, Me.Bugs_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnBugs_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.Bugs_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Bugs_LoadCompleted(Me, New Bugs_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Bugs_Update", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Bugs_Update(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String)
            ' SendEmailAlert is typed as a String, not a Boolean, and is passed through exactly as
            ' given. Its meaning is set by the server, not by this client.
            Me.Invoke("Bugs_Update", New Object() {AuthenticationData, Bug, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String)
            Me.Bugs_UpdateAsync(AuthenticationData, Bug, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String, ByVal userState As Object)
            If (Me.Bugs_UpdateOperationCompleted Is Nothing) Then
                Me.Bugs_UpdateOperationCompleted = AddressOf Me.OnBugs_UpdateOperationCompleted
            End If
            ' The Bug object is serialized into the request when the call is sent, so changes the
            ' caller makes to it after this line may or may not be included.
            Me.InvokeAsync("Bugs_Update", New Object() {AuthenticationData, Bug, SendEmailAlert}, Me.Bugs_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnBugs_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.Bugs_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with SendEmail, the update returns nothing, so only the error, the
                ' cancellation flag and the caller's state reach the handler.
                RaiseEvent Bugs_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Bugs_GetStatuses", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Bugs_GetStatuses(ByVal AuthenticationData As AuthenticationData) As String()
            ' The single AuthenticationData argument is still wrapped in an object array, because
            ' Invoke always takes its parameters as an array.
            Dim results() As Object = Me.Invoke("Bugs_GetStatuses", New Object() {AuthenticationData})
            ' The status list comes back as one string array in element 0. CType reinterprets it
            ' as String() and does not copy the individual strings.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Bugs_GetStatusesAsync(ByVal AuthenticationData As AuthenticationData)
            Me.Bugs_GetStatusesAsync(AuthenticationData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_GetStatusesAsync(ByVal AuthenticationData As AuthenticationData, ByVal userState As Object)
            If (Me.Bugs_GetStatusesOperationCompleted Is Nothing) Then
                Me.Bugs_GetStatusesOperationCompleted = AddressOf Me.OnBugs_GetStatusesOperationCompleted
            End If
            Me.InvokeAsync("Bugs_GetStatuses", New Object() {AuthenticationData}, Me.Bugs_GetStatusesOperationCompleted, userState)
        End Sub
        
        Private Sub OnBugs_GetStatusesOperationCompleted(ByVal arg As Object)
            If (Not (Me.Bugs_GetStatusesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Bugs_GetStatusesCompleted(Me, New Bugs_GetStatusesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Bugs_Add", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Bugs_Add(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' Bugs_Add sends four values in the order AuthenticationData, Bug, SendEmailAlert,
            ' NewNotes. Unlike Bugs_Update it carries a separate notes string.
            Dim results() As Object = Me.Invoke("Bugs_Add", New Object() {AuthenticationData, Bug, SendEmailAlert, NewNotes})
            ' The Integer returned by the server is unboxed from element 0. Its meaning is
            ' whatever the server assigns.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Bugs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            Me.Bugs_AddAsync(AuthenticationData, Bug, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Bug As Bug, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            If (Me.Bugs_AddOperationCompleted Is Nothing) Then
                Me.Bugs_AddOperationCompleted = AddressOf Me.OnBugs_AddOperationCompleted
            End If
            ' The async form keeps the four-argument order of Bugs_Add. The Integer result reaches
            ' callers only through Bugs_AddCompletedEventArgs.
            Me.InvokeAsync("Bugs_Add", New Object() {AuthenticationData, Bug, SendEmailAlert, NewNotes}, Me.Bugs_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnBugs_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Bugs_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Bugs_AddCompleted(Me, New Bugs_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Bugs_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Bugs_Delete(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer)
            ' Deleting returns nothing. A missing bug or a refused request shows up only if the
            ' server answers with a fault, which Invoke rethrows.
            Me.Invoke("Bugs_Delete", New Object() {AuthenticationData, BugId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer)
            Me.Bugs_DeleteAsync(AuthenticationData, BugId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal BugId As Integer, ByVal userState As Object)
            If (Me.Bugs_DeleteOperationCompleted Is Nothing) Then
                Me.Bugs_DeleteOperationCompleted = AddressOf Me.OnBugs_DeleteOperationCompleted
            End If
            Me.InvokeAsync("Bugs_Delete", New Object() {AuthenticationData, BugId}, Me.Bugs_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnBugs_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.Bugs_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises plain AsyncCompletedEventArgs, because no result exists to carry.
                RaiseEvent Bugs_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/Bugs_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Bugs_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Bug()
            ' Condition and Sorting are sent verbatim as strings, and the client neither parses
            ' nor escapes them. For example, the call with page size 20 and page number 3 sends
            ' the array {auth, condition, sorting, 20, 3}, and how the server applies these values
            ' is decided there.
            Dim results() As Object = Me.Invoke("Bugs_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' The page of bugs arrives as one array in element 0, and CType reinterprets it as
            ' Bug(). An empty page is returned exactly as the serializer produced it.
            Return CType(results(0),Bug())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Bugs_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.Bugs_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Bugs_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            If (Me.Bugs_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.Bugs_LoadByCriteriaOperationCompleted = AddressOf Me.OnBugs_LoadByCriteriaOperationCompleted
            End If
            ' The same five positional arguments are used as in the blocking version, so any
            ' change to one call's order must be made in both.
            Me.InvokeAsync("Bugs_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.Bugs_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        Private Sub OnBugs_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.Bugs_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Bugs_LoadByCriteriaCompleted(Me, New Bugs_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/FunctionalSpecs_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FunctionalSpecs_Load(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer) As FunctionalSpec
            ' FunctionalSpecId fills the second parameter, following the same single-id load
            ' pattern as Bugs_Load.
            Dim results() As Object = Me.Invoke("FunctionalSpecs_Load", New Object() {AuthenticationData, FunctionalSpecId})
            ' If the reply holds no spec, the result is Nothing, which CType to FunctionalSpec
            ' returns unchanged.
            Return CType(results(0),FunctionalSpec)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer)
            Me.FunctionalSpecs_LoadAsync(AuthenticationData, FunctionalSpecId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal FunctionalSpecId As Integer, ByVal userState As Object)
            If (Me.FunctionalSpecs_LoadOperationCompleted Is Nothing) Then
                Me.FunctionalSpecs_LoadOperationCompleted = AddressOf Me.OnFunctionalSpecs_LoadOperationCompleted
            End If
            Me.InvokeAsync("FunctionalSpecs_Load", New Object() {AuthenticationData, FunctionalSpecId}, Me.FunctionalSpecs_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnFunctionalSpecs_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.FunctionalSpecs_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The spec result is passed along only as part of invokeArgs.Results, wrapped in
                ' the operation's own event args.
                RaiseEvent FunctionalSpecs_LoadCompleted(Me, New FunctionalSpecs_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/FunctionalSpecs_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FunctionalSpecs_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As FunctionalSpec()
            ' This mirrors Bugs_LoadByCriteria, with the same positional order of condition,
            ' sorting, page size and page number, but it calls a different SOAP operation.
            Dim results() As Object = Me.Invoke("FunctionalSpecs_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' The array in element 0 is reinterpreted as FunctionalSpec(), and a type mismatch
            ' would raise InvalidCastException.
            Return CType(results(0),FunctionalSpec())
        End Function
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            Me.FunctionalSpecs_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FunctionalSpecs_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            If (Me.FunctionalSpecs_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.FunctionalSpecs_LoadByCriteriaOperationCompleted = AddressOf Me.OnFunctionalSpecs_LoadByCriteriaOperationCompleted
            End If
            ' This is the last async operation in the class, and it again shares one lazily
            ' created callback across all its calls.
            Me.InvokeAsync("FunctionalSpecs_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.FunctionalSpecs_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        Private Sub OnFunctionalSpecs_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.FunctionalSpecs_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Its event is raised on the same terms as every other completion here: only when
                ' a handler is attached, and with any error carried in the args rather than
                ' thrown.
                RaiseEvent FunctionalSpecs_LoadByCriteriaCompleted(Me, New FunctionalSpecs_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
