' Exposes remote lookup, release, test and test-step operations as methods of a SOAP client proxy
' derived from SoapHttpClientProtocol. Each synchronous method packs its arguments into an Object
' array in declared order and passes it to Invoke, which sends a document/literal, wrapped request
' and returns the decoded response parts. Methods with a return value then convert element 0 to
' the declared type. The Async overloads send the same array through InvokeAsync with a completion
' delegate that each operation creates on first use and keeps in its own instance field. When the
' call finishes, that delegate turns the InvokeCompletedEventArgs into an event specific to the
' operation, carrying the result, error, cancellation flag and the caller's userState.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub LookUps_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal userState As Object)
            ' The delegate is created only on the first asynchronous call and stored in the field,
            ' so later calls reuse one SendOrPostCallback instead of allocating a new one. The
            ' field is set nowhere else in this class.
            If (Me.LookUps_LoadOperationCompleted Is Nothing) Then
                Me.LookUps_LoadOperationCompleted = AddressOf Me.OnLookUps_LoadOperationCompleted
            End If
            ' "LookUps_Load" must match the name of the proxy method that carries the SOAP
            ' attribute, because the base class finds the operation's metadata by that name. The
            ' array order, authentication data then entity, must match that method's parameters.
            ' The call returns at once, and the callback runs later through the synchronization
            ' context that was current when InvokeAsync was called.
            Me.InvokeAsync("LookUps_Load", New Object() {AuthenticationData, Entity}, Me.LookUps_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for LookUps_Load. arg is the InvokeCompletedEventArgs built by the
        ''' base class, which is why the direct CType below works for calls started by
        ''' LookUps_LoadAsync.
        ''' </summary>
        Private Sub OnLookUps_LoadOperationCompleted(ByVal arg As Object)
            ' LookUps_LoadCompletedEvent is the hidden backing delegate Visual Basic generates for
            ' the LookUps_LoadCompleted event. Testing it first skips the cast and the allocation
            ' of event args when no handler is attached.
            If (Not (Me.LookUps_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array goes to the typed args along with Error and Cancelled. A
                ' server fault therefore reaches handlers through Error instead of being thrown to
                ' the code that started the call.
                RaiseEvent LookUps_LoadCompleted(Me, New LookUps_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/LookUps_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LookUps_Update(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal LookUp As LookUp)
            ' Invoke blocks until the response arrives. Its returned array is ignored because the
            ' operation returns nothing. A SOAP fault from the server comes back to the caller as
            ' an exception thrown from Invoke.
            Me.Invoke("LookUps_Update", New Object() {AuthenticationData, Entity, LookUp})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LookUps_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal LookUp As LookUp)
            ' Forwards Nothing as userState, so handlers see Nothing in UserState. Overlapping
            ' updates started this way cannot be told apart by their state.
            Me.LookUps_UpdateAsync(AuthenticationData, Entity, LookUp, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LookUps_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Entity As String, ByVal LookUp As LookUp, ByVal userState As Object)
            ' Each operation has its own cached delegate field. This routes a completion only to
            ' the handler of the operation that produced it.
            If (Me.LookUps_UpdateOperationCompleted Is Nothing) Then
                Me.LookUps_UpdateOperationCompleted = AddressOf Me.OnLookUps_UpdateOperationCompleted
            End If
            ' The array must keep the order of the synchronous LookUps_Update signature:
            ' authentication data, entity, lookup. The serializer maps array elements to that
            ' method's parameters by position.
            Me.InvokeAsync("LookUps_Update", New Object() {AuthenticationData, Entity, LookUp}, Me.LookUps_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for LookUps_Update. It builds event args only when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnLookUps_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.LookUps_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is used because the operation has no result, and
                ' invokeArgs.Results is not read. Handlers should check Error and Cancelled before
                ' assuming the update was applied.
                RaiseEvent LookUps_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Releases_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Releases_Add(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' The request carries four parts. Invoke returns the response's output parts in order,
            ' with the operation's return value at index 0.
            Dim results() As Object = Me.Invoke("Releases_Add", New Object() {AuthenticationData, Release, SendEmailAlert, NewNotes})
            ' CType unboxes the Integer produced by deserialization. For example, a return element
            ' holding 42 arrives as a boxed 42 and is returned as 42.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Releases_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            ' Same operation with userState set to Nothing. Use the five-argument overload when
            ' several adds may be in flight and completions must be matched.
            Me.Releases_AddAsync(AuthenticationData, Release, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Releases_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' The delegate is created once per proxy instance and reused by every later
            ' Releases_AddAsync call.
            If (Me.Releases_AddOperationCompleted Is Nothing) Then
                Me.Releases_AddOperationCompleted = AddressOf Me.OnReleases_AddOperationCompleted
            End If
            ' SendEmailAlert and NewNotes are passed through as the caller's strings, with no
            ' check or conversion on this side before serialization.
            Me.InvokeAsync("Releases_Add", New Object() {AuthenticationData, Release, SendEmailAlert, NewNotes}, Me.Releases_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Releases_Add. The Integer result is not extracted here.
        ''' </summary>
        Private Sub OnReleases_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Releases_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Releases_AddCompletedEventArgs receives the raw Results array, so reading the
                ' result is left to that args type. When Error is set, handlers should not rely on
                ' the result.
                RaiseEvent Releases_AddCompleted(Me, New Releases_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Releases_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Releases_Delete(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer)
            ' ReleaseId is boxed into the request array as an Integer. Nothing is returned, so the
            ' only sign of failure is an exception from Invoke.
            Me.Invoke("Releases_Delete", New Object() {AuthenticationData, ReleaseId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Releases_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer)
            ' Shorthand overload that passes Nothing as userState.
            Me.Releases_DeleteAsync(AuthenticationData, ReleaseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Releases_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer, ByVal userState As Object)
            ' The delegate is created on the first call and reused after that.
            If (Me.Releases_DeleteOperationCompleted Is Nothing) Then
                Me.Releases_DeleteOperationCompleted = AddressOf Me.OnReleases_DeleteOperationCompleted
            End If
            ' The array order, authentication data then ReleaseId, mirrors Releases_Delete so both
            ' paths share the same request layout.
            Me.InvokeAsync("Releases_Delete", New Object() {AuthenticationData, ReleaseId}, Me.Releases_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Releases_Delete. There is no payload to forward.
        ''' </summary>
        Private Sub OnReleases_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.Releases_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error, Cancelled and UserState are forwarded. The delete has no result, so
                ' a completion without Error is the only confirmation.
                RaiseEvent Releases_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Releases_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Releases_Load(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer) As Release
            ' Invoke sends the release id and returns the decoded response parts. The loaded
            ' release sits at index 0.
            Dim results() As Object = Me.Invoke("Releases_Load", New Object() {AuthenticationData, ReleaseId})
            ' CType to a reference type passes Nothing through unchanged. If element 0 is Nothing,
            ' the caller receives Nothing instead of an exception.
            Return CType(results(0),Release)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Releases_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer)
            ' Forwards with Nothing as userState.
            Me.Releases_LoadAsync(AuthenticationData, ReleaseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Releases_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ReleaseId As Integer, ByVal userState As Object)
            ' Reuses the delegate cached in the field after the first call.
            If (Me.Releases_LoadOperationCompleted Is Nothing) Then
                Me.Releases_LoadOperationCompleted = AddressOf Me.OnReleases_LoadOperationCompleted
            End If
            ' Same operation name and argument layout as Releases_Load. Keep both in step if
            ' either changes.
            Me.InvokeAsync("Releases_Load", New Object() {AuthenticationData, ReleaseId}, Me.Releases_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Releases_Load.
        ''' </summary>
        Private Sub OnReleases_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.Releases_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Releases_LoadCompletedEventArgs gets the Results array. Element 0 there is the
                ' same value the synchronous method would cast to Release.
                RaiseEvent Releases_LoadCompleted(Me, New Releases_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Releases_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Releases_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Release()
            ' Condition and Sorting are sent as plain strings, and PageSize and PageNumber as
            ' Integers. This proxy does not interpret or check any of them.
            Dim results() As Object = Me.Invoke("Releases_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Deserialization yields a typed Release array in element 0. For example, a response
            ' listing three release elements comes back as a Release array of length 3.
            Return CType(results(0),Release())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Releases_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Forwards all five query arguments with Nothing as userState.
            Me.Releases_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Releases_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' The cached delegate is shared by every criteria query on this proxy instance.
            If (Me.Releases_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.Releases_LoadByCriteriaOperationCompleted = AddressOf Me.OnReleases_LoadByCriteriaOperationCompleted
            End If
            ' Five request parts in the order authentication, condition, sorting, page size, page
            ' number. This order must match Releases_LoadByCriteria.
            Me.InvokeAsync("Releases_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.Releases_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Releases_LoadByCriteria.
        ''' </summary>
        Private Sub OnReleases_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.Releases_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array goes to the typed args, whose result corresponds to the
                ' Release array returned by the synchronous path.
                RaiseEvent Releases_LoadByCriteriaCompleted(Me, New Releases_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Releases_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Releases_Update(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String)
            ' Sends the release and its alert flag and waits for the reply. Failure appears only
            ' as an exception from Invoke.
            Me.Invoke("Releases_Update", New Object() {AuthenticationData, Release, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Releases_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String)
            ' Shorthand overload with Nothing as userState.
            Me.Releases_UpdateAsync(AuthenticationData, Release, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Releases_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Release As Release, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' The delegate is created lazily and then reused.
            If (Me.Releases_UpdateOperationCompleted Is Nothing) Then
                Me.Releases_UpdateOperationCompleted = AddressOf Me.OnReleases_UpdateOperationCompleted
            End If
            ' Request layout matches Releases_Update: authentication, release, SendEmailAlert.
            Me.InvokeAsync("Releases_Update", New Object() {AuthenticationData, Release, SendEmailAlert}, Me.Releases_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Releases_Update.
        ''' </summary>
        Private Sub OnReleases_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.Releases_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result travels with this event. Only Error, Cancelled and UserState reach
                ' handlers.
                RaiseEvent Releases_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Tests_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Tests_Add(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String, ByVal NewNotes As String) As Integer
            ' Same four-part shape as Releases_Add, but the second part is a Test. Index 0 of the
            ' response holds the Integer return value.
            Dim results() As Object = Me.Invoke("Tests_Add", New Object() {AuthenticationData, Test, SendEmailAlert, NewNotes})
            ' Unboxes the returned Integer. For example, a boxed 7 becomes 7.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Tests_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String, ByVal NewNotes As String)
            ' Shorthand overload with Nothing as userState.
            Me.Tests_AddAsync(AuthenticationData, Test, SendEmailAlert, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Tests_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String, ByVal NewNotes As String, ByVal userState As Object)
            ' The delegate is cached after the first Tests_AddAsync call.
            If (Me.Tests_AddOperationCompleted Is Nothing) Then
                Me.Tests_AddOperationCompleted = AddressOf Me.OnTests_AddOperationCompleted
            End If
            ' Argument order must stay authentication, test, SendEmailAlert, NewNotes to match
            ' Tests_Add.
            Me.InvokeAsync("Tests_Add", New Object() {AuthenticationData, Test, SendEmailAlert, NewNotes}, Me.Tests_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Tests_Add.
        ''' </summary>
        Private Sub OnTests_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Tests_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is handed to Tests_AddCompletedEventArgs, so the new Integer
                ' is read through that args type.
                RaiseEvent Tests_AddCompleted(Me, New Tests_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Tests_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Tests_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer)
            ' Deletes by TestId. No result is read, and failures surface as exceptions from
            ' Invoke.
            Me.Invoke("Tests_Delete", New Object() {AuthenticationData, TestId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Tests_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer)
            ' Shorthand overload with Nothing as userState.
            Me.Tests_DeleteAsync(AuthenticationData, TestId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Tests_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer, ByVal userState As Object)
            ' Caches the completion delegate on the first call.
            If (Me.Tests_DeleteOperationCompleted Is Nothing) Then
                Me.Tests_DeleteOperationCompleted = AddressOf Me.OnTests_DeleteOperationCompleted
            End If
            ' Two request parts, authentication then TestId, as in Tests_Delete.
            Me.InvokeAsync("Tests_Delete", New Object() {AuthenticationData, TestId}, Me.Tests_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Tests_Delete.
        ''' </summary>
        Private Sub OnTests_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.Tests_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Success is shown only by Error being Nothing and Cancelled being False.
                RaiseEvent Tests_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Tests_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Tests_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer) As Test
            ' Loads one test by id. The decoded test is at index 0 of the returned array.
            Dim results() As Object = Me.Invoke("Tests_Load", New Object() {AuthenticationData, TestId})
            ' A Nothing in element 0 is returned as Nothing, with no exception.
            Return CType(results(0),Test)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Tests_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer)
            ' Shorthand overload with Nothing as userState.
            Me.Tests_LoadAsync(AuthenticationData, TestId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Tests_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestId As Integer, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.Tests_LoadOperationCompleted Is Nothing) Then
                Me.Tests_LoadOperationCompleted = AddressOf Me.OnTests_LoadOperationCompleted
            End If
            ' Layout matches Tests_Load: authentication then TestId.
            Me.InvokeAsync("Tests_Load", New Object() {AuthenticationData, TestId}, Me.Tests_LoadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Tests_Load.
        ''' </summary>
        Private Sub OnTests_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.Tests_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Tests_LoadCompletedEventArgs receives the Results array, which carries the
                ' loaded test.
                RaiseEvent Tests_LoadCompleted(Me, New Tests_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Tests_LoadByCriteria", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Tests_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As Test()
            ' Same five-part query layout as Releases_LoadByCriteria. Condition and Sorting are
            ' sent unchanged.
            Dim results() As Object = Me.Invoke("Tests_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Element 0 holds the deserialized Test array. Its length equals the number of test
            ' elements in the response.
            Return CType(results(0),Test())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Tests_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Shorthand overload with Nothing as userState.
            Me.Tests_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Tests_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' Reuses one cached delegate for all test criteria queries.
            If (Me.Tests_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.Tests_LoadByCriteriaOperationCompleted = AddressOf Me.OnTests_LoadByCriteriaOperationCompleted
            End If
            ' Order authentication, condition, sorting, page size, page number must match
            ' Tests_LoadByCriteria.
            Me.InvokeAsync("Tests_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.Tests_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Tests_LoadByCriteria.
        ''' </summary>
        Private Sub OnTests_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.Tests_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap Results, whose element 0 is the Test array.
                RaiseEvent Tests_LoadByCriteriaCompleted(Me, New Tests_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Tests_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Tests_Update(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String)
            ' Sends the test and alert flag. There is no return value, so the response array is
            ' ignored.
            Me.Invoke("Tests_Update", New Object() {AuthenticationData, Test, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Tests_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String)
            ' Shorthand overload with Nothing as userState.
            Me.Tests_UpdateAsync(AuthenticationData, Test, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Tests_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Test As Test, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' The delegate is created on first call and reused.
            If (Me.Tests_UpdateOperationCompleted Is Nothing) Then
                Me.Tests_UpdateOperationCompleted = AddressOf Me.OnTests_UpdateOperationCompleted
            End If
            ' Layout authentication, test, SendEmailAlert mirrors Tests_Update.
            Me.InvokeAsync("Tests_Update", New Object() {AuthenticationData, Test, SendEmailAlert}, Me.Tests_UpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for Tests_Update.
        ''' </summary>
        Private Sub OnTests_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.Tests_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error, Cancelled and UserState are forwarded, because the update returns
                ' nothing.
                RaiseEvent Tests_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSteps_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSteps_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String) As Integer
            ' Three request parts, with no NewNotes, unlike Tests_Add. The response's return value
            ' is at index 0.
            Dim results() As Object = Me.Invoke("TestSteps_Add", New Object() {AuthenticationData, TestStep, SendEmailAlert})
            ' Unboxes the Integer result returned by the service.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestSteps_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String)
            ' Shorthand overload with Nothing as userState.
            Me.TestSteps_AddAsync(AuthenticationData, TestStep, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestSteps_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStep As TestStep, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' The completion delegate is cached in its own field.
            If (Me.TestSteps_AddOperationCompleted Is Nothing) Then
                Me.TestSteps_AddOperationCompleted = AddressOf Me.OnTestSteps_AddOperationCompleted
            End If
            ' Order authentication, test step, SendEmailAlert must match TestSteps_Add.
            Me.InvokeAsync("TestSteps_Add", New Object() {AuthenticationData, TestStep, SendEmailAlert}, Me.TestSteps_AddOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for TestSteps_Add.
        ''' </summary>
        Private Sub OnTestSteps_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestSteps_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results goes to TestSteps_AddCompletedEventArgs, which carries the Integer
                ' returned by the add.
                RaiseEvent TestSteps_AddCompleted(Me, New TestSteps_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSteps_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestSteps_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer)
            ' Deletes by TestStepId. Failures surface as exceptions from Invoke.
            Me.Invoke("TestSteps_Delete", New Object() {AuthenticationData, TestStepId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestSteps_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer)
            ' Shorthand overload with Nothing as userState.
            Me.TestSteps_DeleteAsync(AuthenticationData, TestStepId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestSteps_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer, ByVal userState As Object)
            ' The delegate is created lazily.
            If (Me.TestSteps_DeleteOperationCompleted Is Nothing) Then
                Me.TestSteps_DeleteOperationCompleted = AddressOf Me.OnTestSteps_DeleteOperationCompleted
            End If
            ' Two request parts, authentication then TestStepId, as in TestSteps_Delete.
            Me.InvokeAsync("TestSteps_Delete", New Object() {AuthenticationData, TestStepId}, Me.TestSteps_DeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for TestSteps_Delete.
        ''' </summary>
        Private Sub OnTestSteps_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestSteps_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No payload is forwarded. Handlers learn the outcome only from Error and
                ' Cancelled.
                RaiseEvent TestSteps_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestSteps_Load", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSteps_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestStepId As Integer) As TestStep
            ' Loads one test step by id. The decoded step is at index 0 of the response parts.
            Dim results() As Object = Me.Invoke("TestSteps_Load", New Object() {AuthenticationData, TestStepId})
            ' CType to TestStep returns Nothing unchanged if the response part is empty.
            Return CType(results(0),TestStep)
        End Function
        
    End Class
    
End Namespace
