' Sends test case, audit, note, database log, performance log and user operations to a remote SOAP
' service through the inherited Invoke and InvokeAsync. Most operations follow one shape: a
' blocking method packs its arguments into an object array in parameter order and casts the first
' result element back to its return type; an async overload without userState forwards Nothing to
' one that takes it; and a private handler turns the InvokeCompletedEventArgs into that
' operation's Completed event. Each async operation keeps its completion delegate in a
' per-operation field of the partial Service class, so it is created once per instance and reused.
' Option Strict Off permits implicit narrowing and late binding, though every result conversion
' here is an explicit CType.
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
        Public Overloads Sub TestCases_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' The completion delegate is built on the first async call and then kept in the field.
            ' Every later call of this operation on the same instance hands InvokeAsync that same
            ' callback instead of allocating a new delegate each time.
            If (Me.TestCases_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestCases_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestCases_LoadByCriteriaOperationCompleted
            End If
            ' InvokeAsync returns immediately. The base class serializes the five values by
            ' position against the TestCases_LoadByCriteria method's parameters, so this array
            ' must keep that order and count. A non-Nothing userState identifies this pending
            ' call, for example to CancelAsync, and is handed back unchanged in the completion
            ' arguments.
            Me.InvokeAsync("TestCases_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestCases_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs as the callback given to InvokeAsync once the request finishes, fails or is
        ''' cancelled. The base class passes an InvokeCompletedEventArgs as arg, which the cast
        ''' below relies on.
        ''' </summary>
        Private Sub OnTestCases_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' TestCases_LoadByCriteriaCompletedEvent is the hidden backing delegate of the event.
            ' Checking it first skips building event arguments when no handler is attached. In
            ' that case a finished call, including any error it carried, produces no notification
            ' at all.
            If (Not (Me.TestCases_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the deserialized return values with the method's return value at
                ' index zero. The whole array goes to the event-args class, together with Error,
                ' Cancelled and the caller's userState, so a handler sees the outcome and its own
                ' state object in one place.
                RaiseEvent TestCases_LoadByCriteriaCompleted(Me, New TestCases_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestCases_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestCases_Delete(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer)
            ' Blocks the calling thread until the response arrives. The operation returns nothing,
            ' so the object array that Invoke yields is discarded. A SOAP fault or transport
            ' failure surfaces as an exception thrown from this call, not as a return value.
            Me.Invoke("TestCases_Delete", New Object() {AuthenticationData, TestCaseId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestCases_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer)
            ' Passing Nothing as userState means the pending call has no state object. Several
            ' such calls can then run at once, but they cannot be told apart in the completion
            ' event or cancelled one by one through a state object.
            Me.TestCases_DeleteAsync(AuthenticationData, TestCaseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestCases_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer, ByVal userState As Object)
            ' Same lazy setup as the other async operations. The field is only ever assigned this
            ' one handler, so the check just avoids rebuilding the delegate.
            If (Me.TestCases_DeleteOperationCompleted Is Nothing) Then
                Me.TestCases_DeleteOperationCompleted = AddressOf Me.OnTestCases_DeleteOperationCompleted
            End If
            ' AuthenticationData must stay before TestCaseId. The values are matched by position
            ' to the parameters of TestCases_Delete when the request is serialized.
            Me.InvokeAsync("TestCases_Delete", New Object() {AuthenticationData, TestCaseId}, Me.TestCases_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestCases_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestCases_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation has no result, so a plain AsyncCompletedEventArgs is raised and
                ' invokeArgs.Results is not used. A handler recognises success only by Error being
                ' Nothing and Cancelled being False.
                RaiseEvent TestCases_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestCases_LoadByUNC", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestCases_LoadByUNC(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScriptUNC As String) As TestCase()
            ' Invoke looks up the SOAP settings by this method-name string, so the string and the
            ' name of the method carrying the attribute have to stay identical. The UNC path is
            ' sent exactly as the caller supplies it.
            Dim results() As Object = Me.Invoke("TestCases_LoadByUNC", New Object() {AuthenticationData, AutomationScriptUNC})
            ' results(0) is the deserialized array of test cases. If the response carries no
            ' result element it stays Nothing, and CType passes Nothing through rather than
            ' producing an empty array. Callers iterating the return value need to allow for that.
            Return CType(results(0),TestCase())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestCases_LoadByUNCAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScriptUNC As String)
            ' Forwards with a Nothing userState, so the completion event reports Nothing as
            ' UserState.
            Me.TestCases_LoadByUNCAsync(AuthenticationData, AutomationScriptUNC, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestCases_LoadByUNCAsync(ByVal AuthenticationData As AuthenticationData, ByVal AutomationScriptUNC As String, ByVal userState As Object)
            If (Me.TestCases_LoadByUNCOperationCompleted Is Nothing) Then
                Me.TestCases_LoadByUNCOperationCompleted = AddressOf Me.OnTestCases_LoadByUNCOperationCompleted
            End If
            ' The path string is the only argument besides the authentication data, sent second to
            ' match TestCases_LoadByUNC.
            Me.InvokeAsync("TestCases_LoadByUNC", New Object() {AuthenticationData, AutomationScriptUNC}, Me.TestCases_LoadByUNCOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestCases_LoadByUNCOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestCases_LoadByUNCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The returned test-case array travels inside Results and reaches handlers through
                ' TestCases_LoadByUNCCompletedEventArgs, not through a return value.
                RaiseEvent TestCases_LoadByUNCCompleted(Me, New TestCases_LoadByUNCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestCases_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestCases_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String)
            ' SendEmailAlert and CreateDefectUponFailedTestCase are strings, not Booleans, so
            ' whatever text the caller passes is serialized unchanged. The values the service
            ' accepts for them are decided on the service side. The TestCase object is serialized
            ' as it stands when Invoke runs, so later changes to it on the client are not sent.
            Me.Invoke("TestCases_Update", New Object() {AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestCases_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String)
            ' Five-argument form of the update; it supplies Nothing as userState and otherwise
            ' behaves the same as the overload below.
            Me.TestCases_UpdateAsync(AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestCases_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String, ByVal userState As Object)
            If (Me.TestCases_UpdateOperationCompleted Is Nothing) Then
                Me.TestCases_UpdateOperationCompleted = AddressOf Me.OnTestCases_UpdateOperationCompleted
            End If
            ' The four values go in the same order as in the blocking TestCases_Update. Swapping
            ' the two string flags here would send each under the other's parameter element
            ' without any error on the client.
            Me.InvokeAsync("TestCases_Update", New Object() {AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase}, Me.TestCases_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestCases_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestCases_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Update has no result, so only Error, Cancelled and UserState reach the handler
                ' through a plain AsyncCompletedEventArgs.
                RaiseEvent TestCases_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/TestCases_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestCases_Add(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String, ByVal NewNotes As String) As Integer
            ' Sends the new test case together with NewNotes in one request. The service receives
            ' the notes text alongside the test case rather than through a separate Notes_Add
            ' call.
            Dim results() As Object = Me.Invoke("TestCases_Add", New Object() {AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase, NewNotes})
            ' The first result element is the integer the service returns. If that element were
            ' Nothing, Visual Basic's CType would turn it into 0 rather than throwing, so a
            ' missing value would read as 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestCases_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String, ByVal NewNotes As String)
            ' Forwards to the userState overload with Nothing.
            Me.TestCases_AddAsync(AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase, NewNotes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestCases_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCase As TestCase, ByVal SendEmailAlert As String, ByVal CreateDefectUponFailedTestCase As String, ByVal NewNotes As String, ByVal userState As Object)
            If (Me.TestCases_AddOperationCompleted Is Nothing) Then
                Me.TestCases_AddOperationCompleted = AddressOf Me.OnTestCases_AddOperationCompleted
            End If
            ' All five values are packed in parameter order. NewNotes comes last, after the two
            ' string flags, exactly as in the blocking TestCases_Add.
            Me.InvokeAsync("TestCases_Add", New Object() {AuthenticationData, TestCase, SendEmailAlert, CreateDefectUponFailedTestCase, NewNotes}, Me.TestCases_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestCases_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestCases_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the integer returned by TestCases_Add at index zero. It reaches
                ' handlers through TestCases_AddCompletedEventArgs.
                RaiseEvent TestCases_AddCompleted(Me, New TestCases_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Audits_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Audits_Add(ByVal AuthenticationData As AuthenticationData, ByVal Audit As Audit)
            ' Sends an audit record; nothing is returned. Failures appear as exceptions from
            ' Invoke, as with the other blocking calls.
            Me.Invoke("Audits_Add", New Object() {AuthenticationData, Audit})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Audits_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Audit As Audit)
            ' Same forwarding pattern: Nothing becomes the userState of the call.
            Me.Audits_AddAsync(AuthenticationData, Audit, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Audits_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Audit As Audit, ByVal userState As Object)
            If (Me.Audits_AddOperationCompleted Is Nothing) Then
                Me.Audits_AddOperationCompleted = AddressOf Me.OnAudits_AddOperationCompleted
            End If
            ' The audit object is serialized when the request is sent on the async path. Changing
            ' it after this call returns may or may not affect what is transmitted.
            Me.InvokeAsync("Audits_Add", New Object() {AuthenticationData, Audit}, Me.Audits_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnAudits_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Audits_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Audits_Add has no return value, so the event carries only completion status and
                ' the caller's userState.
                RaiseEvent Audits_AddCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Audits_LoadElevated", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Audits_LoadElevated(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal Where As String, ByVal OrderBy As String) As Audit()
            ' EntityCode, Where and OrderBy are forwarded as plain strings in that order. Their
            ' meaning and format are decided by the service; this method adds nothing to them.
            Dim results() As Object = Me.Invoke("Audits_LoadElevated", New Object() {AuthenticationData, EntityCode, Where, OrderBy})
            ' Casts the first result element to an Audit array. As with the other array-returning
            ' calls, the element can be Nothing when the response holds no result, and the cast
            ' keeps it Nothing.
            Return CType(results(0),Audit())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Audits_LoadElevatedAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal Where As String, ByVal OrderBy As String)
            ' Forwards with a Nothing userState.
            Me.Audits_LoadElevatedAsync(AuthenticationData, EntityCode, Where, OrderBy, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Audits_LoadElevatedAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal Where As String, ByVal OrderBy As String, ByVal userState As Object)
            If (Me.Audits_LoadElevatedOperationCompleted Is Nothing) Then
                Me.Audits_LoadElevatedOperationCompleted = AddressOf Me.OnAudits_LoadElevatedOperationCompleted
            End If
            ' The argument order EntityCode, Where, OrderBy must match Audits_LoadElevated,
            ' because all three are strings. A swap would not be caught by the compiler or the
            ' serializer.
            Me.InvokeAsync("Audits_LoadElevated", New Object() {AuthenticationData, EntityCode, Where, OrderBy}, Me.Audits_LoadElevatedOperationCompleted, userState)
        End Sub
        
        Private Sub OnAudits_LoadElevatedOperationCompleted(ByVal arg As Object)
            If (Not (Me.Audits_LoadElevatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The audit array arrives in Results and is handed to
                ' Audits_LoadElevatedCompletedEventArgs for handlers to read.
                RaiseEvent Audits_LoadElevatedCompleted(Me, New Audits_LoadElevatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Notes_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Notes_Add(ByVal AuthenticationData As AuthenticationData, ByVal Notes As Notes) As Integer
            ' Adds a note and returns the integer the service sends back in the first result
            ' element.
            Dim results() As Object = Me.Invoke("Notes_Add", New Object() {AuthenticationData, Notes})
            ' A Nothing result element becomes 0 under Visual Basic conversion rules rather than
            ' raising an error.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Notes_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Notes As Notes)
            ' Forwards to the userState overload with Nothing.
            Me.Notes_AddAsync(AuthenticationData, Notes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notes_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Notes As Notes, ByVal userState As Object)
            If (Me.Notes_AddOperationCompleted Is Nothing) Then
                Me.Notes_AddOperationCompleted = AddressOf Me.OnNotes_AddOperationCompleted
            End If
            ' Two-element array: authentication data first, then the note object, matching
            ' Notes_Add.
            Me.InvokeAsync("Notes_Add", New Object() {AuthenticationData, Notes}, Me.Notes_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotes_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.Notes_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The integer returned by Notes_Add travels in Results and is exposed through
                ' Notes_AddCompletedEventArgs.
                RaiseEvent Notes_AddCompleted(Me, New Notes_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Notes_GetList", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Notes_GetList(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer) As Notes()
            ' FKId is an Integer, so it serializes as a number. Together with EntityCode it forms
            ' the criteria the service uses to pick the notes.
            Dim results() As Object = Me.Invoke("Notes_GetList", New Object() {AuthenticationData, EntityCode, FKId})
            ' Returns the deserialized notes array. It can be Nothing when the response carries no
            ' result element, since CType does not replace Nothing with an empty array.
            Return CType(results(0),Notes())
        End Function
        
        '''<remarks/>
        Public Overloads Sub Notes_GetListAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer)
            ' Forwards with a Nothing userState.
            Me.Notes_GetListAsync(AuthenticationData, EntityCode, FKId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notes_GetListAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal FKId As Integer, ByVal userState As Object)
            If (Me.Notes_GetListOperationCompleted Is Nothing) Then
                Me.Notes_GetListOperationCompleted = AddressOf Me.OnNotes_GetListOperationCompleted
            End If
            ' Order EntityCode then FKId must match Notes_GetList. One is a string and the other
            ' an integer, so a mismatch would fail when the request is serialized.
            Me.InvokeAsync("Notes_GetList", New Object() {AuthenticationData, EntityCode, FKId}, Me.Notes_GetListOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotes_GetListOperationCompleted(ByVal arg As Object)
            If (Not (Me.Notes_GetListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array of notes reaches handlers through Notes_GetListCompletedEventArgs
                ' built from Results.
                RaiseEvent Notes_GetListCompleted(Me, New Notes_GetListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Notes_Get", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Notes_Get(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer) As Notes
            ' Fetches one note selected by EntityCode and NoteId.
            Dim results() As Object = Me.Invoke("Notes_Get", New Object() {AuthenticationData, EntityCode, NoteId})
            ' Casts the single result element to Notes. A response without a note leaves it
            ' Nothing, and the cast returns Nothing.
            Return CType(results(0),Notes)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Notes_GetAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer)
            ' Forwards with Nothing as userState.
            Me.Notes_GetAsync(AuthenticationData, EntityCode, NoteId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notes_GetAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer, ByVal userState As Object)
            If (Me.Notes_GetOperationCompleted Is Nothing) Then
                Me.Notes_GetOperationCompleted = AddressOf Me.OnNotes_GetOperationCompleted
            End If
            ' Same argument order as the blocking Notes_Get: authentication data, entity code,
            ' note id.
            Me.InvokeAsync("Notes_Get", New Object() {AuthenticationData, EntityCode, NoteId}, Me.Notes_GetOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotes_GetOperationCompleted(ByVal arg As Object)
            If (Not (Me.Notes_GetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The single Notes object sits at index zero of Results and is wrapped in
                ' Notes_GetCompletedEventArgs.
                RaiseEvent Notes_GetCompleted(Me, New Notes_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Notes_Update", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Notes_Update(ByVal AuthenticationData As AuthenticationData, ByVal Note As Notes) As Notes
            ' Sends the note and returns the note the service sends back.
            Dim results() As Object = Me.Invoke("Notes_Update", New Object() {AuthenticationData, Note})
            ' The returned Notes is a fresh object deserialized from the response, not the Note
            ' that was passed in. Callers who need the service's version must use the return
            ' value, because the argument is not updated.
            Return CType(results(0),Notes)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Notes_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Note As Notes)
            ' Forwards with a Nothing userState.
            Me.Notes_UpdateAsync(AuthenticationData, Note, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notes_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal Note As Notes, ByVal userState As Object)
            If (Me.Notes_UpdateOperationCompleted Is Nothing) Then
                Me.Notes_UpdateOperationCompleted = AddressOf Me.OnNotes_UpdateOperationCompleted
            End If
            ' The note object is the second and last element, matching Notes_Update's parameters.
            Me.InvokeAsync("Notes_Update", New Object() {AuthenticationData, Note}, Me.Notes_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotes_UpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.Notes_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the other update calls here, this one returns a result. Handlers
                ' therefore get Notes_UpdateCompletedEventArgs carrying Results, not a plain
                ' AsyncCompletedEventArgs.
                RaiseEvent Notes_UpdateCompleted(Me, New Notes_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/Notes_Delete", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Notes_Delete(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer)
            ' Deletes the note identified by EntityCode and NoteId; nothing is returned, and
            ' failure is signalled only by an exception.
            Me.Invoke("Notes_Delete", New Object() {AuthenticationData, EntityCode, NoteId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notes_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer)
            ' Forwards with Nothing as userState.
            Me.Notes_DeleteAsync(AuthenticationData, EntityCode, NoteId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Notes_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal EntityCode As String, ByVal NoteId As Integer, ByVal userState As Object)
            If (Me.Notes_DeleteOperationCompleted Is Nothing) Then
                Me.Notes_DeleteOperationCompleted = AddressOf Me.OnNotes_DeleteOperationCompleted
            End If
            ' Three arguments in the same order as the blocking Notes_Delete.
            Me.InvokeAsync("Notes_Delete", New Object() {AuthenticationData, EntityCode, NoteId}, Me.Notes_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotes_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.Notes_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result to carry, so only Error, Cancelled and UserState reach handlers.
                RaiseEvent Notes_DeleteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/DbLogs_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DbLogs_Add(ByVal AuthenticationData As AuthenticationData, ByVal DbLog As DbLog)
            ' Sends a database log entry; the empty result array from Invoke is not used.
            Me.Invoke("DbLogs_Add", New Object() {AuthenticationData, DbLog})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DbLogs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal DbLog As DbLog)
            ' Forwards with a Nothing userState.
            Me.DbLogs_AddAsync(AuthenticationData, DbLog, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DbLogs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal DbLog As DbLog, ByVal userState As Object)
            If (Me.DbLogs_AddOperationCompleted Is Nothing) Then
                Me.DbLogs_AddOperationCompleted = AddressOf Me.OnDbLogs_AddOperationCompleted
            End If
            ' Authentication data first, then the log entry, matching DbLogs_Add.
            Me.InvokeAsync("DbLogs_Add", New Object() {AuthenticationData, DbLog}, Me.DbLogs_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnDbLogs_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.DbLogs_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' DbLogs_Add returns nothing, so handlers receive a plain AsyncCompletedEventArgs.
                RaiseEvent DbLogs_AddCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/PerfLogs_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PerfLogs_Add(ByVal AuthenticationData As AuthenticationData, ByVal PerfLog As PerfLog)
            ' Sends a performance log entry; the call blocks until the service answers or an
            ' exception is thrown.
            Me.Invoke("PerfLogs_Add", New Object() {AuthenticationData, PerfLog})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PerfLogs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal PerfLog As PerfLog)
            ' Forwards with a Nothing userState.
            Me.PerfLogs_AddAsync(AuthenticationData, PerfLog, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PerfLogs_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal PerfLog As PerfLog, ByVal userState As Object)
            If (Me.PerfLogs_AddOperationCompleted Is Nothing) Then
                Me.PerfLogs_AddOperationCompleted = AddressOf Me.OnPerfLogs_AddOperationCompleted
            End If
            ' Same two-element order as the blocking PerfLogs_Add.
            Me.InvokeAsync("PerfLogs_Add", New Object() {AuthenticationData, PerfLog}, Me.PerfLogs_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnPerfLogs_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.PerfLogs_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' PerfLogs_Add has no result, so only completion status and userState are
                ' reported.
                RaiseEvent PerfLogs_AddCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pragmaticsw.com/User_Add", RequestNamespace:="http://www.pragmaticsw.com/", ResponseNamespace:="http://www.pragmaticsw.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function User_Add(ByVal AuthenticationData As AuthenticationData, ByVal User As User) As Integer
            ' Sends the user object and returns the integer in the first result element. Like the
            ' other blocking calls, this one throws on a fault.
            Dim results() As Object = Me.Invoke("User_Add", New Object() {AuthenticationData, User})
            ' CType turns a Nothing element into 0 rather than failing, so a missing integer would
            ' read as 0.
            Return CType(results(0),Integer)
        End Function
        
    End Class
    
End Namespace
