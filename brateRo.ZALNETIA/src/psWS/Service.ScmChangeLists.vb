Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub TestRunResults_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Forwards to the full overload with a Nothing user state, so the UserState seen in
            ' the completion event for this call will be Nothing.
            Me.TestRunResults_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestRunResults_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            ' The delegate field starts as Nothing and is filled only once; every later
            ' LoadByCriteria call on this instance reuses the same delegate and therefore the same
            ' completion handler.
            If (Me.TestRunResults_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.TestRunResults_LoadByCriteriaOperationCompleted = AddressOf Me.OnTestRunResults_LoadByCriteriaOperationCompleted
            End If
            ' InvokeAsync returns at once; the array order must follow the synchronous method's
            ' parameters, and the userState given here comes back unchanged in the completion
            ' event so a handler can tell overlapping calls apart.
            Me.InvokeAsync("TestRunResults_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.TestRunResults_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes; arg arrives typed as Object and is cast to
        ''' InvokeCompletedEventArgs to read Results, Error, Cancelled and UserState.
        ''' </summary>
        Private Sub OnTestRunResults_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing when no handler is subscribed; in that case the
            ' outcome, including any error, is discarded without notice.
            If (Not (Me.TestRunResults_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed on, so the handler receives the reply values
                ' rather than this method unpacking them.
                RaiseEvent TestRunResults_LoadByCriteriaCompleted(Me, New TestRunResults_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/TestRunResults_Update", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestRunResults_Update(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResult As TestRunResult, ByVal SendEmailAlert As String)
            ' The return array of Invoke is ignored because this operation has no return value and
            ' all three arguments are ByVal; a SOAP fault reaches the caller as an exception
            ' thrown from Invoke.
            Me.Invoke("TestRunResults_Update", New Object() {AuthenticationData, TestRunResult, SendEmailAlert})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestRunResults_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResult As TestRunResult, ByVal SendEmailAlert As String)
            ' Starts the update with no user state; the outcome is reported only through
            ' TestRunResults_UpdateCompleted.
            Me.TestRunResults_UpdateAsync(AuthenticationData, TestRunResult, SendEmailAlert, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestRunResults_UpdateAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestRunResult As TestRunResult, ByVal SendEmailAlert As String, ByVal userState As Object)
            ' Same lazy, one-time creation of the completion delegate as the other asynchronous
            ' operations; the delegate is then shared by all update calls on this instance.
            If (Me.TestRunResults_UpdateOperationCompleted Is Nothing) Then
                Me.TestRunResults_UpdateOperationCompleted = AddressOf Me.OnTestRunResults_UpdateOperationCompleted
            End If
            ' Unlike the synchronous version, failures are not thrown here; they arrive later in
            ' the Error property of the completion event.
            Me.InvokeAsync("TestRunResults_Update", New Object() {AuthenticationData, TestRunResult, SendEmailAlert}, Me.TestRunResults_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestRunResults_UpdateOperationCompleted(ByVal arg As Object)
            ' With no subscriber the completion is dropped, so a failed update goes unnoticed
            ' unless a handler is attached before the call.
            If (Not (Me.TestRunResults_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The plain AsyncCompletedEventArgs is used because the operation returns no
                ' values; only Error, Cancelled and UserState are passed along, and Results is not
                ' read.
                RaiseEvent TestRunResults_UpdateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMUpdate", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SCMUpdate(ByVal userId As String, ByVal passCode As String, ByVal appCode As String, ByVal commentText As String, ByVal author As String, ByVal revision As String, ByVal filePath As String) As Integer
            ' Credentials are sent as the separate userId, passCode and appCode strings rather
            ' than an AuthenticationData object; all seven values go in exactly this order.
            Dim results() As Object = Me.Invoke("SCMUpdate", New Object() {userId, passCode, appCode, commentText, author, revision, filePath})
            ' Slot 0 of the reply carries the integer return value; there are no ByRef parameters,
            ' so no other slots are read.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SCMUpdateAsync(ByVal userId As String, ByVal passCode As String, ByVal appCode As String, ByVal commentText As String, ByVal author As String, ByVal revision As String, ByVal filePath As String)
            ' Convenience overload that passes a Nothing user state to the eight-argument form.
            Me.SCMUpdateAsync(userId, passCode, appCode, commentText, author, revision, filePath, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMUpdateAsync(ByVal userId As String, ByVal passCode As String, ByVal appCode As String, ByVal commentText As String, ByVal author As String, ByVal revision As String, ByVal filePath As String, ByVal userState As Object)
            ' The completion delegate is created on first use and reused afterwards, so concurrent
            ' SCMUpdate calls all complete through OnSCMUpdateOperationCompleted.
            If (Me.SCMUpdateOperationCompleted Is Nothing) Then
                Me.SCMUpdateOperationCompleted = AddressOf Me.OnSCMUpdateOperationCompleted
            End If
            ' The argument array repeats the order of the synchronous SCMUpdate; reordering it
            ' here without matching the attributes of that method would send values under the
            ' wrong element names.
            Me.InvokeAsync("SCMUpdate", New Object() {userId, passCode, appCode, commentText, author, revision, filePath}, Me.SCMUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SCMUpdateCompletedEventArgs receives the full Results array, from which a
                ' handler reads the integer reply that the synchronous form returns directly.
                RaiseEvent SCMUpdateCompleted(Me, New SCMUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeLists_Add", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SCMChangeLists_Add(ByRef AuthenticationData As AuthenticationData, ByRef Description As String) As Integer
            ' Both parameters are ByRef: their current values are sent, and the reply carries back
            ' the values to store in the caller's variables.
            Dim results() As Object = Me.Invoke("SCMChangeLists_Add", New Object() {AuthenticationData, Description})
            ' Reply layout: slot 0 is the integer return value, slot 1 the AuthenticationData and
            ' slot 2 the Description. The caller's variables are overwritten on every successful
            ' call, even when the service sends back the same values.
            AuthenticationData = CType(results(1),AuthenticationData)
            Description = CType(results(2),String)
            ' The return value is read last, after both ByRef parameters have been written back to
            ' the caller.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Description As String)
            ' The asynchronous forms take both values ByVal, so the caller's variables are never
            ' updated; the returned AuthenticationData and Description reach the handler only
            ' through the event args' Results.
            Me.SCMChangeLists_AddAsync(AuthenticationData, Description, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Description As String, ByVal userState As Object)
            If (Me.SCMChangeLists_AddOperationCompleted Is Nothing) Then
                Me.SCMChangeLists_AddOperationCompleted = AddressOf Me.OnSCMChangeLists_AddOperationCompleted
            End If
            ' Sends the same two-element array as the synchronous form, so the reply has the same
            ' three-slot layout when it reaches the completion handler.
            Me.InvokeAsync("SCMChangeLists_Add", New Object() {AuthenticationData, Description}, Me.SCMChangeLists_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeLists_AddOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when no handler is attached, so the new change list's
            ' returned integer is lost in that case.
            If (Not (Me.SCMChangeLists_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SCMChangeLists_AddCompleted(Me, New SCMChangeLists_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeLists_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SCMChangeLists_Delete(ByRef AuthenticationData As AuthenticationData, ByRef ChangeListId As Integer)
            ' This is a Sub, so there is no return value and the ByRef parameters start at slot 0:
            ' results(0) is the AuthenticationData and results(1) the ChangeListId. For example,
            ' after deleting id 42, the caller's ChangeListId holds whatever integer the reply put
            ' in results(1).
            Dim results() As Object = Me.Invoke("SCMChangeLists_Delete", New Object() {AuthenticationData, ChangeListId})
            AuthenticationData = CType(results(0),AuthenticationData)
            ChangeListId = CType(results(1),Integer)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListId As Integer)
            ' Passes Nothing as the user state; because ChangeListId is ByVal in the asynchronous
            ' form, the caller's id is left unchanged.
            Me.SCMChangeLists_DeleteAsync(AuthenticationData, ChangeListId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListId As Integer, ByVal userState As Object)
            If (Me.SCMChangeLists_DeleteOperationCompleted Is Nothing) Then
                Me.SCMChangeLists_DeleteOperationCompleted = AddressOf Me.OnSCMChangeLists_DeleteOperationCompleted
            End If
            ' Failures in the asynchronous delete surface only as Error in
            ' SCMChangeLists_DeleteCompleted, not as exceptions from this call.
            Me.InvokeAsync("SCMChangeLists_Delete", New Object() {AuthenticationData, ChangeListId}, Me.SCMChangeLists_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeLists_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMChangeLists_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A dedicated event args type is used here, even though the method returns
                ' nothing, because the reply still carries the two ByRef values in Results.
                RaiseEvent SCMChangeLists_DeleteCompleted(Me, New SCMChangeLists_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeLists_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SCMChangeLists_Load(ByRef AuthenticationData As AuthenticationData, ByVal ChangeListId As Integer) As SCMChangeList()
            ' ChangeListId is ByVal here, so only AuthenticationData comes back: slot 0 holds the
            ' SCMChangeList array and slot 1 the AuthenticationData. By contrast,
            ' SCMChangeListFile_Load makes both parameters ByRef and reads three slots.
            Dim results() As Object = Me.Invoke("SCMChangeLists_Load", New Object() {AuthenticationData, ChangeListId})
            AuthenticationData = CType(results(1),AuthenticationData)
            ' CType leaves Nothing as Nothing, so if the reply has no array the caller receives
            ' Nothing and must check it before iterating.
            Return CType(results(0),SCMChangeList())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListId As Integer)
            ' Convenience overload with a Nothing user state.
            Me.SCMChangeLists_LoadAsync(AuthenticationData, ChangeListId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListId As Integer, ByVal userState As Object)
            If (Me.SCMChangeLists_LoadOperationCompleted Is Nothing) Then
                Me.SCMChangeLists_LoadOperationCompleted = AddressOf Me.OnSCMChangeLists_LoadOperationCompleted
            End If
            ' Starts the load and returns at once; the AuthenticationData given here is not
            ' updated afterwards, since only the synchronous form writes back ByRef values.
            Me.InvokeAsync("SCMChangeLists_Load", New Object() {AuthenticationData, ChangeListId}, Me.SCMChangeLists_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeLists_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMChangeLists_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array and the returned AuthenticationData both stay inside Results and are
                ' passed to SCMChangeLists_LoadCompletedEventArgs together.
                RaiseEvent SCMChangeLists_LoadCompleted(Me, New SCMChangeLists_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeLists_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SCMChangeLists_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As SCMChangeList()
            ' Paged query: Condition, Sorting, PageSize and PageNumber are sent to the service
            ' unchecked, so their meaning and valid ranges are decided by the server.
            Dim results() As Object = Me.Invoke("SCMChangeLists_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' All parameters are ByVal, so the list in slot 0 is the only value read from the
            ' reply.
            Return CType(results(0),SCMChangeList())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Passes Nothing as the user state, which is convenient for one call at a time, but
            ' overlapping page requests then cannot be told apart in the handler.
            Me.SCMChangeLists_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeLists_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            If (Me.SCMChangeLists_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.SCMChangeLists_LoadByCriteriaOperationCompleted = AddressOf Me.OnSCMChangeLists_LoadByCriteriaOperationCompleted
            End If
            ' Each page request reuses the single completion delegate stored on first use; the
            ' paging arguments go in the same order as in the synchronous form.
            Me.InvokeAsync("SCMChangeLists_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.SCMChangeLists_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeLists_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMChangeLists_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SCMChangeLists_LoadByCriteriaCompleted(Me, New SCMChangeLists_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeListFile_Add", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SCMChangeListFile_Add(ByVal AuthenticationData As AuthenticationData, ByVal Comment As String, ByVal Revision As String, ByVal Author As String, ByVal FilePath As String, ByVal ChangeListID As Integer) As Integer
            ' The argument order here (Comment, Revision, Author, FilePath, then ChangeListID)
            ' differs from SCMUpdate's (commentText, author, revision, filePath), so values must
            ' not be copied positionally from one call to the other.
            Dim results() As Object = Me.Invoke("SCMChangeListFile_Add", New Object() {AuthenticationData, Comment, Revision, Author, FilePath, ChangeListID})
            ' Slot 0 holds the integer reply; since every parameter is ByVal, nothing else is
            ' read.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Comment As String, ByVal Revision As String, ByVal Author As String, ByVal FilePath As String, ByVal ChangeListID As Integer)
            ' Passes Nothing as the user state to the seven-argument overload.
            Me.SCMChangeListFile_AddAsync(AuthenticationData, Comment, Revision, Author, FilePath, ChangeListID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_AddAsync(ByVal AuthenticationData As AuthenticationData, ByVal Comment As String, ByVal Revision As String, ByVal Author As String, ByVal FilePath As String, ByVal ChangeListID As Integer, ByVal userState As Object)
            If (Me.SCMChangeListFile_AddOperationCompleted Is Nothing) Then
                Me.SCMChangeListFile_AddOperationCompleted = AddressOf Me.OnSCMChangeListFile_AddOperationCompleted
            End If
            ' The six values go in the same order as in the synchronous form, and the completion
            ' arrives through SCMChangeListFile_AddCompleted.
            Me.InvokeAsync("SCMChangeListFile_Add", New Object() {AuthenticationData, Comment, Revision, Author, FilePath, ChangeListID}, Me.SCMChangeListFile_AddOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeListFile_AddOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMChangeListFile_AddCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The integer reply stays inside Results for
                ' SCMChangeListFile_AddCompletedEventArgs to carry to the handler.
                RaiseEvent SCMChangeListFile_AddCompleted(Me, New SCMChangeListFile_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeListFile_Delete", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SCMChangeListFile_Delete(ByRef AuthenticationData As AuthenticationData, ByRef ChangeListFileId As Integer)
            ' Like SCMChangeLists_Delete, this is a Sub, so slot 0 is the AuthenticationData and
            ' slot 1 the ChangeListFileId, and both are written back to the caller's variables.
            Dim results() As Object = Me.Invoke("SCMChangeListFile_Delete", New Object() {AuthenticationData, ChangeListFileId})
            AuthenticationData = CType(results(0),AuthenticationData)
            ChangeListFileId = CType(results(1),Integer)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListFileId As Integer)
            ' The asynchronous delete takes the id ByVal, so the caller's variable stays as it
            ' was.
            Me.SCMChangeListFile_DeleteAsync(AuthenticationData, ChangeListFileId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_DeleteAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListFileId As Integer, ByVal userState As Object)
            If (Me.SCMChangeListFile_DeleteOperationCompleted Is Nothing) Then
                Me.SCMChangeListFile_DeleteOperationCompleted = AddressOf Me.OnSCMChangeListFile_DeleteOperationCompleted
            End If
            ' Failures show up only as Error in the completion event, not as exceptions from this
            ' call.
            Me.InvokeAsync("SCMChangeListFile_Delete", New Object() {AuthenticationData, ChangeListFileId}, Me.SCMChangeListFile_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeListFile_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMChangeListFile_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler must be subscribed before the call; otherwise the returned values and
                ' any error are discarded.
                RaiseEvent SCMChangeListFile_DeleteCompleted(Me, New SCMChangeListFile_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeListFile_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SCMChangeListFile_Load(ByRef AuthenticationData As AuthenticationData, ByRef ChangeListFileId As Integer) As SCMChangeListFile()
            ' Both parameters are ByRef, so the reply has three slots: 0 holds the
            ' SCMChangeListFile array, 1 the AuthenticationData and 2 the ChangeListFileId.
            Dim results() As Object = Me.Invoke("SCMChangeListFile_Load", New Object() {AuthenticationData, ChangeListFileId})
            AuthenticationData = CType(results(1),AuthenticationData)
            ChangeListFileId = CType(results(2),Integer)
            ' The array is returned only after both ByRef values have been written back; CType
            ' passes a missing array through as Nothing.
            Return CType(results(0),SCMChangeListFile())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListFileId As Integer)
            ' Convenience overload with a Nothing user state; the caller's ChangeListFileId is not
            ' updated asynchronously.
            Me.SCMChangeListFile_LoadAsync(AuthenticationData, ChangeListFileId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal ChangeListFileId As Integer, ByVal userState As Object)
            If (Me.SCMChangeListFile_LoadOperationCompleted Is Nothing) Then
                Me.SCMChangeListFile_LoadOperationCompleted = AddressOf Me.OnSCMChangeListFile_LoadOperationCompleted
            End If
            ' Starts the file load with the same two-element argument array as the synchronous
            ' form.
            Me.InvokeAsync("SCMChangeListFile_Load", New Object() {AuthenticationData, ChangeListFileId}, Me.SCMChangeListFile_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeListFile_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMChangeListFile_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All three reply values stay in Results and are passed on together to
                ' SCMChangeListFile_LoadCompletedEventArgs.
                RaiseEvent SCMChangeListFile_LoadCompleted(Me, New SCMChangeListFile_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/SCMChangeListFile_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SCMChangeListFile_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As SCMChangeListFile()
            ' Same paged query shape as SCMChangeLists_LoadByCriteria, but it returns file
            ' entries; the filter and sort strings are sent exactly as the caller gives them.
            Dim results() As Object = Me.Invoke("SCMChangeListFile_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Only slot 0 is read, since all parameters are ByVal.
            Return CType(results(0),SCMChangeListFile())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Passes Nothing as the user state.
            Me.SCMChangeListFile_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SCMChangeListFile_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByVal userState As Object)
            If (Me.SCMChangeListFile_LoadByCriteriaOperationCompleted Is Nothing) Then
                Me.SCMChangeListFile_LoadByCriteriaOperationCompleted = AddressOf Me.OnSCMChangeListFile_LoadByCriteriaOperationCompleted
            End If
            ' Uses the file-level delegate created just above, so completions are reported through
            ' SCMChangeListFile_LoadByCriteriaCompleted and not the change-list event.
            Me.InvokeAsync("SCMChangeListFile_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber}, Me.SCMChangeListFile_LoadByCriteriaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSCMChangeListFile_LoadByCriteriaOperationCompleted(ByVal arg As Object)
            If (Not (Me.SCMChangeListFile_LoadByCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState unchanged into
                ' SCMChangeListFile_LoadByCriteriaCompletedEventArgs.
                RaiseEvent SCMChangeListFile_LoadByCriteriaCompleted(Me, New SCMChangeListFile_LoadByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/TestCases_Load", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestCases_Load(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer) As TestCase
            ' Returns a single TestCase rather than an array; TestCaseId is ByVal, so nothing is
            ' written back to the caller.
            Dim results() As Object = Me.Invoke("TestCases_Load", New Object() {AuthenticationData, TestCaseId})
            ' If the reply holds no test case, the caller receives Nothing.
            Return CType(results(0),TestCase)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestCases_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer)
            ' Passes Nothing as the user state.
            Me.TestCases_LoadAsync(AuthenticationData, TestCaseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestCases_LoadAsync(ByVal AuthenticationData As AuthenticationData, ByVal TestCaseId As Integer, ByVal userState As Object)
            If (Me.TestCases_LoadOperationCompleted Is Nothing) Then
                Me.TestCases_LoadOperationCompleted = AddressOf Me.OnTestCases_LoadOperationCompleted
            End If
            ' The test case arrives later, inside the completion event's Results, and not as a
            ' return value.
            Me.InvokeAsync("TestCases_Load", New Object() {AuthenticationData, TestCaseId}, Me.TestCases_LoadOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestCases_LoadOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestCases_LoadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No handler means the loaded test case is discarded.
                RaiseEvent TestCases_LoadCompleted(Me, New TestCases_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alvora.com/TestCases_LoadByCriteria", RequestNamespace:="http://www.alvora.com/", ResponseNamespace:="http://www.alvora.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestCases_LoadByCriteria(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer) As TestCase()
            ' Paged test-case query using the same four-argument Condition, Sorting, PageSize,
            ' PageNumber shape as the other LoadByCriteria operations.
            Dim results() As Object = Me.Invoke("TestCases_LoadByCriteria", New Object() {AuthenticationData, Condition, Sorting, PageSize, PageNumber})
            ' Slot 0 holds the TestCase array; a missing array comes back as Nothing.
            Return CType(results(0),TestCase())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestCases_LoadByCriteriaAsync(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As Integer, ByVal PageNumber As Integer)
            ' Passes Nothing as the user state to the six-argument overload.
            Me.TestCases_LoadByCriteriaAsync(AuthenticationData, Condition, Sorting, PageSize, PageNumber, Nothing)
        End Sub
        
    End Class
    
End Namespace
