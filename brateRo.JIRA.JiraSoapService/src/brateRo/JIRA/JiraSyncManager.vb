' Connects a generic synchronization engine to JIRA's SOAP web service. Issues are read with paged
' JQL searches into JiraSyncObject instances, and sync objects become RemoteIssue values for
' creation, field updates and workflow-driven status changes. The constructor reads settings, sets
' the proxy URL, then calls GetServerTime, which logs in and captures the server's UTC offset;
' that offset shifts date fields in both directions, and later SOAP calls reuse the session token
' from this login. Parallel conversion tasks read the cached reflection data and the field type
' map under one lock. Comment deletion uses the REST API instead of SOAP.
Imports brateRo.JIRA.JiraSoapService
Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Globalization
Imports System.Reflection
Imports brateRo.Common.Utils
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Data
Imports System.Text.RegularExpressions
Imports brateRo.JIRA.JiraSoapService.My.Resources
Namespace Global.brateRo.JIRA
''' <summary>
''' JiraSyncManager implements the ISyncManager interface for processing JIRA data.
''' </summary>
Public Class JiraSyncManager
    Implements ISyncManager

    ''' <summary>
    ''' Session token returned by the SOAP login and passed as the first argument of every SOAP
    ''' call; only Login assigns it.
    ''' </summary>
    Private m_strJiraToken As String
    'JiraSoapServiceService
    Private ReadOnly m_objJiraService As JiraSoapServiceService
    'Connection settings
    Private ReadOnly m_objSettingsManager As ISettingsManager
    ''' <summary>
    ''' Receives the failures that are logged instead of thrown, plus the load summary of
    ''' GetItemsFromDate.
    ''' </summary>
    Private ReadOnly m_objLogManager As ILogManager
    ''' <summary>
    ''' Credentials used for the SOAP login and, joined together, for the Basic authorization header
    ''' of the REST call in DeleteNote.
    ''' </summary>
    Private ReadOnly m_strJiraLogin As String
    Private ReadOnly m_strJiraPassword As String

    ''' <summary>
    ''' Project key: written into each new RemoteIssue, used to look up the project's issue types,
    ''' and quoted as the project condition of every JQL query built here.
    ''' </summary>
    Private ReadOnly m_strProjectPKey As String
    ''' <summary>
    ''' Optional JQL condition from the settings; when not blank it is appended with the AND
    ''' resource to the query in GetItemsFromDate.
    ''' </summary>
    Private ReadOnly m_strWhereClause As String
    ''' <summary>
    ''' Name of the field that marks the last change; the constructor defaults it to "UPDATED". It
    ''' drives the date filter in GetItemsFromDate and is always parsed as DateTime in
    ''' ConvertFromRemoteIssue.
    ''' </summary>
    Private ReadOnly m_strDateUpdatedFieldName As String
    ''' <summary>
    ''' Set by Login and cleared by Logout, so repeated Login calls reuse the existing token instead
    ''' of logging in again.
    ''' </summary>
    Private m_blnIsLogin As Boolean = False
    ''' <summary>JIRA server's time zone offset</summary>
    Private ReadOnly m_tspTimeZoneOffset As TimeSpan
    ''' <summary>
    ''' Issue type name from the settings: resolved to an issue type id for new issues, quoted in
    ''' the JQL type condition and passed to every JiraSyncObject created here.
    ''' </summary>
    Private ReadOnly m_strEntityName As String
    'for mapping fields name with it's type
    Private ReadOnly m_dicFieldsNameAndType As Dictionary(Of String, String)

    ''' <summary>
    ''' Culture used while casting values into RemoteIssue properties and while parsing free-form
    ''' date strings coming from JIRA.
    ''' </summary>
    Private ReadOnly m_strCultureInfoName As String

    ''' <summary>
    ''' Directed graph of the workflow: each entry is one arc with StartStatusId, EndStatusId, ArcId
    ''' and ArcName, searched by GetActionArrayFromWorkflow.
    ''' </summary>
    Private ReadOnly m_arrJiraWorkflowNodes() As JiraWorkflowNodes

    ''' <summary>
    ''' Guards the lazy caches below and the reads of the field type map in ConvertFromRemoteIssue,
    ''' which GetItemsFromDate runs on many tasks at once.
    ''' </summary>
    Private m_objLock As New Object
    ''' <summary>
    ''' Caches for RemoteIssue's type and its public properties, filled on first use under
    ''' m_objLock.
    ''' </summary>
    Private m_jiraRemoteIssueType As Type
    Private m_jiraRemoteIssueProperties() As System.Reflection.PropertyInfo
    ''' <summary>
    ''' All custom fields
    ''' </summary>
    ''' <remarks></remarks>
    Private m_objCustomFields() As RemoteField
    ''' <summary>
    ''' Cache for JiraCommentProperties, filled on first use without taking the lock.
    ''' </summary>
    Private m_jiraCommentProperties() As System.Reflection.PropertyInfo

    ''' <summary>
    ''' Get a login into JIRA's web service.
    ''' </summary>
    ''' <returns>True if login was successful</returns>
    ''' <remarks></remarks>
    Private Function Login() As Boolean
        ' Returns True or throws: every exception is rethrown with a connection or login message,
        ' so a failed login never leaves the method with False. WebException is caught first so
        ' network failures surface as ConnectionException.
        Try
            ' Only the first call contacts the server; later calls return the cached session until
            ' Logout clears the flag.
            If Not m_blnIsLogin Then
                m_strJiraToken = m_objJiraService.login(m_strJiraLogin, m_strJiraPassword)
                m_blnIsLogin = True
            End If
        Catch webEx As WebException
            Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
        Catch ex As Exception
            Throw New Exception(String.Format("Failed to log in to JIRA's web service.{0}", ex.Message))
        End Try
        Return m_blnIsLogin
    End Function
    ''' <summary>
    ''' Release all resources used by the current connection with JIRA's web service.
    ''' </summary>
    ''' <returns>True if logout is successful</returns>
    ''' <remarks></remarks>
    Private Function Logout() As Boolean
        Try
            ' Logs out only when a session exists; the flag is cleared after the server call, so
            ' if that call throws the instance still counts as logged in.
            If m_blnIsLogin Then
                m_objJiraService.logout(m_strJiraToken)
                m_blnIsLogin = False
            End If
        Catch webEx As WebException
            Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
        Catch ex As Exception
            Throw New Exception(String.Format("Failed to log out from JIRA's web service.{0}", ex.Message))
        End Try
        ' True when no session remains.
        Return Not m_blnIsLogin
    End Function
    ''' <summary>
    ''' Adds a new item to JIRA.
    ''' </summary>
    ''' <param name="item">Adds a new item to JIRA.</param>
    ''' <returns>The new ID of the added object</returns>
    ''' <remarks></remarks>
    Public Function AddItem(ByVal item As ISyncObject) As String Implements ISyncManager.AddItem
        Dim newItemId As String
        Dim remoteItem As RemoteIssue
        ' ConvertToRemoteIssue already makes SOAP calls with m_strJiraToken, so it runs on the
        ' session opened earlier, for example by the constructor through GetServerTime.
        Try
            remoteItem = ConvertToRemoteIssue(item)
        Catch ex As Exception
            Throw New Exception(String.Format("Failed to convert internal data to JIRA item data.{0}", ex.Message))
        End Try
        If Login() Then
            Try
                ' createIssue returns the stored issue, and its server-assigned id becomes the
                ' result.
                remoteItem = m_objJiraService.createIssue(m_strJiraToken, remoteItem)
                newItemId = remoteItem.id.ToString()
            Catch webEx As WebException
                Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
            Catch ex As Exception
                Throw New Exception(String.Format("Failed to create an item in JIRA.{0}", ex.Message))
            End Try

        Else
            Return Nothing
        End If

        Return newItemId
    End Function
    ''' <summary>
    ''' Delete the object by ID
    ''' </summary>
    ''' <param name="itemId">Item id</param>
    ''' <remarks></remarks>
    Public Sub DeleteItem(ByVal itemId As String) Implements ISyncManager.DeleteItem
        If Login() Then
            Try
                Dim remoteItem As RemoteIssue
                ' deleteIssue takes an issue key rather than an id, so the issue is fetched by id
                ' first to read its key; an unknown id fails here and is rethrown with the delete
                ' message.
                remoteItem = m_objJiraService.getIssueById(m_strJiraToken, itemId)
                m_objJiraService.deleteIssue(m_strJiraToken, remoteItem.key)

            Catch webEx As WebException
                Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
            Catch ex As Exception
                Throw New Exception(String.Format("Failed to delete an item from JIRA via JIRA's web service.{0}", ex.Message))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Update the existing item.
    ''' </summary>
    ''' <param name="syncObject">ISyncObject that contains updated data</param>
    ''' <remarks>This object must contain the PKey field</remarks>
    Public Sub UpdateItem(ByVal syncObject As ISyncObject, ByVal idItem As String, Optional ByVal isUpdateOriginalId As Boolean = False) Implements ISyncManager.UpdateItem
        If Login() Then
            ' One RemoteFieldValue per key of the sync object, each holding that field's single
            ' value; every key is sent, including the key and status fields.
            Dim fields() As RemoteFieldValue = (From key As String In syncObject.GetKeys()
                                                Let field = New RemoteFieldValue() With {.id = key, .values = {syncObject.GetFieldValue(key)}}
                                                Select field).ToArray()

            ' The issue is addressed by its JIRA key, read from the "key" field, not by idItem.
            Dim strKey As String = syncObject.GetFieldValue("key")
            Try
                ' Read before updateIssue so the status compared below is the one the issue had
                ' before this call.
                Dim remoteItem As RemoteIssue = m_objJiraService.getIssue(m_strJiraToken, strKey)
                'Update all fields except status
                m_objJiraService.updateIssue(m_strJiraToken, strKey, fields)
                Dim currentStatus As String = remoteItem.status.ToString()
                Dim newStatus As Integer = syncObject.GetFieldValue("status")

                If currentStatus <> newStatus Then
                    'Get action chain from workflow scheme
                    Dim needResolution As Boolean = False
                    ' Returns the workflow action ids leading from the current to the new status,
                    ' in order. When the target cannot be reached the array is empty, so the
                    ' status stays unchanged.
                    Dim workflowActions As String() = GetActionArrayFromWorkflow(currentStatus, newStatus, needResolution)
                    'Process workflow actions
                    For Each action As String In workflowActions
                        Dim fieldValue() As RemoteFieldValue
                        ' needResolution covers the whole path, so when any arc on it closes or
                        ' resolves the issue, the resolution value is sent with every action.
                        If needResolution Then
                            fieldValue = {New RemoteFieldValue With {.id = "resolution", .values = {syncObject.GetFieldValue("resolution")}}}
                        Else
                            fieldValue = {}
                        End If

                        ' Each action moves the issue one arc along the path, so the order
                        ' returned by GetActionArrayFromWorkflow must be kept.
                        m_objJiraService.progressWorkflowAction(m_strJiraToken, strKey, action, fieldValue)
                    Next
                End If

            Catch webEx As WebException
                Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
            Catch ex As Exception
                ' Non-network failures are only logged under "Update". The caller sees no error,
                ' and fields may already be changed while the status is not.
                m_objLogManager.WriteMessageToLog(ex.Message, "Update", "Failure")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Breadth-first search over the workflow arcs from existingStatus, then a walk back from
    ''' newStatus along arcs whose start is one level closer, which yields a shortest chain of
    ''' actions. Example: arcs a1 "1"→"3" and a2 "3"→"5"; from "1" to "5" the levels are 1:0, 3:1,
    ''' 5:2. The walk back picks a2 then a1, and the reversed result is {a1, a2}. needResolution is
    ''' set when an arc on the chain is named close issue or resolve issue.
    ''' </summary>
    Private Function GetActionArrayFromWorkflow(ByVal existingStatus As String, ByVal newStatus As Integer, ByRef needResolution As Boolean) As String()
        '1. Create a list of statuses with "is visited" state.
        Dim visitedStatuses As Dictionary(Of String, Integer)
        ' Every status that ends some arc starts at level -1, meaning not yet visited; Distinct is
        ' needed because a status can end several arcs and ToDictionary rejects duplicate keys.
        visitedStatuses = (From node In m_arrJiraWorkflowNodes
                           Select node.EndStatusId).
                          Distinct().
                          ToDictionary(Of String, String, Integer)(keySelector:=Function(s) s, elementSelector:=Function(s) -1)

        'If start status is not in the dictionary - add it
        If (Not visitedStatuses.Any(Function(item) item.Key = existingStatus)) Then _
            visitedStatuses.Add(existingStatus, -1)

        'Get a connection chain in workflow scheme.
        Dim currentEdgeStartNodes As List(Of String) = New List(Of String)(New String() {existingStatus})
        Dim nextEdgeStartNodes As New List(Of String)
        Dim edgeNumber As Integer = 0
        ' Level 0 marks the start status as visited, so no arc leads back to it.
        visitedStatuses(existingStatus) = 0
        While currentEdgeStartNodes.Any()
            For Each edge As String In currentEdgeStartNodes
                'For each workflow arc in the edge that connect the start status with any other status that is not visited
                For Each s As String In (From arc In m_arrJiraWorkflowNodes
                                         Where arc.StartStatusId = edge).Select(Function(arc) arc.EndStatusId).
                                                                         Where(Function(s1) visitedStatuses(s1) = -1)
                    ' A newly reached status gets one more than the level being expanded. Where is
                    ' evaluated lazily, so a status reached twice in the same level is taken only
                    ' once.
                    visitedStatuses(s) = edgeNumber + 1
                    nextEdgeStartNodes.Add(s)
                Next
            Next
            'If the next status is empty - there is no way to get to last status from the first status.
            If (Not nextEdgeStartNodes.Any()) Then Return New String() {}
            'if next status is JIRA workflow is the last - break.
            If (nextEdgeStartNodes.Any(Function(s) s = newStatus)) Then Exit While
            ' Reached only when the new level is not empty and lacks the target. When no status
            ' was reached the method has already returned an empty chain, and stopping at the
            ' first level that holds the target keeps the chain shortest.
            currentEdgeStartNodes = nextEdgeStartNodes
            nextEdgeStartNodes = New List(Of String)
            edgeNumber = edgeNumber + 1
        End While

        Dim actions As New List(Of String)
        Dim currentStatus As String = newStatus
        ' Reset here so a value passed in by reference does not leak into the result.
        needResolution = False
        ' Each step picks the first arc ending at the current status whose start sits exactly one
        ' level lower, so the walk stays on the search tree and ends at existingStatus.
        While currentStatus <> existingStatus
            Dim node As JiraWorkflowNodes = (From arcFromJira In m_arrJiraWorkflowNodes
                                             Where arcFromJira.EndStatusId = currentStatus _
                                                   AndAlso visitedStatuses.ContainsKey(arcFromJira.StartStatusId) _
                                                   AndAlso visitedStatuses(arcFromJira.StartStatusId) = visitedStatuses(currentStatus) - 1).First
            actions.Add(node.ArcId)
            Dim arcName = node.ArcName
            currentStatus = node.StartStatusId
            ' Arc names are compared case-insensitively; one matching arc anywhere on the chain is
            ' enough.
            If (arcName.ToLower() = "close issue") Or (arcName.ToLower() = "resolve issue") Then
                needResolution = True
            End If

        End While
        ' Arcs were collected from the target back to the start, so reversing gives the order in
        ' which they must be executed.
        actions.Reverse()
        Return actions.ToArray()
    End Function


    Private Sub SetRemoteIssuePropertyValue(remoteIssue As RemoteIssue,
                                    propertyName As String,
                                    propertyValue As Object)
        ' Case-insensitive lookup of a public instance property, so a sync field name that differs
        ' only in case still reaches the RemoteIssue property. When nothing matches, GetProperty
        ' gives Nothing and SetValue throws, which is why callers test for the property first.
        Dim bf As System.Reflection.BindingFlags = System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance
        Dim jiraProperty As System.Reflection.PropertyInfo = GetType(RemoteIssue).GetProperty(propertyName, bf)
        jiraProperty.SetValue(remoteIssue, propertyValue, Nothing)
    End Sub

    ''' <summary>
    ''' Convert ISyncObject to JIRA remote issue.
    ''' </summary>
    ''' <param name="jiraObject"></param>
    ''' <returns>RemoteIssue object</returns>
    ''' <remarks></remarks>
    Private Function ConvertToRemoteIssue(ByVal jiraObject As ISyncObject) As RemoteIssue
        Dim strExceptionMessage As String = String.Empty

        Dim strLogOperation As String = String.Empty
        Dim fieldValue As Object = Nothing
        Dim currentName As String = String.Empty
        ' The current culture is remembered so it can be restored after each temporary switch to
        ' the configured culture during casting.
        Dim strCulture As String = My.Application.Culture.Name
        'Fields
        Dim itemCustomFields() As RemoteField = m_objJiraService.getCustomFields(m_strJiraToken)
        'Issue types
        Dim itemIssueTypes() As RemoteIssueType = m_objJiraService.getIssueTypesForProject(m_strJiraToken,
                                                                m_objJiraService.getProjectByKey(m_strJiraToken, m_strProjectPKey).id)
        'Priorities
        Dim itemPriorities() As RemotePriority = m_objJiraService.getPriorities(m_strJiraToken)
        'The custom value on the form
        Dim remoteIssue As New RemoteIssue
        Dim remoteIssueCustomFieldList As New List(Of RemoteCustomFieldValue)
        ' project carries the key, not the project id.
        remoteIssue.project = m_strProjectPKey
        ' Assignee and priority are only collected inside the loop and applied after it, where
        ' defaults and checks are added. Both stay String.Empty when the sync object lacks the
        ' field.
        Dim assignTo As Object = String.Empty
        Dim currentSugarPriorityId As Object = String.Empty
        For Each fieldName As String In jiraObject.GetKeys()
            Try
                currentName = fieldName
                fieldValue = jiraObject.GetFieldValue(currentName)
                ' Fields listed in the type map are first normalized from their internal form. A
                ' parse failure is rethrown with the field, value and type, then logged by the
                ' outer handler.
                If m_dicFieldsNameAndType.ContainsKey(currentName) Then

                    Try
                        fieldValue = ParseFieldValueByTypeFromSyncObject(currentName, fieldValue, m_dicFieldsNameAndType(currentName))

                    Catch ex As Exception
                        strLogOperation = "Parse"
                        strExceptionMessage = String.Format("Filed to convert the value of the {0} field ({1}) to the {2} type (converting JIRA item data to the internal format). {3}",
                                                            currentName,
                                                            fieldValue.ToString.ToString(New CultureInfo(Resources.enUS)),
                                                            m_dicFieldsNameAndType(currentName).ToString.ToString(New CultureInfo(Resources.enUS)), ex.Message)
                        Throw New Exception(strExceptionMessage)
                    End Try
                End If

                ' Priority and assignee are deferred; the issue status field is written into
                ' RemoteIssue's status property when that property exists.
                Select Case currentName
                    Case (My.Resources.JiraPriorityFieldName)
                        currentSugarPriorityId = fieldValue
                    Case (My.Resources.JiraAssigneeFieldName)
                        assignTo = fieldValue
                    Case (My.Resources.JiraIssueStatusFieldName)
                        If GetType(RemoteIssue).GetProperty(My.Resources.JiraStatusFieldName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing Then
                            SetRemoteIssuePropertyValue(remoteIssue, My.Resources.JiraStatusFieldName, fieldValue)
                        End If
                    Case Else
                        ' A field naming a RemoteIssue property is cast to that property's type;
                        ' any other field is tried as a custom field.
                        If GetType(RemoteIssue).GetProperty(currentName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing Then
                            If fieldValue IsNot Nothing Then
                                Dim itemType As System.Type = GetType(RemoteIssue).GetProperty(currentName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance).PropertyType
                                ' Generic property types such as Nullable(Of DateTime) are reduced
                                ' to their single type argument before the cast.
                                If itemType.GetGenericArguments().Count > 0 Then
                                    itemType = itemType.GetGenericArguments().Single
                                End If

                                Try
                                    ' The configured culture is active only for the cast; Finally
                                    ' restores the original one even when the cast throws.
                                    My.Application.ChangeCulture(m_strCultureInfoName)
                                    ' The shared generic method named by the MakeCast resource is
                                    ' closed over the property type and invoked with no target
                                    ' instance.
                                    Dim miConst = Me.GetType().GetMethod(My.Resources.MakeCast)
                                    Dim miConstRef = miConst.MakeGenericMethod(New System.Type() {itemType})
                                    Try
                                        ' Component and version properties are never filled from
                                        ' sync data; they are set to Nothing.
                                        If itemType.Name.ToLower() = My.Resources.JiraRemoteComponent.ToLower() _
                                            Or itemType.Name.ToLower() = My.Resources.JiraRemoteComponentArray.ToLower() _
                                            Or itemType.Name.ToLower() = My.Resources.JiraRemoteVersion.ToLower() _
                                            Or itemType.Name.ToLower() = My.Resources.JiraRemoteVersionArray.ToLower() Then

                                            fieldValue = Nothing
                                        Else
                                            fieldValue = miConstRef.Invoke(Nothing, New Object() {fieldValue})
                                        End If
                                    Catch ex As Exception
                                        strLogOperation = "Cast"
                                        strExceptionMessage = String.Format("Cannot convert the value of the {0} field ({1}) to the {2} type. {3}",
                                                                            currentName,
                                                                            fieldValue.ToString.ToString(New CultureInfo(Resources.enUS)),
                                                                            itemType.ToString.ToString(New CultureInfo(Resources.enUS)), ex.Message)
                                        Throw New Exception(strExceptionMessage)
                                    End Try
                                Finally
                                    My.Application.ChangeCulture(strCulture)
                                End Try

                            End If
                            ' Also runs when the value is Nothing, so an empty sync field clears
                            ' the property.
                            SetRemoteIssuePropertyValue(remoteIssue, currentName, fieldValue)
                        Else
                            'If current field is custom field
                            If itemCustomFields.Where(Function(p) p.id.ToLower() = currentName).Count > 0 Then
                                Dim customFieldId As String = itemCustomFields.Where(Function(p) p.id.ToLower() = currentName).First().id
                                'Create the custom field value.
                                Dim remoteIssueCustomFieldValue As New RemoteCustomFieldValue()
                                remoteIssueCustomFieldValue.customfieldId = customFieldId

                                ' Each custom field carries a single string value.
                                remoteIssueCustomFieldValue.values = {CStr(fieldValue)}
                                'Add the custom field value to the list.
                                remoteIssueCustomFieldList.Add(remoteIssueCustomFieldValue)
                            End If
                        End If
                End Select

            Catch ex As Exception
                ' A failure on one field is logged and the loop moves on, so the issue is still
                ' built from the remaining fields.
                m_objLogManager.WriteMessageToLog(ex.Message, strLogOperation, "Failure")
                ' The property is reset so a half-converted value is not sent. Custom fields need
                ' no reset because they are only added to the list after success.
                If currentName <> String.Empty AndAlso GetType(RemoteIssue).GetProperty(currentName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing Then
                    SetRemoteIssuePropertyValue(remoteIssue, currentName, Nothing)
                End If
            End Try
        Next

        'project type
        If GetType(RemoteIssue).GetProperty(My.Resources.JiraTypeFieldName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing Then
            ' The issue type comes from the configured entity name, not from the sync object, and
            ' is resolved to its id by exact name match. A missing type fails the whole
            ' conversion, because this code is outside the per-field handler.
            fieldValue = m_strEntityName
            If itemIssueTypes.Where(Function(p) p.name = fieldValue).Count > 0 Then
                fieldValue = itemIssueTypes.Where(Function(p) p.name = fieldValue).First().id
                SetRemoteIssuePropertyValue(remoteIssue, My.Resources.JiraTypeFieldName, fieldValue)
            Else
                Throw New Exception("Unable to find JIRA's issue type that is specified by the profile settings.")
            End If
        End If
        'Assigned user
        If GetType(RemoteIssue).GetProperty(My.Resources.JiraAssigneeFieldName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing Then
            ' A Nothing assignee, or one for which getUser returns Nothing, is replaced by the
            ' default assignee resource. With no assignee field, assignTo is still String.Empty
            ' and goes through the getUser check.
            If assignTo Is Nothing Then
                assignTo = My.Resources.JiraAssigneeDefaultValue
            Else
                If m_objJiraService.getUser(m_strJiraToken, assignTo) Is Nothing Then
                    assignTo = My.Resources.JiraAssigneeDefaultValue
                End If
            End If
            SetRemoteIssuePropertyValue(remoteIssue, My.Resources.JiraAssigneeFieldName, assignTo)
        End If
        'Priority
        If GetType(RemoteIssue).GetProperty(My.Resources.JiraPriorityFieldName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing Then
            ' Len gives 0 for both Nothing and an empty string, so a missing or empty priority
            ' falls back to the first priority returned by the server.
            If Len(currentSugarPriorityId) = 0 Then
                currentSugarPriorityId = itemPriorities(0).id
            End If
            SetRemoteIssuePropertyValue(remoteIssue, My.Resources.JiraPriorityFieldName, currentSugarPriorityId)
        End If
        'convert custom field value list to array
        remoteIssue.customFieldValues = remoteIssueCustomFieldList.ToArray()
        Return remoteIssue
    End Function
    ''' <summary>
    ''' Converts the value of the specified JIRA field to an internal type.
    ''' </summary>
    ''' <param name="jiraFieldName">Field name</param>
    ''' <param name="jiraFieldValue">Field value</param>
    ''' <param name="jiraFieldType">Field type</param>
    ''' <returns>Converted value of the field</returns>
    ''' <remarks></remarks>
    Private Function ParseFieldValueByTypeFromSyncObject(ByVal jiraFieldName As String, ByVal jiraFieldValue As String, ByVal jiraFieldType As String) As Object
        Dim localFieldValue As Object = Nothing
        ' The source culture is en-US with the configured culture's abbreviated month names, so
        ' dates formatted below use en-US patterns with local month abbreviations.
        Dim sourceCulture As New CultureInfo(Resources.enUS)
        Dim destinationCulture As New CultureInfo(m_strCultureInfoName)
        sourceCulture.DateTimeFormat.AbbreviatedMonthNames = destinationCulture.DateTimeFormat.AbbreviatedMonthNames
        ' Nothing stays Nothing for every field type.
        If jiraFieldValue Is Nothing Then
            localFieldValue = Nothing
            Return localFieldValue
        End If
        Select Case jiraFieldType
            Case "RichText"
                ' Blank rich text becomes Nothing; other text has its tags stripped by
                ' RemoveHtmlTags.
                If Len(jiraFieldValue.Trim()) = 0 Then
                    localFieldValue = Nothing
                Else
                    localFieldValue = RemoveHtmlTags(jiraFieldValue)
                End If


            Case "String"
                If Len(jiraFieldValue.Trim()) = 0 Then
                    localFieldValue = Nothing
                Else
                    localFieldValue = jiraFieldValue
                End If
            Case "DateTime"
                ' Internal date strings must match InnerDateTimeFormat exactly in en-US. Anything
                ' else throws, and ConvertToRemoteIssue then logs the field and leaves it empty.
                Dim tempDateTime As DateTime = DateTime.ParseExact(jiraFieldValue,
                                                                   Resources.InnerDateTimeFormat,
                                                                   New CultureInfo(Resources.enUS),
                                                                   DateTimeStyles.None)
                ' Due date, created and updated stay DateTime and are shifted back by the server
                ' offset: with +02:00, 10:00 becomes 08:00. Other date fields become strings in
                ' JiraDateTimeFormat.
                If jiraFieldName.ToLower() = Resources.JiraDueDate.ToLower() _
                    Or jiraFieldName.ToLower() = Resources.JiraCeated.ToLower() _
                    Or jiraFieldName.ToLower() = Resources.JiraUpdated.ToLower() Then
                    localFieldValue = tempDateTime.Add(-m_tspTimeZoneOffset)
                Else
                    localFieldValue = tempDateTime.ToString(Resources.JiraDateTimeFormat, sourceCulture)
                End If

            Case "Numeric"
                ' Numbers are parsed and written back with en-US rules, so "1.50" comes out as
                ' "1.5"; a blank value throws here.
                Dim tempDouble As Double = Double.Parse(jiraFieldValue,
                                                        Globalization.NumberStyles.Float,
                                                        New CultureInfo(Resources.enUS))
                localFieldValue = tempDouble.ToString(New CultureInfo(Resources.enUS))
            Case "Lookup"
                If Len(jiraFieldValue.Trim()) = 0 Then
                    localFieldValue = Nothing
                Else
                    localFieldValue = jiraFieldValue
                End If
            Case Else
                ' Unknown type names pass the value through unchanged.
                localFieldValue = jiraFieldValue
        End Select

        Return localFieldValue
    End Function
    ''' <summary>
    ''' Converts the value of the specified internal field to a JIRA type.
    ''' </summary>
    ''' <param name="jiraFieldName">Field name</param>
    ''' <param name="jiraFieldValue">Field value</param>
    ''' <param name="jiraFieldType">Field type</param>
    ''' <returns>Converted value of the field</returns>
    ''' <remarks></remarks>
    Private Function ParseFieldValueByTypeToSyncObject(ByVal jiraFieldName As String, ByVal jiraFieldValue As Object, ByVal jiraFieldType As String) As String
        Dim localFieldValue As String = Nothing
        ' Opposite direction of ParseFieldValueByTypeFromSyncObject. Any failure is logged under
        ' "Parse" and Nothing is returned, so one bad field does not stop ConvertFromRemoteIssue.
        Try
            If jiraFieldValue Is Nothing Then
                localFieldValue = Nothing
                Return localFieldValue
            End If
            Select Case jiraFieldType
                Case "RichText",
                    "String"
                    ' Rich text keeps its tags in this direction; blank text of either type
                    ' becomes Nothing.
                    If Len(jiraFieldValue.ToString.Trim()) = 0 Then
                        localFieldValue = Nothing
                    Else
                        localFieldValue = jiraFieldValue
                    End If
                Case "DateTime"
                    Dim tempDateTime As DateTime
                    If jiraFieldName.ToLower() = Resources.JiraDueDate.ToLower() _
                        Or jiraFieldName.ToLower() = Resources.JiraCeated.ToLower() _
                        Or jiraFieldName.ToLower() = Resources.JiraUpdated.ToLower() Then
                        ' The three fixed date fields get the server offset added back, the
                        ' inverse of the shift made when writing to JIRA: 08:00 with +02:00
                        ' becomes 10:00.
                        tempDateTime = CDate(jiraFieldValue)
                        tempDateTime = tempDateTime.Add(m_tspTimeZoneOffset)
                    Else
                        ' Other date fields accept a DateTime as is, treat a blank string as no
                        ' date, and parse any other string with the configured culture.
                        If jiraFieldValue.GetType() Is GetType(DateTime) Then
                            tempDateTime = CDate(jiraFieldValue)
                        Else
                            If Len(jiraFieldValue.ToString.Trim()) = 0 Then
                                tempDateTime = DateTime.MinValue
                            Else
                                tempDateTime = DateTime.Parse(jiraFieldValue, New CultureInfo(m_strCultureInfoName))
                            End If
                        End If
                    End If

                    ' DateTime.MinValue stands for no date, so it yields Nothing.
                    If tempDateTime = DateTime.MinValue Then
                        localFieldValue = Nothing
                    Else
                        ' Written in InnerDateTimeFormat with en-US, the exact format
                        ' ParseFieldValueByTypeFromSyncObject parses, so dates survive a round
                        ' trip.
                        localFieldValue = tempDateTime.ToString(Resources.InnerDateTimeFormat, New CultureInfo(Resources.enUS))
                    End If
                Case "Numeric"
                    ' Unlike the other direction, a blank number becomes Nothing instead of
                    ' throwing.
                    If Len(jiraFieldValue.ToString.Trim()) = 0 Then
                        localFieldValue = Nothing
                    Else
                        Dim tempDouble As Double = Double.Parse(jiraFieldValue,
                                                            Globalization.NumberStyles.Float,
                                                            New CultureInfo(Resources.enUS))
                        localFieldValue = tempDouble.ToString(New CultureInfo(Resources.enUS))
                    End If
                Case "Lookup"
                    If Len(jiraFieldValue.ToString.Trim()) = 0 Then
                        localFieldValue = Nothing
                    Else
                        localFieldValue = jiraFieldValue
                    End If
                Case Else
                    localFieldValue = jiraFieldValue
            End Select
            Return localFieldValue
        Catch ex As Exception
            ' The value is not Nothing here, because Nothing returned before the Select; its text
            ' uses the configured culture.
            Dim strErrorMessage As String = String.Format("Filed to convert the value of the {0} field ({1}) to the {2} type (converting JIRA item data to the internal format). {3}",
                                                jiraFieldName, jiraFieldValue.ToString.ToString(New CultureInfo(m_strCultureInfoName)),
                                                jiraFieldType, ex.Message)
            m_objLogManager.WriteMessageToLog(strErrorMessage, "Parse", "Failure")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Gets the JIRA remote issue type.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property JiraRemoteIssueType() As Type
        Get
            ' Filled once under the lock, because parallel conversion tasks read it.
            SyncLock m_objLock
                If m_jiraRemoteIssueType Is Nothing Then
                    m_jiraRemoteIssueType = GetType(RemoteIssue)
                End If
                Return m_jiraRemoteIssueType
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Gets the list of JIRA remote issue properties.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property JiraRemoteIssueProperties() As System.Reflection.PropertyInfo()
        Get
            ' SyncLock is re-entrant for the thread that holds it, so calling JiraRemoteIssueType
            ' inside this block does not deadlock.
            SyncLock m_objLock
                If m_jiraRemoteIssueProperties Is Nothing Then
                    m_jiraRemoteIssueProperties = JiraRemoteIssueType.GetProperties()
                End If
                Return m_jiraRemoteIssueProperties
            End SyncLock
        End Get

    End Property

    ''' <summary>
    ''' Gets the list of JIRA custom fields, loaded by web service
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property JiraCustomFields() As RemoteField()
        Get
            SyncLock m_objLock
                ' AndAlso keeps Login from running once the list is cached, so the server is asked
                ' once per instance; a Login failure propagates to the caller, and SyncLock still
                ' releases the lock.
                If m_objCustomFields Is Nothing AndAlso Login() Then
                    m_objCustomFields = m_objJiraService.getCustomFields(m_strJiraToken)
                End If
                Return m_objCustomFields

            End SyncLock
        End Get

    End Property
    ''' <summary>
    ''' Converts from RemoteIssue to ISyncObject.
    ''' </summary>
    ''' <param name="externalObject"></param>
    ''' <returns>External object (converted)</returns>
    ''' <remarks></remarks>
    Private Function ConvertFromRemoteIssue(ByVal externalObject As RemoteIssue) As ISyncObject
        ' Runs on thread-pool tasks started by GetItemsFromDate as well as directly from GetItem;
        ' Nothing in gives Nothing out.
        If externalObject Is Nothing Then
            Return Nothing
        End If

        Dim remoteCustomFieldValues() As RemoteCustomFieldValue

        Dim syncObjectId As String
        Dim fieldValue As Object
        Dim newSyncObject As ISyncObject
        Dim fieldTypeName As String

        SyncLock m_objLock
            ' The new object takes the issue id, the update-field name and the server offset.
            newSyncObject = New JiraSyncObject(
                                                    m_strEntityName,
                                                    externalObject.id,
                                                    m_strDateUpdatedFieldName,
                                                    m_tspTimeZoneOffset
                                                    )
        End SyncLock

        ' Each public property of RemoteIssue is a candidate field, kept only when the type map
        ' knows it or it is the update field.
        For Each property_info As System.Reflection.PropertyInfo In JiraRemoteIssueProperties
            syncObjectId = property_info.Name
            fieldValue = JiraRemoteIssueType.GetProperty(syncObjectId).GetValue(externalObject, Nothing)
            'Convert RemoteComponent, RemoteComponent()
            If property_info.PropertyType.Name.ToLower() = My.Resources.JiraRemoteComponent.ToLower() _
                   Or property_info.PropertyType.Name.ToLower() = My.Resources.JiraRemoteComponentArray.ToLower() _
                   Or property_info.PropertyType.Name.ToLower() = My.Resources.JiraRemoteVersion.ToLower() _
                   Or property_info.PropertyType.Name.ToLower() = My.Resources.JiraRemoteVersionArray.ToLower() Then
                ' Component and version values become strings of names before any type parsing.
                fieldValue = ConvertRemoteComponentOrRemoteVersionToString(property_info, fieldValue)

            End If
            ' The customFieldValues property is expanded into one field per custom field id known
            ' to the type map. Only the first of its values is parsed, using the map's type name.
            If syncObjectId = My.Resources.JiraCustomFieldValues Then

                remoteCustomFieldValues = CType(fieldValue, RemoteCustomFieldValue())
                For i As Integer = 0 To remoteCustomFieldValues.Count() - 1
                    syncObjectId = remoteCustomFieldValues(i).customfieldId
                    SyncLock m_objLock
                        If m_dicFieldsNameAndType.ContainsKey(syncObjectId) Then
                            fieldTypeName = remoteCustomFieldValues(i).values(0)
                            fieldValue = ParseFieldValueByTypeToSyncObject(syncObjectId, fieldTypeName, m_dicFieldsNameAndType(syncObjectId))
                            newSyncObject.SetFieldValue(syncObjectId, fieldValue)
                        End If
                    End SyncLock
                Next
            Else
                SyncLock m_objLock
                    ' The update field matches case-insensitively and is always parsed as
                    ' DateTime, whatever the map says; other properties need a key in the map.
                    If m_dicFieldsNameAndType.ContainsKey(syncObjectId) Or (syncObjectId.ToLower() = m_strDateUpdatedFieldName.ToLower()) Then
                        If syncObjectId.ToLower() = m_strDateUpdatedFieldName.ToLower() Then
                            fieldTypeName = "DateTime"
                        Else
                            fieldTypeName = m_dicFieldsNameAndType(syncObjectId)
                        End If
                        fieldValue = ParseFieldValueByTypeToSyncObject(syncObjectId, fieldValue, fieldTypeName)
                        newSyncObject.SetFieldValue(syncObjectId, fieldValue)
                    End If
                End SyncLock
            End If


        Next
        ' Every custom field the server defines gets an entry, Nothing when the issue had no
        ' value. An absent key shows up as a KeyNotFoundException from GetFieldValue. The first
        ' read of JiraCustomFields may log in and fetch the list.
        For Each remoteField As RemoteField In JiraCustomFields
            Try
                newSyncObject.GetFieldValue(remoteField.id)
            Catch ex As Collections.Generic.KeyNotFoundException
                newSyncObject.SetFieldValue(remoteField.id, Nothing)
            End Try
        Next
        Return newSyncObject
    End Function

    ''' <summary>
    ''' Gets the list of System.Reflection.PropertyInfo for RemoteComment.
    ''' </summary>
    ''' <value></value>
    ''' <returns>System.Reflection.PropertyInfo[]</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property JiraCommentProperties() As System.Reflection.PropertyInfo()
        Get
            ' Cached public properties of RemoteComment, used both for converting comments and for
            ' the notes field mapping.
            If m_jiraCommentProperties Is Nothing Then
                m_jiraCommentProperties = GetType(RemoteComment).GetProperties
            End If
            Return m_jiraCommentProperties
        End Get
    End Property

    ''' <summary>
    ''' Converts from RemoteComment to ISyncObject
    ''' </summary>
    ''' <param name="comment">JIRA comment</param>
    ''' <returns>ISyncObject</returns>
    ''' <remarks></remarks>
    Public Function ConvertFromRemoteComment(ByVal comment As RemoteComment) As ISyncObject
        ' Comments are wrapped as JiraSyncObject instances with the issue entity name and the
        ' comment id.
        Dim newSyncObject As ISyncObject = New JiraSyncObject(
                                                    m_strEntityName,
                                                    comment.id,
                                                    m_strDateUpdatedFieldName,
                                                    m_tspTimeZoneOffset
                                                    )
        Dim syncObjectId As String
        Dim fieldValue As Object

        ' Every RemoteComment property is copied raw, without the type map or the date shifting
        ' used for issues.
        For Each property_info As System.Reflection.PropertyInfo In JiraCommentProperties
            syncObjectId = property_info.Name
            fieldValue = property_info.GetValue(comment, Nothing)
            newSyncObject.SetFieldValue(syncObjectId, fieldValue)
        Next

        Return newSyncObject
    End Function
    ''' <summary>
    ''' Converts value of the fields of type RemoteComponent, RemoteComponent(), RemoteVersion and RemoteVersion() to string.
    ''' </summary>
    ''' <param name="propertyInfo">The intance of jira's issue property info</param>
    ''' <param name="fieldValue">The value of the field.</param>
    ''' <returns>converted field value to needed type</returns>
    ''' <remarks>
    ''' RemoteComponent - is single object, when RemoteComponent() - is array of RemoteComponent.
    ''' RemoteVersion - is single object, when RemoteVersion() - is array of RemoteVersion.
    ''' </remarks>
    Private Function ConvertRemoteComponentOrRemoteVersionToString(ByVal propertyInfo As System.Reflection.PropertyInfo, ByVal fieldValue As Object) As Object

        ' Chooses by lowercase property type name, compared with the component and version
        ' resource names; other types return the value unchanged. A single object gives its name,
        ' and an array gives its names joined with ", ", so components UI and API give "UI, API".
        ' Nothing or an empty array gives String.Empty.
        Select Case propertyInfo.PropertyType.Name.ToLower()
            Case My.Resources.JiraRemoteComponent.ToLower()
                If Not fieldValue Is Nothing Then
                    Dim itemRemoteComponent As RemoteComponent = CType(fieldValue, RemoteComponent)
                    fieldValue = itemRemoteComponent.name
                Else
                    fieldValue = String.Empty
                End If

            Case My.Resources.JiraRemoteComponentArray.ToLower()
                If Not fieldValue Is Nothing Then
                    Dim itemsRemoteComponents() As RemoteComponent = CType(fieldValue, RemoteComponent())
                    If itemsRemoteComponents.Count > 0 Then
                        For index As Integer = 0 To itemsRemoteComponents.Count - 1
                            If index = 0 Then
                                fieldValue = itemsRemoteComponents(index).name
                            Else
                                ' fieldValue is typed Object, so += concatenates late-bound onto
                                ' the string built so far.
                                fieldValue += ", " + itemsRemoteComponents(index).name
                            End If

                        Next

                    Else
                        fieldValue = String.Empty
                    End If
                Else
                    fieldValue = String.Empty
                End If
            Case My.Resources.JiraRemoteVersion.ToLower()
                If Not fieldValue Is Nothing Then
                    Dim itemRemoteVersion As RemoteVersion = CType(fieldValue, RemoteVersion)
                    fieldValue = itemRemoteVersion.name
                Else
                    fieldValue = String.Empty
                End If
            Case My.Resources.JiraRemoteVersionArray.ToLower()
                If Not fieldValue Is Nothing Then
                    Dim itemsRemoteVersions() As RemoteVersion = CType(fieldValue, RemoteVersion())
                    If itemsRemoteVersions.Count > 0 Then
                        For index As Integer = 0 To itemsRemoteVersions.Count - 1
                            If index = 0 Then
                                fieldValue = itemsRemoteVersions(index).name
                            Else
                                fieldValue += ", " + itemsRemoteVersions(index).name
                            End If

                        Next

                    Else
                        fieldValue = String.Empty
                    End If
                Else
                    fieldValue = String.Empty
                End If
        End Select

        Return fieldValue
    End Function
    ''' <summary>
    ''' Invoked through reflection from ConvertToRemoteIssue with T set to the target property type;
    ''' Nothing returns the default of T, and anything else goes through CType.
    ''' </summary>
    Public Shared Function MakeCast(Of T)(ByRef o As Object) As T
        If o Is Nothing Then Return Nothing
        Return CType(o, T)
    End Function

    ''' <summary>
    ''' Gets a list of items starting from a given date.
    ''' </summary>
    ''' <param name="dateFrom">Last check date</param>
    ''' <returns>Returns List of ISyncObject</returns>
    ''' <remarks></remarks>
    Public Function GetItemsFromDate(ByVal dateFrom As DateTimeOffset) As List(Of ISyncObject) Implements ISyncManager.GetItemsFromDate
        ' Loads issues of the configured project and type changed after dateFrom, in pages of 10
        ' ordered by id. Each page asks for ids above the last one seen, each issue is converted
        ' on its own task while loading continues, and all results are awaited at the end. A
        ' failing page is retried one issue at a time, and unreadable ids are skipped, up to 100.
        Dim objectsList As New List(Of ISyncObject)
        Dim watch As New Stopwatch()
        watch.Start()
        Try
            Dim itemsList As RemoteIssue()
            Dim takeCount As Integer = 10
            'Create where clause to search objects for selecting data
            Dim whereClause As String
            Dim strSearchJql As String
            Dim tasks As New List(Of Task(Of ISyncObject))
            ' DateTime.MinValue asks for a full load: only the project and type conditions are
            ' used.
            If dateFrom.DateTime = DateTime.MinValue Then
                whereClause = Resources.Project + Resources.Equal + "'" + m_strProjectPKey + "'" +
                    Resources.SqlAnd + Resources.Type + Resources.Equal + "'" + m_strEntityName + "'"
            Else
                ' The cut-off is moved to the server's offset, since the JQL date is written
                ' without one: 10:00 +00:00 becomes 12:00 for a server at +02:00.
                dateFrom = dateFrom.ToOffset(m_tspTimeZoneOffset)
                whereClause = Resources.Project + Resources.Equal + "'" + m_strProjectPKey + "'" +
                    Resources.SqlAnd + Resources.Type + Resources.Equal + "'" + m_strEntityName + "'"
                ' Filters on the configured update field, lowercased; the Updated resource is used
                ' when that name is empty.
                If Len(m_strDateUpdatedFieldName) > 0 Then
                    whereClause &= Resources.SqlAnd +
                            m_strDateUpdatedFieldName.ToLower + " > '" + dateFrom.DateTime.ToString(Resources.JiraJqlSearchDateTimeFormat,
                                                                                                        New Globalization.CultureInfo(Resources.enUS)) + "' "
                Else
                    whereClause &= Resources.SqlAnd + Resources.Updated +
                            " > '" + dateFrom.DateTime.ToString(Resources.JiraJqlSearchDateTimeFormat,
                                                                    New Globalization.CultureInfo(Resources.enUS)) + "' "
                End If

            End If

            If Len(m_strWhereClause.Trim()) > 0 Then
                whereClause &= Resources.SqlAnd + m_strWhereClause

            End If

            ' Every query ends with an order by id, which the id-based paging below depends on.
            strSearchJql = Resources.SqlOrderBy + Resources.Id
            'Load objects from server
            Dim skipCount As Integer = 0
            Dim blnFirstTake As Boolean = True

            Dim takeOffset As Integer
            ' blnFirstTake forces the first query; after that the loop continues while the
            ' previous page returned at least one issue.
            While (skipCount > 0) Or blnFirstTake
                If Not Login() Then Exit While

                'Load items from server
                Try
                    Dim queryString As String
                    If blnFirstTake Then
                        ' The whole query, operators and quoted values alike, passes through
                        ' EscapeReservedCharacters.
                        queryString = EscapeReservedCharacters(whereClause + strSearchJql)
                        itemsList = m_objJiraService.getIssuesFromJqlSearch(m_strJiraToken, queryString,
                                                                                 takeCount)
                        blnFirstTake = False
                    Else
                        ' Keyset paging: the next page starts after the last id of the previous
                        ' page, plus takeOffset ids skipped after failures. A page ending at id
                        ' 10250 with no failures gives "id > 10250".
                        Dim curId As Integer = Integer.Parse(itemsList(skipCount - 1).id) + takeOffset
                        queryString = EscapeReservedCharacters(
                                    whereClause + Resources.SqlAnd + Resources.Id + " > " + curId.ToString() + strSearchJql)
                        itemsList = m_objJiraService.getIssuesFromJqlSearch(m_strJiraToken, queryString,
                                                                                takeCount)
                    End If
                    'Create list of tasks for processing searched items
                    tasks.AddRange(From issue In itemsList Select Task.Factory.StartNew(Function() ConvertFromRemoteIssue(issue)))

                    ' An empty page sets skipCount to 0 and ends the loop; after a success the
                    ' page size returns to 10 and the skip offset to 0.
                    skipCount = itemsList.Count()
                    takeCount = 10
                    takeOffset = 0
                Catch ex1 As WebException
                    ' Network failures abort the whole load.
                    Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", ex1.Message))
                Catch ex1 As Exception
                    ' A failing page of 10 is retried as a page of 1 with the same query. If that
                    ' fails too, the next id is logged and skipped by raising takeOffset, so a
                    ' previous page ending at 500 makes the next query "id > 501". Once 100 ids
                    ' have been skipped, the next failure ends the load with an exception.
                    If takeCount > 1 Then
                        takeCount = 1
                        Continue While
                    Else
                        If takeOffset < 100 Then
                            m_objLogManager.WriteMessageToLog(
                                String.Format("An exception occurred while loading the item that follows the item {0}: {1}. Trying to load the next item.",
                                              Integer.Parse(itemsList(skipCount - 1).id) + takeOffset,
                                              ex1.Message), "Load", "Failure")
                            takeOffset += 1
                            Continue While
                        Else
                            m_objLogManager.WriteMessageToLog(String.Format("Unable to find the item to be loaded."), "Load", "Failure")
                            Throw New Exception(String.Format("Failed to get a list of JIRA issues with a JQL query.{0}", ex1.Message))
                        End If
                    End If
                End Try
            End While
            ' Results keep the order of the tasks, which is ascending id; task.Result waits and
            ' rethrows a conversion failure wrapped in an AggregateException.
            objectsList.AddRange(From task In tasks Select task.Result)
        Finally
            watch.Stop()
        End Try
        ' Logged only after a successful load, since an exception leaves before this point.
        m_objLogManager.WriteMessageToLog(
                String.Format(
                    "Loaded {0} JIRA items for {1} seconds.",
                    objectsList.Count,
                    watch.Elapsed.TotalSeconds.ToString(Resources.SecondsFormat, New CultureInfo(Resources.enUS))), "Load",
                "Information")
        Return objectsList
    End Function

    ''' <summary>
    ''' Escapes reserved characters in JQL
    ''' </summary>
    ''' <param name="value">Query</param>
    ''' <returns>Escaped expression</returns>
    ''' <remarks></remarks>
    Private Function EscapeReservedCharacters(ByVal value As String) As String

        Dim reservedChar As New List(Of String)(New String() {"+", ".", ",", ";", "?", "|", "*", "/", "%", "^", "$", "#", "@", "[", "]"})
        If Not value Is Nothing Then
            Dim builder As New StringBuilder
            For index As Integer = 0 To value.Count - 1
                ' The list holds strings and is checked with a Char, which VB widens to a
                ' one-character string.
                If reservedChar.Contains(value(index)) Then
                    Dim substituteCodePoint As Integer = Char.ConvertToUtf32(value, index)
                    builder.Append("\u" + substituteCodePoint.ToString("x4"))
                Else
                    builder.Append(value(index))
                End If
            Next
            Return builder.ToString()
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Gets the object for synchronization.
    ''' </summary>
    ''' <returns>Returns the ISyncObject</returns>
    ''' <remarks></remarks>
    Public Function GetItem(ByVal itemId As String) As ISyncObject Implements ISyncManager.GetItem
        If Login() Then
            Try
                ' The issue is fetched by id, unlike UpdateItem, which addresses it by key.
                Dim externalObject As RemoteIssue = m_objJiraService.getIssueById(m_strJiraToken, itemId)
                Return ConvertFromRemoteIssue(externalObject)
            Catch webEx As WebException
                Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
            Catch ex As Exception
                Throw New Exception(String.Format("Failed to obtain data of a JIRA item.{0}", ex.Message))
            End Try

        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Gets Jira server time.
    ''' </summary>
    ''' <returns>Returns Jira server time.</returns>
    ''' <remarks></remarks>
    Public Function GetServerTime() As DateTimeOffset
        If Login() Then
            Try
                Dim info As RemoteServerInfo = m_objJiraService.getServerInfo(m_strJiraToken)
                Dim serverOffset As DateTimeOffset
                ' The server time text is parsed with DateTimeOffset.TryParse using the current
                ' culture; the constructor keeps only its offset.
                If DateTimeOffset.TryParse(info.serverTime.serverTime, serverOffset) Then
                    Return serverOffset
                End If
                ' Thrown inside the Try, so the generic handler below rewraps it with the "Unable
                ' to obtain" prefix.
                Throw New Exception("The JIRA server time has a wrong format.")
            Catch webEx As WebException
                Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
            Catch ex As Exception
                Throw New Exception(String.Format("Unable to obtain the JIRA server time.{0}", ex.Message))
            End Try
        End If
    End Function
    Public Function GetSyncObject(ByVal syncObjectId As String) As Common.Interfaces.ISyncObject Implements Common.Interfaces.ISyncManager.GetSyncObject
        ' Creates an empty JiraSyncObject for the given id without contacting the server.
        Return New JiraSyncObject(m_strEntityName,
                                            syncObjectId,
                                            m_strDateUpdatedFieldName,
                                            m_tspTimeZoneOffset)
    End Function

    ''' <summary>
    ''' Gets a collection of fields to map objects.
    ''' </summary>
    ''' <returns>Returns SortedDictionary with field name and type.</returns>
    Public Function GetNameFieldsForMapping() As SortedDictionary(Of String, String) Implements ISyncManager.GetNameFieldsForMapping
        ' Keys are display names. Custom fields map name to id, and RemoteIssue properties map to
        ' themselves; properties are added second, so a property named like a custom field
        ' overwrites that entry. customFieldValues is left out because its content appears as the
        ' individual custom fields.
        Dim fieldDict As New SortedDictionary(Of String, String)

        If Login() Then
            Dim itemCustomFields() As RemoteField
            Dim listOfJiraProperty() As System.Reflection.PropertyInfo
            Try
                itemCustomFields = m_objJiraService.getCustomFields(m_strJiraToken)

                For Each itemField As RemoteField In itemCustomFields
                    fieldDict(itemField.name) = itemField.id
                Next

                listOfJiraProperty = GetType(RemoteIssue).GetProperties
                For Each propertyItem As System.Reflection.PropertyInfo In listOfJiraProperty
                    If propertyItem.Name <> My.Resources.JiraCustomFieldValues Then
                        fieldDict(propertyItem.Name) = propertyItem.Name
                    End If

                Next
            Catch webEx As WebException
                Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try

        End If
        Return fieldDict
    End Function
    Public Function GetNotesFieldsForMapping() As SortedDictionary(Of String, String) Implements Common.Interfaces.ISyncManager.GetNotesFieldsForMapping
        ' Lists RemoteComment property names, each mapped to itself.
        Dim fieldDict As New SortedDictionary(Of String, String)

        If Login() Then

            Dim listOfJiraProperty() As System.Reflection.PropertyInfo
            Try
                listOfJiraProperty = JiraCommentProperties
                For Each propertyItem As System.Reflection.PropertyInfo In listOfJiraProperty
                    If propertyItem.Name <> My.Resources.JiraCustomFieldValues Then
                        fieldDict(propertyItem.Name) = propertyItem.Name
                    End If
                Next
            Catch webEx As WebException
                Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End If
        Return fieldDict
    End Function

    ''' <summary>
    ''' Gets the dictionary with initial settings
    ''' </summary>
    ''' <returns>Returns the dictionary (name setting, value setting).</returns>
    Public Function GetInitialSettings() As Dictionary(Of String, String) Implements ISyncManager.GetInitialSettings
        ' Defaults offered for a new profile; the "UPDATED" default matches the constructor's
        ' fallback for a blank update field.
        Dim result As New Dictionary(Of String, String)
        result.Add(JiraSyncSettings.WhereClause, "")
        result.Add(JiraSyncSettings.PKName, "ID")
        result.Add(JiraSyncSettings.LastUpdateField, "UPDATED")
        result.Add(JiraSyncSettings.JiraWSDLLink, "")
        result.Add(JiraSyncSettings.JiraLogin, "")
        result.Add(JiraSyncSettings.JiraPassword, "")
        result.Add(JiraSyncSettings.JiraProjectPKey, "")
        result.Add(JiraSyncSettings.EntityName, "")
        result.Add(JiraSyncSettings.SyncManagerName, "JIRA")
        result.Add(JiraSyncSettings.CultureInfoName, "en-US")
        Return result
    End Function
    ''' <summary>
    ''' Gets all notes related to the item.
    ''' </summary>
    ''' <param name="item">JIRA item (ISyncObject)</param>
    ''' <returns>List(Of ISyncObject)</returns>
    ''' <remarks></remarks>
    Public Function GetNotesForItem(ByVal item As ISyncObject) As List(Of ISyncObject)
        Dim result As New List(Of ISyncObject)
        ' Comments are fetched by the issue's key with the current session token; a blank key
        ' returns Nothing rather than an empty list.
        Dim strKey As String = item.GetFieldValue("key")
        Dim commentRemoteCollection() As RemoteComment
        If Not String.IsNullOrEmpty(strKey) Then
            'key's always String.
            commentRemoteCollection = m_objJiraService.getComments(m_strJiraToken, strKey)
            ' Each comment is converted with ConvertFromRemoteComment, in the order the server
            ' returns them.
            result.AddRange(From com In commentRemoteCollection Select ConvertFromRemoteComment(com))
        Else
            Return Nothing
        End If
        Return result
    End Function
    ''' <summary>
    ''' Gets a note by identifier.
    ''' </summary>
    ''' <param name="noteId"></param>
    ''' <returns>ISyncObject - note object</returns>
    ''' <remarks></remarks>
    Public Function GetNote(noteId As String) As ISyncObject
        Dim result As ISyncObject
        ' Any failure, including an unknown id, yields Nothing.
        Try
            Dim commentRemoteObj As RemoteComment = m_objJiraService.getComment(m_strJiraToken, noteId)
            result = ConvertFromRemoteComment(commentRemoteObj)
        Catch ex As Exception
            result = Nothing
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Adds a new note to the item.
    ''' </summary>
    ''' <param name="parentEntity">Item to synchronize</param>
    ''' <param name="noteObj">ISyncObject - new note object.</param>
    ''' <returns>The new ID of the added note object</returns>
    ''' <remarks></remarks>
    Public Function AddNote(parentEntity As ISyncObject, ByVal noteObj As ISyncObject) As String
        ' The note text is read from the note's "Description" field, and the issue is addressed by
        ' the parent's "key".
        Dim strBody As String = noteObj.GetFieldValue("Description")
        Dim strKey As String = parentEntity.GetFieldValue("key")
        If Not String.IsNullOrEmpty(strBody) AndAlso Not String.IsNullOrEmpty(strKey) Then
            Dim commentRemoteItem As New RemoteComment
            commentRemoteItem.body = strBody
            m_objJiraService.addComment(m_strJiraToken, strKey, commentRemoteItem)
            ' The result of addComment is not used; the id returned is that of the last comment in
            ' getComments' list.
            Return (m_objJiraService.getComments(m_strJiraToken, strKey)).LastOrDefault().id
        Else
            Throw New Exception("Failed to add a new comment. Please check that the comment body is populated.")
        End If
    End Function
    ''' <summary>
    ''' Updates the note object.
    ''' </summary>
    ''' <param name="source">ISyncObject that contains updated data</param>
    ''' <param name="receiver"></param>
    ''' <remarks></remarks>
    Public Function UpdateNote(source As ISyncObject, ByVal receiver As ISyncObject) As ISyncObject
        ' The target comment comes from receiver's id and the new text from source's
        ' "Description". The edit is made only when the server reports edit permission, and the
        ' comment returned by editComment is converted for the caller.
        Dim strId As String = receiver.SyncObjectId
        Dim strBody As String = source.GetFieldValue("Description")
        If Not String.IsNullOrEmpty(strBody) AndAlso Not String.IsNullOrEmpty(strId) Then
            Dim commentRemoteItem As RemoteComment
            Try
                commentRemoteItem = m_objJiraService.getComment(m_strJiraToken, strId)
            Catch ex As Exception
                Throw New Exception("The comment does not exist, or you do not have access permissions for it.")
            End Try
            If (m_objJiraService.hasPermissionToEditComment(m_strJiraToken, commentRemoteItem)) Then
                commentRemoteItem.body = strBody
                Return ConvertFromRemoteComment(m_objJiraService.editComment(m_strJiraToken, commentRemoteItem))
            Else
                Throw New Exception("You do not have permissions to edit this comment.")
            End If

        Else
            Throw New Exception("Unable to update the comment. Please check that the comment body and JIRA key are specified.")
        End If
    End Function

    Public Sub DeleteNote(entity As ISyncObject, note As ISyncObject) Implements ISyncManager.DeleteNote
        ' Basic authentication value: login and password joined by a colon, encoded as ISO-8859-1
        ' bytes, then Base64.
        Dim authInfo As String = Convert.ToBase64String(Encoding.GetEncoding("ISO-8859-1").GetBytes(m_strJiraLogin + ":" + m_strJiraPassword))
        Dim uri As New Uri(m_objJiraService.Url)
        ' The REST URL is built from the scheme, host and port of the SOAP service URL, with
        ' entity.SyncObjectId as the issue part.
        Dim url As String = String.Format("{0}://{1}/rest/api/2/issue/{2}/comment/{3}", uri.Scheme, uri.Authority, entity.SyncObjectId, note.SyncObjectId)
        Dim req As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
        req.Method = "DELETE"
        req.ContentType = "application/json"
        req.Headers.Add("Authorization", "Basic " + authInfo)

        Try
            ' HttpWebRequest.GetResponse throws WebException for error statuses, and each such
            ' exception is reported with the credentials message, whatever its cause.
            Dim resp As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
            ' 204 No Content counts as success.
            If resp.StatusCode = HttpStatusCode.NoContent Then
                Return
            End If
            If resp.StatusCode = HttpStatusCode.BadRequest Then
                Throw New ArgumentException("Invalid input (some fields are empty or contain invalid values).")
            End If
        Catch e As WebException
            Throw New Exception("JIRA REST authentication failed. Please check your credentials.")
        End Try
    End Sub

    Public Function GetExistingItemIdsFromList(itemIds As IEnumerable(Of String)) As IEnumerable(Of String) Implements ISyncManager.GetExistingItemIdsFromList
        Dim result As IEnumerable(Of String)
        ' JQL limited to the configured project and type, with "ID IN (...)" listing the ids
        ' joined by commas; this query is not passed through EscapeReservedCharacters.
        Dim query As New StringBuilder()
        query.Append(Resources.Project)
        query.Append(Resources.Equal)
        query.Append("'")
        query.Append(m_strProjectPKey)
        query.Append("'")
        query.Append(Resources.SqlAnd)
        query.Append(Resources.Type)
        query.Append(Resources.Equal)
        query.Append("'")
        query.Append(m_strEntityName)
        query.Append("'")
        query.Append(Resources.SqlAnd)
        query.Append("ID IN (")
        query.Append(String.Join(",", itemIds))
        query.Append(")")
        Try
            If (Login()) Then
                ' The result limit equals the number of ids asked for, so every match can come
                ' back in one call; the ids returned are those that still exist.
                Dim foundItems() As RemoteIssue = m_objJiraService.getIssuesFromJqlSearch(m_strJiraToken, query.ToString(), itemIds.Count())
                ' Select is lazy and runs over the already fetched array when the caller
                ' enumerates it.
                result = foundItems.Select(Function(ri) ri.id)
            End If
        Catch webEx As WebException
            Throw New Utils.ConnectionException(String.Format("Failed to connect to the JIRA server: {0}", webEx.Message))
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return result
    End Function

    '''<summary>
    '''Remove HTML tags from string using RegEx.
    '''</summary>
    Private Function RemoveHtmlTags(ByVal htmlText As String) As String
        ' Blank input, including Nothing, is returned unchanged.
        If String.IsNullOrWhiteSpace(htmlText) Then
            Return htmlText
        End If

        ' Tags and &nbsp; are removed without inserting spaces, then runs of whitespace collapse
        ' to one space. "<p>a</p>\n\n<p>b</p>" becomes "a b". Other entities stay as they are.
        Dim withoutTags As String = Regex.Replace(htmlText, "<[^>]+>|&nbsp;", "").Trim()

        Return Regex.Replace(withoutTags, "\s{2,}", " ")
    End Function

    ''' <summary>
    ''' Returns the setting value
    ''' </summary>
    ''' <param name="settingName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSettingValue(ByVal settingName As String) As String
        Try
            ' Failures are logged under "Get setting" and yield String.Empty, so a missing setting
            ' reaches the caller as an empty value instead of an exception.
            Return m_objSettingsManager.GetSettingValue(settingName)
        Catch ex As Exception
            m_objLogManager.WriteMessageToLog(ex.Message, "Get setting", "Error")
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Read settings from the configuration file.
    ''' </summary>
    ''' <param name="settings"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal settings As ISettingsManager, ByVal fieldsNameAndType As Dictionary(Of String, String), ByVal logManager As ILogManager)
        ' Assigned first, because GetSettingValue writes to the log on failure.
        m_objLogManager = logManager
        m_objSettingsManager = settings
        m_strCultureInfoName = GetSettingValue(Resources.CultureInfoName)
        m_dicFieldsNameAndType = fieldsNameAndType
        ' Workflow arcs come straight from the settings manager, not from a named setting.
        m_arrJiraWorkflowNodes = settings.GetJiraWorkflow()
        'Setting connection
        m_objJiraService = New JiraSoapServiceService()

        'Set url service
        Dim jiraServiceWsdl As String
        Try
            ' GetSettingValue already catches its own errors, so this handler only sees failures
            ' outside it.
            jiraServiceWsdl = GetSettingValue(JiraSyncSettings.JiraWSDLLink)
            m_strJiraLogin = GetSettingValue(JiraSyncSettings.JiraLogin)
            m_strJiraPassword = GetSettingValue(JiraSyncSettings.JiraPassword)
            m_strProjectPKey = GetSettingValue(JiraSyncSettings.JiraProjectPKey)
            m_strWhereClause = GetSettingValue(JiraSyncSettings.WhereClause)
            m_strDateUpdatedFieldName = GetSettingValue(JiraSyncSettings.LastUpdateField)
            ' A blank update field falls back to "UPDATED", the same value GetInitialSettings
            ' offers.
            If String.IsNullOrWhiteSpace(m_strDateUpdatedFieldName) Then
                m_strDateUpdatedFieldName = "UPDATED"
            End If

        Catch ex As Exception
            Throw New Exception(String.Format("An error occurred while sending authentication data to the JIRA web service.{0}", ex.Message))
        End Try
        ' The URL must be set before GetServerTime, which makes the first SOAP call and opens the
        ' session this instance keeps.
        m_objJiraService.Url = jiraServiceWsdl.Trim()
        ' The server offset is read once; later changes on the server are not picked up.
        m_tspTimeZoneOffset = GetServerTime().Offset
        ' Read last; nothing called above uses the entity name.
        m_strEntityName = GetSettingValue(JiraSyncSettings.EntityName)
    End Sub
End Class
End Namespace
