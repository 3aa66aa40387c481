' Synchronizes defects, test cases and requirements between an internal sync model and a remote
' SOAP service, and implements IQACSyncManager. Initialize must run first. It reads settings,
' builds the service proxy and credentials, and reads the server's time offset and field metadata.
' Every later call uses that shared state and picks its branch from the configured entity name.
' Items go outward through the ConvertTo methods and AddDataToEntityObject, which parse each
' internal string by its mapped field type and set it on a service object by reflection. Items
' come inward through the ConvertFrom methods, which read service properties by reflection and
' format them back to strings, while notes and attachments are handled as child items and a cached
' project user list turns custom user fields between user ids and "LastName, FirstName" text.
Imports brateRo.Common
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Exceptions
Imports brateRo.Common.Data
Imports System.Reflection
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Implementations
Imports brateRo.Common.Utils
Imports System.Text
Imports System.Web
Imports System.Runtime.CompilerServices
Imports System.ServiceModel
Imports brateRo.Common.Implementations.Zalnetia
Imports System.Net
Imports System.Globalization
Imports System.IO

''' <summary>
''' Class that defines a strategy to synchronize data with ALM/QAComlpete.
''' </summary>
Public Class NewSpSyncManager
    Implements IQACSyncManager

    Private ReadOnly m_settingsManager As IQACompleteSettingsManager 'Manager used to obtain application settings 
    Private ReadOnly m_mappingManager As IToInternalMappingManager
    Private ReadOnly m_logManager As ILogManager
    Private ReadOnly m_serviceSoapFactory As IQACSoapServiceFactory
    Private ReadOnly m_proxyManager As IProxyManager
    ''' <summary>
    ''' Proxy to the remote service. Nothing means Initialize has not yet succeeded. Initialize
    ''' returns early when this is set and resets it to Nothing on any failure, so the next call
    ''' starts over.
    ''' </summary>
    Private m_objService As psWS.ServiceSoap
    ''' <summary>
    ''' Credentials passed to every service call, filled in Initialize from settings; the project id
    ''' may come from the caller instead. Its ToString is also part of the users cache key.
    ''' </summary>
    Private m_objAuthData As psWS.AuthenticationData
    ''' <summary>
    ''' Name of the property treated as the last-update timestamp. It falls back to DateUpdated when
    ''' the setting is blank. A property with this name is always converted as DateTime when read
    ''' from the service, whatever its mapped type.
    ''' </summary>
    Private m_strDateUpdatedFieldName As String
    ''' <summary>
    ''' Offset returned by GetServerTime during Initialize. Reading subtracts it from service dates
    ''' and writing adds it back, so both directions must use the same value for a round trip to be
    ''' exact.
    ''' </summary>
    Private m_tspTimeZoneOffset As TimeSpan
    ''' <summary>
    ''' Entity name that selects the branch in most public methods. The accepted spellings are
    ''' Defects or Bugs, TestCases or Test Cases, and Requirements or FunctionalSpecs.
    ''' </summary>
    Private m_strEntityName As String
    Private m_strSyncingExternalMask As String
    Private m_strSyncingBugTrackerName As String
    ''' <summary>
    ''' Maps internal field names to type names such as String, RichText, DateTime, Numeric, Lookup,
    ''' User or StringArray, as given by the mapping manager. It decides which parse branch a field
    ''' takes, and only fields listed here are read from items loaded through ConvertFromSpEntity.
    ''' </summary>
    Private m_dicFieldsNameAndType As Dictionary(Of String, String)
    ''' <summary>
    ''' Service field metadata keyed by column name, loaded once in Initialize. GetItemHistory
    ''' matches audit captions against it, and GetStatuses reads the requirement status values from
    ''' it.
    ''' </summary>
    Private _fieldsMetadata As Dictionary(Of String, IQACFieldMetadata)

    ''' <summary>
    ''' A dictionary for caching the users array on a per webservice and per user
    ''' basis. Caching the users array is especially desirable because we run into
    ''' an issue on some ZALNETIA instances when we make too many calls for getting the 
    ''' users.
    ''' 
    ''' Note: since getting users is the same across all the different item types 
    ''' (defect, test case), we just cache the users and don't take into account the
    ''' item type.
    ''' </summary>
    Private m_usersCache As Dictionary(Of String, psWS.User()) = New Dictionary(Of String, psWS.User())

    ''' <summary>
    ''' Only stores the collaborators. No setting is read and the service is not contacted until
    ''' Initialize runs.
    ''' </summary>
    Public Sub New(ByVal settingsManager As IQACompleteSettingsManager, ByVal mappingManager As IToInternalMappingManager, ByVal logManager As ILogManager, serviceSoapFactory As IQACSoapServiceFactory, proxyManager As IProxyManager)
        m_settingsManager = settingsManager
        m_mappingManager = mappingManager
        m_logManager = logManager
        m_serviceSoapFactory = serviceSoapFactory
        m_proxyManager = proxyManager
    End Sub

    ''' <summary>
    ''' obtains a collection of ALM/QAComplete items that were synchronized (have a value in the Original ID field)
    ''' </summary>
    Public Function GetSynchronizedKeys() As IEnumerable(Of ISyncKeys) Implements IQACSyncManager.GetSynchronizedKeys
        'Selects only those items that were previously synchronized
        Dim builder As New ConditionBuilder
        ' The condition keeps items whose original id is neither 0 nor null, joined with AND. Only
        ' items already linked to the other side are returned.
        Dim selectCommand = builder. _
                                NotEqual(My.Resources.OriginalId, 0). _
                                NotNull(My.Resources.OriginalId). _
                                AsAnd. _
                                ToXml

        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    ' Both paging arguments are 0 here, unlike the paged loop in GetItemsFromDate.
                    ' Each bug becomes one SyncKeys, with its own id as the internal key and its
                    ' OriginalId as the external key.
                    Dim Bugs As psWS.Bug() = m_objService.Bugs_LoadByCriteria(m_objAuthData, selectCommand, My.Resources.SPBugId, 0, 0)
                    Return (From bug In Bugs
                            Select New SyncKeys With {.InternalPKValue = bug.BugId.ToString(),
                                                      .ExternalPKValue = bug.OriginalId.ToString(),
                                                      .DateCreated = bug.DateCreated,
                                                      .DateUpdated = bug.DateUpdated,
                                                      .ParentKeyId = Nothing}).Cast(Of ISyncKeys).ToList
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As ServiceModel.FaultException
                    Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
                Catch ex As Web.Services.Protocols.SoapException
                    ' The detail text is read from the first attribute of the first child node of
                    ' the fault detail. Every SoapException handler in this class uses the same
                    ' lookup.
                    Throw New ZalnetiaException(String.Format("Failed to find and load items by criteria.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "TestCases", "Test Cases"
                Throw New NotImplementedException()
            Case "Requirements", "FunctionalSpecs"
                ' Requirements are sorted by FunctSpecId and mapped to keys the same way as bugs.
                Dim reqs = m_objService.FunctionalSpecs_LoadByCriteria(m_objAuthData, selectCommand, "FunctSpecId", 0, 0)
                Return (From r In reqs
                        Select New SyncKeys With {.InternalPKValue = r.FunctSpecId.ToString(),
                                                  .ExternalPKValue = r.OriginalId.ToString(),
                                                  .DateCreated = r.DateCreated,
                                                  .DateUpdated = r.DateUpdated,
                                                  .ParentKeyId = Nothing}).Cast(Of ISyncKeys).ToList
            Case Else
                ' Test cases are not supported by this method, and any other entity name fails
                ' here with the list of accepted names.
                Throw New Exception("Failed to set the ALM\QAComplete item type. Use one of the following values: Defects, Bugs, TestCases, Test Cases, Requirements, FunctionalSpecs.")
        End Select
    End Function

    ''' <summary>
    ''' Gets or sets the current users array from the cache for this webservice + user object
    ''' </summary>
    Private Property CurrentUsers() As psWS.User()
        Get
            ' The cache key joins the web service URL setting and the authentication object's
            ' ToString with a pipe. A missing key yields Nothing, which tells GetUsersArr to load
            ' from the service.
            Dim cacheKey As String = String.Format("{0}|{1}", GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSWebReferenceUrl), m_objAuthData.ToString)
            If Not Me.m_usersCache.ContainsKey(cacheKey) Then
                Return Nothing
            End If
            Return Me.m_usersCache(cacheKey)
        End Get
        Set(ByVal value As psWS.User())
            ' A Nothing array is ignored, so this setter never clears the cache. An existing entry
            ' under the same key is removed first because Dictionary.Add throws on a duplicate
            ' key.
            If value Is Nothing Then Return
            Dim cacheKey As String = String.Format("{0}|{1}", GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSWebReferenceUrl), m_objAuthData.ToString)
            If Me.m_usersCache.ContainsKey(cacheKey) Then Me.m_usersCache.Remove(cacheKey)
            Me.m_usersCache.Add(cacheKey, value)
        End Set
    End Property

    ''' <summary>
    ''' Gets an array of ZALNETIA users. This method is necessary because there are cases where ZALNETIA will time-out when we 
    ''' are loading users. This means we need to be careful of how/where we call this method.
    ''' </summary>
    Private Function GetUsersArr() As psWS.User()
        Try
            ' Users are requested only when the cache has no entry or holds an empty array.
            ' Repeated calls for the same key therefore cost a single request.
            If Me.CurrentUsers Is Nothing OrElse Me.CurrentUsers.Count = 0 Then
                Me.CurrentUsers = m_objService.User_GetByProject(m_objAuthData)
            End If
            Return Me.CurrentUsers
        Catch ex As ServiceModel.FaultException
            Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
        Catch ex As web.Services.Protocols.SoapException
            Throw New ZalnetiaException(String.Format("ALM/QAComplete Service error message: {0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText), ex)
        Catch ex As Exception
            Throw New ZalnetiaException(ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' gets dictionary of ALM/QAComplete where key - Id, value - email address. This method of obtaining users is the most reliable
    ''' way to get the users for both defects and test cases.  'User_Get' vs 'User_GetByProject' methods return different user sets. 'User_Get' returns
    ''' nothing for defects. but test cases have users in 'User_Get'. And 'User_GetByProject' works with both defects and test cases. Hence the usage of the User_GetByProject.
    ''' </summary>
    Public Function GetUsers() As Dictionary(Of String, String) Implements IQACSyncManager.GetUsers
        ' The key is the user id as text and the value is the email. ToDictionary throws
        ' ArgumentException if the service returns the same id twice. The array comes from the
        ' shared users cache.
        Return GetUsersArr.ToDictionary(Function(ByVal user As psWS.User) user.UserId.ToString, Function(ByVal user As psWS.User) user.Email)
    End Function

    ''' <summary>
    ''' obtains list of the types of the items that will be present in item history
    ''' </summary>
    Public Function GetItemHistory(ByVal itemId As String) As List(Of IItemHistory) Implements IQACSyncManager.GetItemHistory
        Dim parsedItemId As Integer
        ' A non-numeric item id leaves parsedItemId at 0, so the audit query then asks for FKId =
        ' 0.
        Integer.TryParse(itemId, parsedItemId)
        Dim strCondition = String.Format("FKId = {0}", parsedItemId)
        Dim strEntityName As String
        ' The audit call is given Defects when the entity is Bugs in any letter case. Every other
        ' entity name is passed through unchanged.
        Select Case m_strEntityName.ToLower()
            Case "bugs"
                strEntityName = "Defects"
            Case Else
                strEntityName = m_strEntityName
        End Select
        Dim arrAuditEvents As psWS.Audit() = m_objService.Audits_LoadElevated(m_objAuthData, strEntityName, strCondition, String.Empty)
        Dim lstHistoryItems As New List(Of IItemHistory)
        ' Only audits whose title starts with Updated are kept. Example: the title "Updated
        ' Status" gives the caption "Status", and if a metadata entry has ColCaption "Status" and
        ' ColName "StatusCode", the history entry's field is StatusCode. Audits whose caption
        ' matches no metadata entry are dropped, and the first match wins.
        For Each objAudit In (From audit In arrAuditEvents Where audit.Title.StartsWith("Updated"))
            Dim strFieldTitle = objAudit.Title.Replace("Updated ", String.Empty)
            Dim objFieldMetadata = (From metadata In _fieldsMetadata.Values Where metadata.ColCaption = strFieldTitle).FirstOrDefault()
            If objFieldMetadata IsNot Nothing Then
                ' The audit timestamp is paired with the server offset read during Initialize, so
                ' DateCreated keeps the server's wall-clock time together with that offset.
                lstHistoryItems.Add(New ItemHistory With {.FieldName = objFieldMetadata.ColName, .DateCreated = New DateTimeOffset(objAudit.DateCreated, m_tspTimeZoneOffset), .OldValue = objAudit.OldValue, .NewValue = objAudit.NewValue})
            End If

        Next
        Return lstHistoryItems
    End Function


    Public Function GetMetadata() As Dictionary(Of String, IQACFieldMetadata) Implements IQACSyncManager.GetMetadata
        ' Entries are keyed by column name, and a duplicate ColName from the service makes
        ' ToDictionary throw. A missing ListOfValues becomes an empty dictionary, and present
        ' lists are copied into a new dictionary.
        Return m_objService.EntityMetadata_GetAll(m_objAuthData, m_strEntityName).ToDictionary(Function(x) x.ColName,
                                                                                             Function(x) As IQACFieldMetadata
                                                                                                 Return New ZalnetiaFieldMetadata() With {.ColCaption = x.ColCaption,
                                                                                                                                     .ColName = x.ColName,
                                                                                                                                     .DataType = x.DataType,
                                                                                                                                     .IsColLocked = x.IsColLocked,
                                                                                                                                     .IsRequired = x.IsRequired,
                                                                                                                                     .DefaultValue = x.DefaultValue,
                                                                                                                                     .ListOfValues = If(x.ListOfValues IsNot Nothing,
                                                                                                                                         x.ListOfValues.ToDictionary(Function(kvp) kvp.Key, Function(kvp) kvp.Value),
                                                                                                                                         New Dictionary(Of String, String))}
                                                                                             End Function)
    End Function
    Private Function GetAttachmentsForItem(item As ISyncObject) As List(Of ISyncObject)
        ' The parent's SyncObjectId must be an integer string, or Integer.Parse throws. Each
        ' attachment returned is converted by ConvertFromAttachment.
        Dim attachments As psWS.Attachment() = m_objService.Attachments_GetAttachmentsList(m_objAuthData, m_strEntityName, Integer.Parse(item.SyncObjectId))
        Return attachments.Select(Function(att) ConvertFromAttachment(att)).ToList()
    End Function
    Public Function GetChildItemsForItem(item As ISyncObject, childType As Integer) As List(Of ISyncObject) Implements IQACSyncManager.GetChildItemsForItem
        ' childType is compared with the ChildEntityType values. Notes and attachments are
        ' supported, and anything else throws ZalnetiaException.
        Select Case childType
            Case ChildEntityType.Notes
                Return GetNotesForItem(item)
            Case ChildEntityType.Attachments
                Return GetAttachmentsForItem(item)
            Case Else
                Throw New ZalnetiaException("child type is not known")
        End Select
    End Function
    Public Function GetAttachmentData(attachment As ISyncObject) As Byte() Implements IQACSyncManager.GetAttachmentData
        ' Returns the raw bytes of one attachment, looked up by attachment id alone. That id must
        ' parse as an integer.
        Dim attachmentResponse As psWS.Attachments_GetAttachmentResponse = m_objService.Attachments_GetAttachment(New psWS.Attachments_GetAttachmentRequest(m_objAuthData, Integer.Parse(attachment.SyncObjectId)))
        Return attachmentResponse.Attachments_GetAttachmentResult
    End Function

    Private Function ConvertFromAttachment(attachment As psWS.Attachment) As ISyncObject
        ' The attachment id becomes the sync object id. The entity name, last-update field name
        ' and offset are the same ones that items are built with.
        Dim syncObject As ISyncObject = New SPSyncObject(m_strEntityName, attachment.AttachmentId.ToString(), m_strDateUpdatedFieldName, m_tspTimeZoneOffset)

        For Each attachmentColumnInfo As PropertyInfo In GetType(psWS.Attachment).GetProperties()
            Dim fieldName As String = attachmentColumnInfo.Name
            Dim value As Object = attachmentColumnInfo.GetValue(attachment, Nothing)
            ' Only the property named like the last-update field, ignoring case, goes through the
            ' DateTime branch, which shifts it by the server offset and formats it. Every other
            ' property is copied as it is.
            If [String].Equals(attachmentColumnInfo.Name, m_strDateUpdatedFieldName, StringComparison.InvariantCultureIgnoreCase) Then
                value = ParseFieldValueByTypeToSyncObject(fieldName, value, "DateTime")
            End If
            ' Non-null values are stored through ToString, including integer properties such
            ' as ids and sizes; Nothing stays Nothing.
            syncObject.SetFieldValue(fieldName, If(value IsNot Nothing, value.ToString(), Nothing))
        Next

        Return syncObject
    End Function

    Private Sub DeleteAttachment(attachment As ISyncObject)
        Try
            ' Any failure, including a non-numeric id, is rethrown as ZalnetiaException carrying
            ' only the message. The original exception is not attached as the inner exception.
            m_objService.Attachments_Delete(m_objAuthData, Integer.Parse(attachment.SyncObjectId))
        Catch ex As Exception
            Throw New Exceptions.ZalnetiaException(String.Format("Unable to remove an attachment with id '{0}'. An exception was thrown: {1}.", attachment.SyncObjectId, ex.Message))
        End Try
    End Sub
    Public Sub DeleteChildItem(item As ISyncObject, childItem As ISyncObject, childType As Integer) Implements IQACSyncManager.DeleteChildItem
        ' Notes are deleted by note id under the current entity. Attachments are deleted by
        ' attachment id alone, and the parent item is not used.
        Select Case childType
            Case ChildEntityType.Notes
                Me.DeleteNote(item, childItem)
            Case ChildEntityType.Attachments
                Me.DeleteAttachment(childItem)
            Case Else
                Throw New Exceptions.ZalnetiaException("child type is not recognized")
        End Select
    End Sub


    Public Function AddAttachmentToItem(attachmentData As Byte(), fileName As String, item As ISyncObject) As ISyncObject Implements IQACSyncManager.AddAttachmentToItem
        Try
            ' Each character that Path.GetInvalidFileNameChars reports is replaced by an
            ' underscore. For example, "a:b?.txt" becomes "a_b_.txt" on Windows. The cleaned name
            ' is the one shown in the error message below.
            fileName = Path.GetInvalidFileNameChars.Aggregate(fileName,
                                                    Function(current, c) current.Replace(c, "_"))
            ' A new attachment is sent with id 0 and Seq 0. The parent id must be numeric because
            ' CInt throws otherwise. Both timestamps use the local clock, and the uploader and
            ' project are the authenticated ones.
            Dim attachmentInfo As psWS.Attachment = New psWS.Attachment With
              {
                  .AttachmentId = 0,
                  .FKId = CInt(item.SyncObjectId),
                  .EntityCode = m_strEntityName,
                  .Seq = 0,
                  .FileName = fileName,
                  .DateCreated = DateTime.Now,
                  .DateUpdated = DateTime.Now,
                  .UpdateUserId = m_objAuthData.UserId,
                  .ProjId = m_objAuthData.ProjId}


            ' The request carries the credentials, the metadata object and the bytes, and
            ' Attachments_AddResult holds the new attachment id.
            Dim info As psWS.Attachments_AddResponse = m_objService.Attachments_Add(New psWS.Attachments_AddRequest(m_objAuthData, attachmentInfo, attachmentData, False))
            If info IsNot Nothing Then
                Dim newAttachmentId As Integer = info.Attachments_AddResult

                ' Only an id comes back, so the parent's attachment list is reloaded and searched
                ' for that id to build the returned object with all its fields.
                Dim attach = (From att As psWS.Attachment In m_objService.Attachments_GetAttachmentsList(m_objAuthData, m_strEntityName, CInt(item.SyncObjectId))
                              Where att.AttachmentId = newAttachmentId).FirstOrDefault()
                If attach IsNot Nothing Then
                    Return ConvertFromAttachment(attach)
                Else
                    Throw New Exception
                End If
            Else
                'error
                Throw New Exception()
            End If
        Catch ex As Exception
            ' Every failure ends here as one ZalnetiaException carrying only the message. That
            ' includes a missing response and a new id not found in the list.
            Throw New Exceptions.ZalnetiaException(String.Format("Unable to add an attachment to the '{0}' entity with ID '{1}', the file name: '{2}'. An exception was thrown: '{3}'.", m_strEntityName, item.SyncObjectId, fileName, ex.Message))
        End Try
    End Function

    Public Function AddChildItem(parentItem As ISyncObject, childItem As ISyncObject, childType As Integer) As ISyncObject Implements IQACSyncManager.AddChildItem
        Select Case childType
            Case ChildEntityType.Notes
                ' AddNote takes the child first and the parent second. Attachments are not added
                ' through this path; AddAttachmentToItem is the entry point for them.
                Return Me.AddNote(childItem, parentItem)
            Case ChildEntityType.Attachments
                Throw New NotImplementedException()
            Case Else
                Throw New Exceptions.ZalnetiaException("child type is not recognized")
        End Select
    End Function

    Private Function AddNote(note As ISyncObject, parent As ISyncObject) As ISyncObject
        ' The note text is read from Description and its author from UpdateUserId. An author id
        ' that is missing, non-numeric or 0 falls back to the authenticated user.
        Dim noteBody As String = note.GetFieldValue("Description")
        Dim noteUpdUserId As Integer = 0
        Integer.TryParse(note.GetFieldValue("UpdateUserId"), noteUpdUserId)
        If Not String.IsNullOrEmpty(noteBody) Then
            ' Characters at or above 128 in the body are sent as numeric character references by
            ' ConvertLettersToUnicodeCode. FKId ties the note to the parent item, and OriginalId
            ' records the source note's id.
            Dim noteDescription As New psWS.Notes() With {.FKId = parent.SyncObjectId,
                                                              .EntityCode = m_strEntityName,
                                                              .Description = Me.ConvertLettersToUnicodeCode(noteBody),
                                                              .UpdateUserId = CInt(IIf(noteUpdUserId <> 0, noteUpdUserId, m_objAuthData.UserId)),
                                                              .NotesTypeCode = "Notes",
                                                              .Seq = 1,
                                                              .OriginalId = note.SyncObjectId}
            ' Notes_Add returns the new note id, and the note is then reloaded so the caller gets
            ' the stored values. GetNote swallows errors, so this method can return Nothing.
            Dim result As Integer = m_objService.Notes_Add(m_objAuthData, noteDescription)
            Return Me.GetNote(result)
        Else
            Throw New ZalnetiaException("Couldn't add note. Please check that note body isn't empty")
        End If
    End Function

    ''' <summary>
    ''' initializes service and other remote objects 
    ''' </summary>
    ''' <param name="appId">ID of instance of ALM/QAComplete</param>
    Public Overloads Sub Initialize(ByVal appId As Integer) Implements IQACSyncManager.Initialize
        ' Passing Nothing for URL, project and entity makes the full overload read all three from
        ' settings.
        Initialize(appId, Nothing, Nothing, Nothing)
    End Sub

    Public Overloads Sub Initialize(ByVal appId As Integer, ByVal tempUrl As String, ByVal project As String, ByVal entityName As String) Implements IQACSyncManager.Initialize
        ' Runs once per instance: later calls return at once, even with other arguments. Both
        ' stages reset m_objService on failure so a later call tries again.
        If m_objService IsNot Nothing Then
            Return
        End If
        ' Both managers are bound to this application id before any setting or field type is read
        ' below.
        Me.m_settingsManager.Initialize(appId)
        Me.m_mappingManager.Initialize(appId)

        GetSettingValue(My.Resources.CultureInfoName)
        'Saves the names and types of all the fields to a dictionary
        m_dicFieldsNameAndType = m_mappingManager.GetInternalFieldsNameAndType()

        ' A blank LastUpdateField setting falls back to DateUpdated. This includes a setting that
        ' failed to load, because GetSettingValue returns String.Empty on error.
        m_strDateUpdatedFieldName = GetSettingValue(My.Resources.ZALNETIASyncSettings.LastUpdateField)
        If [String].IsNullOrWhiteSpace(m_strDateUpdatedFieldName) Then
            m_strDateUpdatedFieldName = "DateUpdated"
        End If
        m_strSyncingExternalMask = GetSettingValue(My.Resources.ZALNETIASyncSettings.SyncingExternalMask)
        m_strSyncingBugTrackerName = GetSettingValue(My.Resources.ZALNETIASyncSettings.SyncingBugTrackerName)
        ' An entity name, URL or project supplied by the caller takes priority over the stored
        ' setting. A Nothing argument means the setting is used.
        m_strEntityName = If(entityName Is Nothing, GetSettingValue(My.Resources.ZALNETIASyncSettings.EntityName), entityName)
        Dim serviceUrl As String = CStr(IIf(tempUrl Is Nothing, GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSWebReferenceUrl), tempUrl))
        ' This first stage builds the proxy and the credentials. A malformed URL gives "Connection
        ' URI is not valid". An empty or non-numeric department, project or user id setting fails
        ' in Integer.Parse and ends in the second handler. Either way m_objService is reset, so
        ' the next Initialize starts over.
        Try
            'Gets web service and fills data, necessary for authentication of web service user.
            m_objService = m_serviceSoapFactory.Create(New Uri(serviceUrl), m_proxyManager.GetGlobalProxy())
            m_objAuthData = New psWS.AuthenticationData()
            'Sets data for user authentication on web service
            m_objAuthData.AppCode = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSAppCode)
            m_objAuthData.DeptId = Integer.Parse(GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSDeptId))
            ' Example: the project argument "12" gives ProjId 12 regardless of the psWSProjId
            ' setting. A non-numeric project argument fails here.
            m_objAuthData.ProjId = If(project Is Nothing, Integer.Parse(GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSProjId)), Integer.Parse(project))

            m_objAuthData.PassCode = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSPassCode)
            m_objAuthData.UserId = Integer.Parse(GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSUserId))

        Catch ex As UriFormatException
            m_objService = Nothing
            Throw New ZalnetiaException("Connection URI is not valid", ex)
        Catch ex As Exception
            m_objService = Nothing
            Throw New ZalnetiaException(String.Format("Failed to send authentication data to the ALM/QAComplete web service.{0}{1}", Environment.NewLine, ex.Message), ex)
        End Try
        Try
            ' This second stage talks to the service. The access check, time offset, metadata and
            ' the two preferences run in this order, and any failure resets m_objService and is
            ' rethrown as ZalnetiaException.
            If m_objService.Preferences_IsExtensionRestricted(m_objAuthData, My.Resources.HasAccessPrefCode) Then
                Throw New Exception("You are not authorized to use the brateRo extension of ALM/QAComplete.")
            End If
            ' GetServerTime needs m_objService and m_objAuthData, so it can only run after the
            ' first stage. Its offset is the one used by every later date conversion and by sync
            ' objects created afterwards.
            m_tspTimeZoneOffset = GetServerTime().Offset

            ' Metadata is loaded only here and reused by GetItemHistory and GetStatuses. Nothing
            ' in this class refreshes it later.
            Me._fieldsMetadata = Me.GetMetadata()


            ' Both preference codes are formatted with the entity name, so each entity type keeps
            ' its own pair. Blank values are skipped by SetPreferenceInSP.
            SetPreferenceInSP(String.Format(My.Resources.SyncingExternalMask, m_strEntityName), m_strSyncingExternalMask)
            SetPreferenceInSP(String.Format(My.Resources.SyncingBugTrackerName, m_strEntityName), m_strSyncingBugTrackerName)

        Catch ex As ServiceModel.FaultException
            m_objService = Nothing
            Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
        Catch ex As Web.Services.Protocols.SoapException
            m_objService = Nothing
            Throw New ZalnetiaException(ex.Detail.ChildNodes(0).Attributes(0).InnerText, ex)
        Catch ex As Exception
            m_objService = Nothing
            Throw New ZalnetiaException(ex.Message, ex)
        End Try
    End Sub

    Public Function GetStatuses() As String() Implements IQACSyncManager.GetStatuses
        ' Status lists come from a different place for each entity. Defects use the bug status
        ' call, test cases get none, and requirements use the list of values of the StatusCode
        ' field.
        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    Return m_objService.Bugs_GetStatuses(m_objAuthData)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    Throw New ZalnetiaException(String.Format("ALM/QAComplete Service error message: {0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText), ex)
                End Try
            Case "TestCases", "Test Cases"
                Return New String() {}
            Case "Requirements", "FunctionalSpecs"
                Try
                    Dim statusFieldMetadata As IQACFieldMetadata = Nothing
                    If Me._fieldsMetadata.ContainsKey("StatusCode") Then
                        statusFieldMetadata = Me._fieldsMetadata("StatusCode")
                    End If

                    ' The strings returned are the list's values, not its keys. A missing
                    ' StatusCode field or an empty list gives an empty array rather than an error.
                    If statusFieldMetadata IsNot Nothing AndAlso statusFieldMetadata.ListOfValues IsNot Nothing AndAlso statusFieldMetadata.ListOfValues.Any() Then
                        Return (From statusValue In statusFieldMetadata.ListOfValues
                                Select statusValue.Value).ToArray()
                    Else
                        Return New String() {}
                    End If
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    Throw New ZalnetiaException(String.Format("ALM/QAComplete Service error message: {0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText), ex)
                End Try
            Case Else
                ' Here an unknown entity name is an error, whereas AddItem returns an empty string
                ' and DeleteItem does nothing.
                Throw New ZalnetiaException("Unknown Entity Name")
        End Select
    End Function

    ''' <summary>
    ''' Sets enablement of syncing in external system and name of external system in QAComlete.
    ''' </summary>
    ''' <param name="PreferenceCode">Preference code</param>
    ''' <param name="PreferenceValue">Preference value</param>
    Private Sub SetPreferenceInSP(ByVal PreferenceCode As String, ByVal PreferenceValue As String)
        'if value is empty - no sense to update it. It means that field is not mapped.
        If Len(PreferenceValue.Trim()) = 0 Then
            Return
        End If
        Dim CurrentPreferenceValue As String
        Dim Preference As psWS.Preference
        Try
            ' The stored preference is read first, and a value is written only when the stored one
            ' is empty or different. For example, stored "X" with configured "Y" writes "Y", while
            ' "Y" with "Y" makes no call. Only connection failures are translated here; SOAP
            ' faults reach the handlers in Initialize.
            CurrentPreferenceValue = m_objService.Preferences_GetProjPreferenceByCode(m_objAuthData, PreferenceCode)
            If (Len(CurrentPreferenceValue) = 0) Or (Not (CurrentPreferenceValue = PreferenceValue)) Then
                Preference = New psWS.Preference()
                Preference.Code = PreferenceCode
                Preference.Value = PreferenceValue
                m_objService.Preferences_ProjPreferenceAdd(m_objAuthData, Preference)
            End If
        Catch ex As WebException
            Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' adds item to the ALM/QAComplete storage and returns id of the added item
    ''' </summary>
    ''' <param name="item">item to be added</param>
    ''' <returns>id of the stored item</returns>
    Public Function AddItem(ByVal item As ISyncObject) As String Implements IQACSyncManager.AddItem
        ' The id returned by the service is given back as text. An unknown entity name returns
        ' String.Empty instead of throwing.
        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    ' An empty item id tells ConvertToBug to build a new bug instead of loading an
                    ' existing one.
                    Dim zalnetiaObject As psWS.Bug = ConvertToBug(item, String.Empty)
                    Return m_objService.Bugs_Add(m_objAuthData, zalnetiaObject _
                                                                                        , String.Empty, String.Empty).ToString()
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As Web.Services.Protocols.SoapException
                    ' SOAP faults in AddItem become a plain Exception with the detail text, not a
                    ' ZalnetiaException.
                    Throw New Exception(String.Format("Failed to add an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "TestCases", "Test Cases"
                Try
                    'Adds test case
                    Return m_objService.TestCases_Add(m_objAuthData, ConvertToTestCase(item, String.Empty),
                                                                     String.Empty, String.Empty, String.Empty).ToString()
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As Web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to add an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    Return m_objService.FunctionalSpecs_Add(m_objAuthData, ConvertToRequirement(item, String.Empty),
                                                                     String.Empty, String.Empty).ToString()
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As Web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to add an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' AddDataToEntityObject invokes this through reflection, with T closed over the target
    ''' property type. Nothing gives T's default value. Otherwise CType applies Visual Basic's
    ''' runtime conversion rules, so the string "5" becomes Integer 5.
    ''' </summary>
    Public Shared Function MakeCast(Of T)(ByRef o As Object) As T
        If o Is Nothing Then
            Return Nothing
        End If
        Return CType(o, T)
    End Function

    ''' <summary>
    ''' Method converting text from one item to requirement
    ''' </summary>
    ''' <param name="spObject">item of text for converting</param>
    ''' <returns>function returning object FunctionalSpec</returns>
    Private Function ConvertToRequirement(ByVal spObject As ISyncObject, ByVal itemId As String, Optional ByVal isUpdateOriginalId As Boolean = False) As psWS.FunctionalSpec
        Dim requirementToUpdate As psWS.FunctionalSpec
        ' An id that is empty or Nothing means create, because Len returns 0 for both. A new
        ' requirement then gets OriginalId from the source item's id, left at 0 when that id is
        ' not numeric. A non-empty id loads the existing requirement, and Integer.Parse throws if
        ' the id is not numeric.
        If Len(itemId) = 0 Then
            ''' Creation new requirement
            requirementToUpdate = New psWS.FunctionalSpec
            Integer.TryParse(spObject.SyncObjectId, requirementToUpdate.OriginalId)
        Else
            ''' Update requirement
            Try
                'Loads requirement for update requirement
                requirementToUpdate = m_objService.FunctionalSpecs_Load(m_objAuthData, Integer.Parse(itemId))
            Catch ex As WebException
                Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
            End Try
            ' In link-only mode, OriginalId is taken from the source's OriginalId field. No other
            ' data is copied, so the update changes only the link.
            If isUpdateOriginalId Then
                Integer.TryParse(spObject.GetFieldValue(My.Resources.OriginalId), requirementToUpdate.OriginalId)
            End If

        End If
        ' Otherwise every source field is parsed and set onto the new or loaded object,
        ' overwriting the values that were loaded.
        If Not isUpdateOriginalId Then
            '' updating all data for requirement
            AddDataToEntityObject(spObject, requirementToUpdate, GetType(psWS.FunctionalSpec))
        End If

        Return requirementToUpdate
    End Function

    ''' <summary>
    ''' Method converting text from one item to bug
    ''' </summary>
    ''' <param name="SPObject">item of text for converting</param>
    ''' <returns>function returning object Bug</returns>
    Private Function ConvertToBug(ByVal SPObject As ISyncObject, ByVal IdItem As String, Optional ByVal IsUpdateOriginalId As Boolean = False) As psWS.Bug
        Dim objBugUpdate As psWS.Bug
        ' Same create-or-update rule as ConvertToRequirement. An empty id builds a new bug with
        ' OriginalId taken from the source id; any other id loads the existing bug, and only
        ' WebException is translated.
        If Len(IdItem) = 0 Then
            ''' Insertion new defect
            objBugUpdate = New psWS.Bug
            Integer.TryParse(SPObject.SyncObjectId, objBugUpdate.OriginalId)
        Else
            ''' Update defect
            Try
                'Defect load for update defect
                objBugUpdate = m_objService.Bugs_Load(m_objAuthData, Integer.Parse(IdItem))
            Catch ex As WebException
                Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
            End Try
            If IsUpdateOriginalId Then
                Integer.TryParse(SPObject.GetFieldValue(My.Resources.OriginalId), objBugUpdate.OriginalId)
            End If
        End If

        If Not IsUpdateOriginalId Then
            '' updating all data for defect
            AddDataToEntityObject(SPObject, objBugUpdate, GetType(psWS.Bug))
        End If

        Return objBugUpdate
    End Function

    ''' <summary>
    ''' Method confirming text from one item for TestCases
    ''' </summary>
    ''' <param name="SPObject">item of text for converting</param>
    ''' <param name="IDItem">is an item of ID</param>
    ''' <returns>function return TestCase</returns>
    Private Function ConvertToTestCase(ByVal SPObject As ISyncObject, ByVal IDItem As String, Optional ByVal IsUpdateOriginalId As Boolean = False) As psWS.TestCase
        Dim objTestCaseUpdate As psWS.TestCase
        ' Same scheme for test cases, except that link-only mode takes OriginalId from the
        ' source's SyncObjectId rather than from its OriginalId field.
        If Len(IDItem) = 0 Then
            objTestCaseUpdate = New psWS.TestCase
            Integer.TryParse(SPObject.SyncObjectId, objTestCaseUpdate.OriginalId)
        Else
            'if IdItem not empty - methodUpdateTestCase
            Try
                objTestCaseUpdate = m_objService.TestCases_Load(m_objAuthData, Integer.Parse(IDItem))
            Catch ex As WebException
                Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
            End Try
            If IsUpdateOriginalId Then
                Integer.TryParse(SPObject.SyncObjectId, objTestCaseUpdate.OriginalId)
            End If
        End If
        If Not IsUpdateOriginalId Then
            AddDataToEntityObject(SPObject, objTestCaseUpdate, GetType(psWS.TestCase))
        End If
        Return objTestCaseUpdate
    End Function

    ''' <summary>
    ''' Each character at or above 128 is replaced with a decimal numeric reference made from the
    ''' AmpersandAndSharp and SemiColumn resources, and ASCII characters are kept. Example: "é",
    ''' code 233, becomes the prefix, then "233", then the suffix. A surrogate pair is combined into
    ''' one code point, such as 128512 for U+1F600, and the loop index skips its low half.
    ''' </summary>
    Private Function ConvertLettersToUnicodeCode(value As String) As String
        If value Is Nothing Then
            Return Nothing
        End If

        Dim u As Integer
        Dim m As New StringBuilder()
        For i = 0 To value.Count - 1
            If Char.IsSurrogatePair(value, i) Then
                u = Char.ConvertToUtf32(value, i)
                i += 1
            Else
                u = AscW(value(i))
            End If
            If u >= 128 Then
                m.Append(My.Resources.AmpersandAndSharp + u.ToString() + My.Resources.SemiColumn)
            Else
                m.Append(value(i))
            End If
        Next
        Return m.ToString()
    End Function

    ''' <summary>
    ''' Turns a value read from a service object into its internal string form, choosing the branch
    ''' by the mapped type name. Nothing stays Nothing. Any conversion error is logged and also
    ''' yields Nothing, so one bad field does not stop an item from loading.
    ''' </summary>
    Private Function ParseFieldValueByTypeToSyncObject(ByVal spFieldName As String, ByVal spFieldValue As Object, ByVal spFieldType As String) As String
        Dim Result As String = Nothing
        'ALM/QAComplete is a web service and its date format is ALM/QAComplete's I need the date in this format for comparing date last update field
        Dim dateFieldDateTime As Date
        'Check and get a value of data field in the IDEA format
        Try
            If spFieldValue Is Nothing Then
                Result = Nothing
                Return Result
            End If
            Select Case spFieldType
                Case "StringArray"
                    Result = spFieldValue.ToString()

                Case "String"
                    ' Blank or whitespace-only text becomes Nothing in the String, RichText,
                    ' Numeric and Lookup branches.
                    If Len(spFieldValue.ToString().Trim) = 0 Then
                        Result = Nothing
                    Else
                        ' HTML entities coming from the service are decoded here. On the way
                        ' back, values are encoded by ConvertLettersToUnicodeCode. WebUtility, as
                        ' HttpUtility on Mono swaps in the web configuration system and the
                        ' program's app.config (connection strings, PsWsSoap binding) is lost.
                        Result = WebUtility.HtmlDecode(spFieldValue.ToString())
                    End If

                Case "RichText"
                    If Len(spFieldValue.ToString().Trim) = 0 Then
                        Result = Nothing
                    Else
                        Result = WebUtility.HtmlDecode(spFieldValue.ToString())
                        ' Order matters. A line feed already followed by the HtmlTagBr text is
                        ' collapsed first so it does not produce two tags. Then the CRLF pair
                        ' is replaced, then any remaining LF, so "a", CR, LF, "b" gets one tag
                        ' and no stray CR.
                        Result = Result.Replace(vbLf + My.Resources.HtmlTagBr, My.Resources.HtmlTagBr)
                        Result = Result.Replace(vbCr + vbLf, My.Resources.HtmlTagBr)
                        Result = Result.Replace(vbLf, My.Resources.HtmlTagBr)
                        '' here we can add any other translations
                    End If

                Case "DateTime"
                    ' A Date value is taken directly, a blank value counts as Date.MinValue, and
                    ' other text is parsed with en-US rules. Date.MinValue then becomes Nothing.
                    If TypeOf spFieldValue Is Date Then
                        dateFieldDateTime = CType(spFieldValue, Date)
                    ElseIf String.IsNullOrWhiteSpace(spFieldValue.ToString()) Then
                        dateFieldDateTime = Date.MinValue
                    Else
                        dateFieldDateTime = Date.Parse(spFieldValue.ToString(), New CultureInfo(My.Resources.enUS))
                    End If
                    If dateFieldDateTime = Date.MinValue Then
                        Result = Nothing
                    Else
                        ' The server offset is subtracted before formatting. Example: 10:00 read
                        ' from the service with an offset of -05:00 is stored as 15:00, and
                        ' ParseFieldValueByTypeFromSyncObject adds the offset back when writing.
                        Result = (dateFieldDateTime - m_tspTimeZoneOffset).ToString(My.Resources.ConditionDateTimeFormat, New System.Globalization.CultureInfo(My.Resources.enUS))
                    End If

                Case "Numeric"
                    If Len(spFieldValue.ToString().Trim) = 0 Then
                        Result = Nothing
                    Else
                        ' The number is re-formatted with en-US rules, so "3.50" becomes "3.5".
                        ' NumberStyles.Float allows no thousands separator, so "1,000" fails here
                        ' and is logged and returned as Nothing.
                        Result = Double.Parse(spFieldValue.ToString(), System.Globalization.NumberStyles.Float, New CultureInfo(My.Resources.enUS)).ToString((New CultureInfo(My.Resources.enUS)))
                    End If

                Case "Lookup"
                    If Len(spFieldValue.ToString().Trim) = 0 Then
                        Result = Nothing
                    Else
                        Result = spFieldValue.ToString()
                    End If
                Case "User"
                    ''' customUser and OriginalApiUser are user field. Here I change only these fields
                    ''' OriginalApiUser fields have ID of user, and customUser fields have "LastName, FirstName" 
                    ''' because original fields for customUser can't contain two value. Original field Assigned1 contain only one.
                    If spFieldName.ToLower.Contains("custom") Then
                        ' Only user fields whose name contains "custom", in any case, are
                        ' translated; other user fields keep their value as text. The text is
                        ' split on ", " into at most three parts, with empty parts dropped. "Doe,
                        ' John" matches a project user by last and first name and "Doe" by last
                        ' name only, ignoring case. The first match supplies the user id, and text
                        ' with no match is kept unchanged.
                        Dim arrLastNameFirstName As String() = spFieldValue.ToString().Split(New String() {", "}, 3, System.StringSplitOptions.RemoveEmptyEntries)
                        'IN ZALNETIA We can not find for UserID sending LastName or firstName
                        Dim ArrUsersOfProject = GetUsersArr.ToArray

                        Dim oUSER As psWS.User = Nothing
                        If arrLastNameFirstName.Count > 1 Then
                            oUSER = (From usr As psWS.User In ArrUsersOfProject
                                     Where (usr.LastName.ToLower() = arrLastNameFirstName(0).ToLower() AndAlso usr.FirstName.ToLower = arrLastNameFirstName(1).ToLower())).FirstOrDefault

                        ElseIf arrLastNameFirstName.Count > 0 Then
                            oUSER = (From usr As psWS.User In ArrUsersOfProject
                                     Where (usr.LastName.ToLower = arrLastNameFirstName(0).ToLower)).FirstOrDefault
                        End If

                        If oUSER IsNot Nothing Then
                            Result = oUSER.UserId.ToString()
                        Else
                            Result = spFieldValue.ToString()
                        End If
                    Else
                        Result = spFieldValue.ToString()
                    End If

                Case Else
                    Result = spFieldValue.ToString()

            End Select
        Catch ex As Exception
            Dim strMessage As String
            strMessage =
                String.
                    Format(
                        "Failed to convert the value of the {0} fied ({1}) to the {2} type (converting an ALM/QAComplete item to internal data). {3}",
                        spFieldName, spFieldValue.ToString().ToString((New CultureInfo(My.Resources.enUS))), spFieldType, ex.Message)
            m_logManager.WriteMessageToLog(strMessage, "Parse", "Failure")
            Return Nothing
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Converts an internal string back to the object a service property expects. When a field's
    ''' lower-cased name matches either custom-field pattern in resources, a value that is Nothing
    ''' or blank is sent as String.Empty. Other fields get Nothing, 0 or Date.MinValue instead.
    ''' </summary>
    Private Function ParseFieldValueByTypeFromSyncObject(ByVal spFieldName As String, ByVal spFieldValue As String, ByVal spFieldType As String) As Object
        Dim Result As Object = Nothing
        Dim dateFieldDateTime As DateTime
        'Check value for data field and bring it to the ALM/QAComplete format.
        If spFieldValue Is Nothing Then
            If spFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower OrElse spFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                Result = String.Empty
            Else
                Result = Nothing
            End If
        Else
            Select Case spFieldType
                Case "StringArray"
                    ' A blank StringArray value stays Nothing whatever the field name.
                    If (Not String.IsNullOrWhiteSpace(spFieldValue)) Then
                        Result = spFieldValue
                    End If
                Case "RichText", "String"
                    If Len(spFieldValue.Trim) = 0 Then
                        If spFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower OrElse spFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                            Result = String.Empty
                        Else
                            Result = Nothing
                        End If
                    Else
                        ' Characters at or above 128 are turned into numeric references first. The
                        ' angle-bracket replacements for the field's type are applied afterwards.
                        Dim ConvertedLettersToUnicodeCode = ConvertLettersToUnicodeCode(spFieldValue)
                        Result = ReplaceGreaterAndSmallerCharacters(spFieldType, ConvertedLettersToUnicodeCode)
                    End If
                Case "DateTime"
                    ' Custom DateTime fields are sent as text in the DateTimeFormat resource
                    ' format, while built-in ones are sent as Date values. Both parse the
                    ' ConditionDateTimeFormat that the reading side writes and add the server
                    ' offset back. Example: a stored 15:00 with an offset of -05:00 is written as
                    ' 10:00.
                    If spFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower OrElse spFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                        If String.IsNullOrWhiteSpace(spFieldValue) Then
                            Result = String.Empty
                        Else
                            dateFieldDateTime = Date.ParseExact(spFieldValue, My.Resources.ConditionDateTimeFormat, New CultureInfo(My.Resources.enUS), DateTimeStyles.None)
                            Result = (dateFieldDateTime + m_tspTimeZoneOffset).ToString(My.Resources.DateTimeFormat, (New CultureInfo(My.Resources.enUS)))
                        End If
                    Else
                        If String.IsNullOrWhiteSpace(spFieldValue) Then
                            ' A blank date on a built-in field is sent as Date.MinValue.
                            Result = Date.MinValue
                        Else
                            dateFieldDateTime = Date.ParseExact(spFieldValue, My.Resources.ConditionDateTimeFormat, New CultureInfo(My.Resources.enUS), DateTimeStyles.None)
                            Result = dateFieldDateTime + m_tspTimeZoneOffset
                        End If
                    End If

                Case "Numeric"
                    If Len(spFieldValue.Trim) = 0 Then
                        If spFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower OrElse spFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                            Result = String.Empty
                        Else
                            ' Blank numbers on built-in fields become 0, as do blank lookups
                            ' below.
                            Result = 0
                        End If
                    Else
                        ' A non-blank number is parsed and re-formatted with en-US rules, so the
                        ' result is still a string. MakeCast later converts it to the property
                        ' type.
                        Result = Double.Parse(spFieldValue, System.Globalization.NumberStyles.Float, New CultureInfo(My.Resources.enUS)).ToString((New CultureInfo(My.Resources.enUS)))
                    End If

                Case "Lookup"
                    If Len(spFieldValue.Trim) = 0 Then
                        If spFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower OrElse spFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                            Result = String.Empty
                        Else
                            Result = 0
                        End If
                    Else
                        Result = spFieldValue
                    End If
                Case "User"
                    ''' customUser and OriginalApiUser are user field. Here I change only customUser field
                    ''' OriginalApiUser fields have ID of user, and customUser fields have "LastName, FirstName" 
                    ''' customUser must be recorded as ID of ZALNETIA user. That I look for ID of user on it
                    If spFieldName.ToLower.Contains("custom") Then
                        ' This is the reverse of the reading side: a numeric value is looked up by
                        ' user id and sent as "LastName, FirstName". For example, "42" for user
                        ' Doe John becomes "Doe, John". A non-numeric value or an unknown id is
                        ' passed through unchanged.
                        Dim UserId As Integer
                        Dim ArrUsersOfProject = GetUsersArr()
                        If Integer.TryParse(spFieldValue, UserId) Then
                            Dim user = (From usr As psWS.User In ArrUsersOfProject
                                                   Where usr.UserId = UserId).FirstOrDefault()
                            If user IsNot Nothing Then
                                Result = String.Format("{0}, {1}", user.LastName, user.FirstName)
                            Else
                                Result = spFieldValue
                            End If
                        Else
                            Result = spFieldValue
                        End If
                    Else
                        Result = spFieldValue
                    End If
                Case Else
                    Result = spFieldValue
            End Select
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Copies every field of the sync object onto a service object by reflection, matching property
    ''' names without regard to case. Fields with no matching property are skipped. A field that
    ''' fails to parse or cast is logged and cleared, and the loop continues with the remaining
    ''' fields.
    ''' </summary>
    Private Sub AddDataToEntityObject(ByVal SPObject As ISyncObject, ByVal EntityObject As Object, ByVal objType As Type)
        Dim keys As List(Of String)
        Dim bndFlags As System.Reflection.BindingFlags
        Dim objPropertyType As Type
        Dim objParseData As Object
        Dim strFieldName As String = String.Empty
        Dim strMesageError As String
        Dim nameOfFunc As String = String.Empty
        Dim CurrentCultureInfoName As String = My.Application.Culture.Name
        'get all fields from this item
        keys = SPObject.GetKeys()
        bndFlags = System.Reflection.BindingFlags.Public Or
                          System.Reflection.BindingFlags.Instance Or
                          System.Reflection.BindingFlags.IgnoreCase

        For Each key As String In keys
            Try
                ' Fields with a mapped type are converted by ParseFieldValueByTypeFromSyncObject.
                ' Unmapped fields pass through as the raw string.
                strFieldName = key
                ' Check field type before parse and update value, if it need
                If m_dicFieldsNameAndType.ContainsKey(strFieldName) Then
                    Try
                        objParseData = ParseFieldValueByTypeFromSyncObject(strFieldName, SPObject.GetFieldValue(strFieldName), m_dicFieldsNameAndType(strFieldName))
                    Catch ex As Exception
                        ' write exception to LOG
                        nameOfFunc = "Parse"
                        ' The conversion error is rethrown with the field, value and type, so the
                        ' outer handler logs it under Parse.
                        strMesageError =
                            String.Format(
                                "Failed to convert the value of the {0} field ({1}) to the {2} type (converting internal data to the ALM/QAComplete format). {3}",
                                strFieldName, SPObject.GetFieldValue(strFieldName).ToString().ToString((New CultureInfo(My.Resources.enUS))), m_dicFieldsNameAndType(strFieldName).ToString().ToString((New CultureInfo(My.Resources.enUS))), ex.Message)
                        Throw New Exception(strMesageError)
                    End Try
                Else
                    objParseData = SPObject.GetFieldValue(strFieldName)
                End If

                ' Check field to read only
                ' if need to change value - changed here
                If objType.GetProperty(strFieldName, bndFlags) IsNot Nothing Then
                    If objParseData IsNot Nothing Then
                        ' For a Nullable property the cast targets the underlying type, so
                        ' Nullable(Of Integer) becomes Integer.
                        objPropertyType = objType.GetProperty(strFieldName, bndFlags).PropertyType
                        If objPropertyType.GetGenericArguments.Count > 0 Then
                            objPropertyType = objPropertyType.GetGenericArguments().Single
                        End If
                        Try
                            ' The application culture is switched to en-US around the cast, so
                            ' Visual Basic's culture-dependent string conversion reads the en-US
                            ' text produced by the parse step, such as "3.5" into Double. Finally
                            ' restores the previous culture even when the cast fails.
                            My.Application.ChangeCulture(My.Resources.enUS)
                            ' The shared generic cast method is found by the name held in the
                            ' MakeCast resource and is closed over the target type.
                            Dim makeCastMethod = Me.GetType().GetMethod(My.Resources.MakeCast).MakeGenericMethod(objPropertyType)
                            Try

                                objParseData = makeCastMethod.Invoke(Nothing, New Object() {objParseData})
                            Catch ex As Exception
                                ' write exception to LOG
                                nameOfFunc = "Cast"
                                strMesageError = String.Format("Cannot convert the value of the {0} field ({1}) to the {2} type. {3}", strFieldName, objParseData.ToString().ToString((New CultureInfo(My.Resources.enUS))), objPropertyType.ToString().ToString((New CultureInfo(My.Resources.enUS))), ex.Message)
                                Throw New Exception(strMesageError)
                            End Try
                        Finally
                            My.Application.ChangeCulture(CurrentCultureInfoName)
                        End Try


                    ElseIf strFieldName.ToLower() = "description" Then
                        ' When the value is Nothing and the field is Description, the placeholder
                        ' text is sent instead of an empty description.
                        objParseData = "No description"
                    End If
                End If

            Catch ex As Exception
                ' write to LOG
                m_logManager.WriteMessageToLog(ex.Message, nameOfFunc, "Failure")
                ' After a failure, custom fields are cleared with String.Empty and other fields
                ' with Nothing, and nameOfFunc tells the log whether parsing or casting failed.
                ' The SetValue after this block then writes that value, and its null-conditional
                ' call skips fields with no matching property.
                If strFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower OrElse strFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                    objParseData = String.Empty
                Else
                    objParseData = Nothing
                End If
            End Try
            'update field to entityObject
            objType.GetProperty(strFieldName, bndFlags)?.SetValue(EntityObject, objParseData, Nothing)

        Next
    End Sub


    ''' <summary>
    ''' marks item as deleted by id of the item
    ''' </summary>
    ''' <param name="itemId">id of item to be deleted</param>
    Public Sub DeleteItem(ByVal itemId As String) Implements IQACSyncManager.DeleteItem
        ' An unknown entity name does nothing here.
        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    'Delete defect from base.
                    m_objService.Bugs_Delete(m_objAuthData, Integer.Parse(itemId))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    ' For bugs only, a SOAP fault whose Actor equals the InternalException
                    ' resource is reported as NotFindItemToDeleteException instead of a plain
                    ' Exception.
                    If ex.Actor = My.Resources.InternalException Then
                        Throw New NotFindItemToDeleteException(String.Format("Unable to find the work item to be deleted: Id={0}.", itemId), ex)
                    Else
                        Throw New Exception(String.Format("Failed to delete an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                    End If
                End Try
            Case "TestCases", "Test Cases"
                Try
                    m_objService.TestCases_Delete(m_objAuthData, Integer.Parse(itemId))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to delete an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    'Delete requirement from base.
                    m_objService.FunctionalSpecs_Delete(m_objAuthData, Integer.Parse(itemId))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to delete an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Updates the item and sets the value of the field holding the id of the linked item from external storage
    ''' </summary>
    ''' <param name="syncObject">item to be updated</param>
    ''' <param name="idItem">current id of the item</param>
    Public Sub UpdateItem(syncObject As ISyncObject, idItem As String, Optional isUpdateOriginalId As Boolean = False) Implements IQACSyncManager.UpdateItem
        ' Each branch builds the service object through the matching ConvertTo method, which loads
        ' the existing item first, and then sends it back. An unknown entity name does nothing.
        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    ' With isUpdateOriginalId only the link id changes; otherwise all of the
                    ' item's fields that have a matching property are overwritten.
                    Dim bgObject As psWS.Bug = ConvertToBug(syncObject, idItem, isUpdateOriginalId)
                    'Updates defect from base.
                    m_objService.Bugs_Update(m_objAuthData, bgObject, String.Empty)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to update an ALM/QAComplete item.{0}{1}", ex.Message, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "TestCases", "Test Cases"
                Try
                    'Update test case by ID id for addition OriginalId value
                    m_objService.TestCases_Update(m_objAuthData, ConvertToTestCase(syncObject, idItem, isUpdateOriginalId),
                                                                                String.Empty, String.Empty)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to update an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    'Updates requirement from base.
                    m_objService.FunctionalSpecs_Update(m_objAuthData, ConvertToRequirement(syncObject, idItem, isUpdateOriginalId), String.Empty)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to update an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Reads each public property of a service object and keeps only those listed in the field type
    ''' dictionary or named like the last-update field, which is always converted as DateTime.
    ''' Values pass through ParseFieldValueByTypeToSyncObject, so every stored value is a string or
    ''' Nothing.
    ''' </summary>
    Private Overloads Function ConvertFromSpEntity(objectId As Integer, spObject As Object, objectType As System.Type) As ISyncObject
        Dim syncObject As ISyncObject
        syncObject = New SPSyncObject(m_strEntityName, objectId.ToString(), m_strDateUpdatedFieldName, m_tspTimeZoneOffset)
        Dim fieldType As String
        'Here get all fields entityObject and add data in SyncObject.
        For Each fieldObject As PropertyInfo In objectType.GetProperties
            If m_dicFieldsNameAndType.ContainsKey(fieldObject.Name) Or (fieldObject.Name.ToLower = m_strDateUpdatedFieldName.ToLower) Then
                If fieldObject.Name.ToLower = m_strDateUpdatedFieldName.ToLower Then
                    fieldType = "DateTime"
                Else
                    fieldType = m_dicFieldsNameAndType.Item(fieldObject.Name)
                End If
                'All data from ZALNETIA convert to String
                Dim value As String = ParseFieldValueByTypeToSyncObject(fieldObject.Name, fieldObject.GetValue(spObject, Nothing), fieldType)

                syncObject.SetFieldValue(fieldObject.Name, value)
            End If
        Next
        Return syncObject
    End Function

    ''' <summary>
    ''' Converts the note entity object to the internal representation
    ''' </summary>
    ''' <param name="note">note to be converted</param>
    ''' <returns>properly filled SyncObject</returns>
    Private Function ConvertFromNote(note As psWS.Notes) As ISyncObject
        ' Unlike ConvertFromSpEntity, every public property of the note is copied, not only the
        ' mapped ones. Only the last-update property is converted as a date.
        Dim syncObject As ISyncObject = New SPSyncObject(m_strEntityName, note.NotesId.ToString(),
                                                     m_strDateUpdatedFieldName, m_tspTimeZoneOffset)
        For Each columnInfo As PropertyInfo In GetType(psWS.Notes).GetProperties()
            Dim fieldName As String = columnInfo.Name
            Dim value As Object = columnInfo.GetValue(note, Nothing)
            If [String].Equals(columnInfo.Name, m_strDateUpdatedFieldName, StringComparison.InvariantCultureIgnoreCase) Then
                value = ParseFieldValueByTypeToSyncObject(fieldName, value, "DateTime")
            End If
            If value IsNot Nothing Then
                syncObject.SetFieldValue(fieldName, value.ToString())
            Else
                syncObject.SetFieldValue(fieldName, Nothing)
            End If
        Next
        Return syncObject
    End Function

    ''' <summary>
    ''' These three wrappers supply the id property and the reflected type that ConvertFromSpEntity
    ''' needs for each entity.
    ''' </summary>
    Private Function ConvertFromBug(ByRef objBug As psWS.Bug) As ISyncObject
        Return ConvertFromSpEntity(objBug.BugId, objBug, GetType(psWS.Bug))
    End Function

    Private Function ConvertFromTestCase(objTestCase As psWS.TestCase) As ISyncObject
        Return ConvertFromSpEntity(objTestCase.TestCaseId, objTestCase, GetType(psWS.TestCase))
    End Function

    Private Function ConvertFromRequirement(ByRef objRequirement As psWS.FunctionalSpec) As ISyncObject
        Return ConvertFromSpEntity(objRequirement.FunctSpecId, objRequirement, GetType(psWS.FunctionalSpec))
    End Function

    ''' <summary>
    ''' Loads array of items from ALM/QAComplete, starting with specific date.
    ''' </summary>
    ''' <param name="dateFrom">date to start with</param>
    ''' <returns>collection of items</returns>
    Public Function GetItemsFromDate(dateFrom As DateTimeOffset) As List(Of ISyncObject) Implements IQACSyncManager.GetItemsFromDate
        Dim arrBugs As psWS.Bug()
        Dim arrRequirements As psWS.FunctionalSpec()
        Dim arrTestCases As psWS.TestCase()
        Dim externalSyncingActivated As Boolean = False
        Dim pageSize As Integer = 10
        Dim startPage As Integer = 1
        Try
            ' A non-blank SyncingExternalMask setting switches the load to the condition that also
            ' returns items with no update date.
            If Len(GetSettingValue(My.Resources.ZALNETIASyncSettings.SyncingExternalMask).Trim) <> 0 Then
                externalSyncingActivated = True
            Else
                externalSyncingActivated = False
            End If
        Catch ex As Exception
            externalSyncingActivated = False
        End Try

        Dim sWatch As System.Diagnostics.Stopwatch = New System.Diagnostics.Stopwatch()
        sWatch.Start()

        Dim listOfSyncObjects As List(Of ISyncObject) = New List(Of ISyncObject)()
        Dim dateToLoad As Date
        ' DateTimeOffset.MinValue means a full load and is replaced by 1900-01-01. Otherwise the
        ' UTC time is shifted into server time. Example: 15:00 UTC with an offset of -05:00 gives
        ' 10:00 in the condition.
        If dateFrom = DateTimeOffset.MinValue Then
            dateToLoad = New DateTime(1900, 1, 1)
        Else
            dateToLoad = dateFrom.UtcDateTime + m_tspTimeZoneOffset
        End If

        Dim selectCommand As String

        '' If Syncing external ("SyncingExternal" is defined), then we will not use empty "lastModified" field case
        '' as seems that in a case with the empty "lastModified" LoadByCriteria in a loop can return the same items (sometimes it happened).
        '' We load items with not empty "lastModified" field
        If Not externalSyncingActivated Then
            ' Normal mode uses a greater-than condition on the update date. External mode uses the
            ' GtOrEquOrNull template, which also takes the OriginalId resource and 0 as arguments.
            selectCommand = String.Format(My.Resources.XMLConditionGT, My.Resources.SPDateUpdated, dateToLoad.ToString(My.Resources.ConditionDateTimeFormat, New CultureInfo(My.Resources.enUS)))
        Else
            '' In a case with Syncing external we will load items with the condition "greater or equal lastModified" or empty "lastModified" field
            selectCommand = String.Format(My.Resources.XMLConditionGtOrEquOrNull, My.Resources.SPDateUpdated, dateToLoad.ToString(My.Resources.ConditionDateTimeFormat, New CultureInfo(My.Resources.enUS)), My.Resources.OriginalId, 0)
        End If

        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Dim sortName As String

                Try
                    sortName = My.Resources.SPBugId
                    ' Pages of 10, sorted by id, are requested from page 1 upward until an empty
                    ' page comes back. Each item costs one extra lock check, and locked items are
                    ' logged and left out of the result.
                    arrBugs = m_objService.Bugs_LoadByCriteria(m_objAuthData, selectCommand, sortName, pageSize, startPage)

                    While arrBugs.Count > 0
                        For Each bug In arrBugs
                            ''' not load locked items 
                            If Not m_objService.Locks_CheckLock(m_objAuthData, My.Resources.SPBugs, bug.BugId) Then
                                listOfSyncObjects.Add(ConvertFromBug(bug))
                            Else
                                m_logManager.WriteMessageToLog(String.Format("Item with Id {0} is locked, skipping.", bug.BugId), "Load", "Information")
                            End If
                        Next
                        startPage += 1
                        arrBugs = m_objService.Bugs_LoadByCriteria(m_objAuthData, selectCommand, sortName, pageSize, startPage)
                    End While
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As ServiceModel.FaultException
                    Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
                Catch ex As Web.Services.Protocols.SoapException
                    Throw New ZalnetiaException(String.Format("Failed to find and load items by criteria.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "TestCases", "Test Cases"
                Dim sortName As String
                Try
                    sortName = My.Resources.SPTestCaseId
                    arrTestCases = m_objService.TestCases_LoadByCriteria(m_objAuthData, selectCommand, sortName, pageSize, startPage)
                    ' Same paging and lock-skipping loop as for bugs, using the test case lock and
                    ' sort resources.
                    While arrTestCases.Count > 0
                        For Each testCase In arrTestCases
                            ''' not load locked items 
                            If Not m_objService.Locks_CheckLock(m_objAuthData, My.Resources.SPTestCases, testCase.TestCaseId) Then
                                listOfSyncObjects.Add(ConvertFromTestCase(testCase))
                            Else
                                m_logManager.WriteMessageToLog(String.Format("Item with Id {0} is locked, skipping.", testCase.TestCaseId), "Load", "Information")
                            End If
                        Next
                        startPage += 1
                        arrTestCases = m_objService.TestCases_LoadByCriteria(m_objAuthData, selectCommand, sortName, pageSize, startPage)

                    End While
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As ServiceModel.FaultException
                    Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
                Catch ex As web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to find and load test cases by criteria.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Dim sortName As String

                Try
                    sortName = "FunctSpecId"
                    arrRequirements = m_objService.FunctionalSpecs_LoadByCriteria(m_objAuthData, selectCommand, sortName, pageSize, startPage)

                    While arrRequirements.Count > 0
                        For Each requirement In arrRequirements
                            ''' not load locked items 
                            If Not m_objService.Locks_CheckLock(m_objAuthData, "FunctionalSpecs", requirement.FunctSpecId) Then
                                listOfSyncObjects.Add(ConvertFromRequirement(requirement))
                            Else
                                m_logManager.WriteMessageToLog(String.Format("Item with Id {0} is locked, skipping.", requirement.FunctSpecId), "Load", "Information")
                            End If
                        Next
                        startPage += 1
                        arrRequirements = m_objService.FunctionalSpecs_LoadByCriteria(m_objAuthData, selectCommand, sortName, pageSize, startPage)

                    End While
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As ServiceModel.FaultException
                    Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
                Catch ex As web.Services.Protocols.SoapException
                    Throw New Exception(String.Format("Failed to find and load requirements by criteria.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
        End Select

        sWatch.Stop()
        ' The elapsed seconds are rounded to a whole number for the log. An unknown entity name
        ' matches no case, so the method returns an empty list.
        m_logManager.WriteMessageToLog(String.Format("Loaded {0} records for {1} seconds from ALM/QAComplete.", listOfSyncObjects.Count, sWatch.Elapsed.TotalSeconds.ToString("#0", (New CultureInfo(My.Resources.enUS)))), "Load", "Information")
        Return listOfSyncObjects

    End Function


    Public Function GetItem(itemId As String) As ISyncObject Implements IQACSyncManager.GetItem
        Dim responseObject As ISyncObject
        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    ' Each branch loads one item by numeric id and converts it. Every failure,
                    ' including a non-numeric id, becomes a ZalnetiaException or a
                    ' ConnectionException. An unknown entity name returns Nothing.
                    responseObject = Me.ConvertFromBug(m_objService.Bugs_Load(m_objAuthData, Integer.Parse(itemId)))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As ServiceModel.FaultException
                    Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
                Catch ex As Web.Services.Protocols.SoapException
                    Throw New ZalnetiaException(String.Format("Failed to obtain information on an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                Catch ex As Exception
                    Throw New ZalnetiaException(String.Format("Failed to obtain information on an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Message))
                End Try
            Case "TestCases", "Test Cases"
                Try
                    responseObject = Me.ConvertFromTestCase(m_objService.TestCases_Load(m_objAuthData, Integer.Parse(itemId)))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As ServiceModel.FaultException
                    Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
                Catch ex As Web.Services.Protocols.SoapException
                    Throw New ZalnetiaException(String.Format("Failed to obtain information on an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                Catch ex As Exception
                    Throw New ZalnetiaException(String.Format("Failed to obtain information on an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Message))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    responseObject = Me.ConvertFromRequirement(m_objService.FunctionalSpecs_Load(m_objAuthData, Integer.Parse(itemId)))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As ServiceModel.FaultException
                    Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
                Catch ex As Web.Services.Protocols.SoapException
                    Throw New ZalnetiaException(String.Format("Failed to obtain information on an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                Catch ex As Exception
                    Throw New ZalnetiaException(String.Format("Failed to obtain information on an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Message))
                End Try
            Case Else
                Return Nothing
        End Select
        Return responseObject
    End Function

    Public Function GetServerTime() As DateTimeOffset Implements IQACSyncManager.GetServerTime
        Dim sp_serverTime As psWS.ServerProperty
        Dim intSpServerOffsetInSecs As Integer
        Dim intSpServerOffsetInMins As Integer
        Dim tspSpServerOffset As System.TimeSpan
        Dim returnOffset As DateTimeOffset
        Try
            sp_serverTime = m_objService.ServerProperties_GetServerProperties(m_objAuthData)
            ' The offset in seconds is rounded to whole minutes and its sign is flipped.
            ' Convert.ToInt32 rounds halves to even, and DateTimeOffset accepts only whole-minute
            ' offsets. Example: 18000 gives -05:00, while 90 is 1.5 minutes, rounds to 2 and gives
            ' -00:02.
            intSpServerOffsetInSecs = sp_serverTime.ServerOffsetInSecs
            intSpServerOffsetInMins = Convert.ToInt32(intSpServerOffsetInSecs / 60) * 60
            tspSpServerOffset = TimeSpan.FromSeconds(intSpServerOffsetInMins * -1)
            ' The ticks of the server's local time are combined with that offset, so the result
            ' shows the server's wall clock. Initialize keeps only its Offset.
            returnOffset = New DateTimeOffset(sp_serverTime.ServerLocalTime.Ticks, tspSpServerOffset)
        Catch ex As WebException
            Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
        Catch ex As ServiceModel.FaultException
            Throw New ZalnetiaException(Utils.GetSoapFaultDetails(ex), ex)
        End Try
        Return returnOffset
    End Function

    ''' <summary>
    ''' returns an empty syncobject for the current external storage
    ''' </summary>
    Public Function GetEmptySyncObject(syncObjectId As String) As ISyncObject Implements IQACSyncManager.GetEmptySyncObject
        ' Creates a sync object with no fields but with the same entity, last-update field and
        ' offset as loaded items. GetAttachment uses it as a parent that carries only an id.
        Return (New SPSyncObject(m_strEntityName, syncObjectId,
                                 m_strDateUpdatedFieldName, m_tspTimeZoneOffset))
    End Function

    ''' <summary>
    ''' returns collection of names of fields in external storage
    ''' </summary>
    Public Function GetNameFieldsForMapping() As SortedDictionary(Of String, String) Implements IQACSyncManager.GetNameFieldsForMapping
        Dim arrColumnsEstimated As PropertyInfo() = Nothing
        Dim Item As PropertyInfo
        Dim EntityName As String = m_strEntityName ' The name of external storage (Deverlopment storage, QAComplete project etc.)
        Dim strFieldName As String
        'listing are assigned to read only
        Dim ReadOnlyListColumnSP As String() = {My.Resources.EstFinish, My.Resources.EstStart, My.Resources.EstHrs,
                                            My.Resources.EstHrsRemaining, My.Resources.PctComplete, My.Resources.ActFinish,
                                            My.Resources.ActHrs, My.Resources.ActStart}
        ' Properties in ReadOnlyListColumnSP, and any whose name contains CustomFieldName in any
        ' case, are left out. Each remaining name maps to itself, ordered by FieldNamesCompare.
        Dim dictionaryFieldMapping As New SortedDictionary(Of String, String)(New FieldNamesCompare)
        'Define the order of fields sorted by the type of custom fields
        'for listing of fields for mapping as active system for users
        Select Case EntityName
            Case "Defects", "Bugs"
                arrColumnsEstimated = GetType(psWS.Bug).GetProperties()
            Case "TestCases", "Test Cases"
                arrColumnsEstimated = GetType(psWS.TestCase).GetProperties()
            Case "Requirements", "FunctionalSpecs"
                arrColumnsEstimated = GetType(psWS.FunctionalSpec).GetProperties()
            Case Else
                Throw New ZalnetiaException("Failed to set the ALM\QAComplete item type. Use one of the following values: Defects, Bugs, TestCases, Test Cases, Requirements, FunctionalSpecs.")

        End Select
        If arrColumnsEstimated Is Nothing Then
            Return Nothing
        End If
        For Each Item In arrColumnsEstimated
            strFieldName = Item.Name
            ' no custom field names and no read only fields on mapping
            If (strFieldName.IndexOf("CustomFieldName", StringComparison.OrdinalIgnoreCase) = -1) AndAlso (Array.IndexOf(ReadOnlyListColumnSP, strFieldName) = -1) Then
                dictionaryFieldMapping(strFieldName) = strFieldName
            End If
        Next
        Return dictionaryFieldMapping
    End Function

    Private Function GetNotesForItem(item As ISyncObject) As List(Of ISyncObject)
        ' Notes are listed by entity name and numeric parent id, and each is converted by
        ' ConvertFromNote.
        Dim notes = m_objService.Notes_GetList(m_objAuthData, m_strEntityName, Integer.Parse(item.SyncObjectId))
        Return notes.Select(Function(arrNote) ConvertFromNote(arrNote)).ToList()
    End Function

    Private Function GetNote(noteId As Integer) As ISyncObject
        ' Any failure, including a note that cannot be loaded, is swallowed and Nothing is
        ' returned. AddNote and GetChildItem pass that Nothing on.
        Try
            Dim note As psWS.Notes = m_objService.Notes_Get(m_objAuthData, m_strEntityName, noteId)
            Return ConvertFromNote(note)
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Private Function GetAttachment(attachmentId As String, parentEntityId As String) As ISyncObject
        ' The attachment is found by loading the parent's whole list and comparing id strings. A
        ' parent without attachments, or an unknown attachment id, gives Nothing.
        Dim attachments = GetAttachmentsForItem(GetEmptySyncObject(parentEntityId))
        If attachments IsNot Nothing AndAlso attachments.Any() Then
            Return attachments.FirstOrDefault(Function(att) att.SyncObjectId = attachmentId)
        End If
        Return Nothing 'attachment is not found
    End Function

    Public Function GetChildItem(itemId As String, parentEntityId As String, childType As Integer) As ISyncObject Implements IQACSyncManager.GetChildItem
        Select Case childType
            Case ChildEntityType.Notes ' notes
                ' Note ids must be numeric. Attachments also need the parent id, because they are
                ' found through the parent's list.
                Return GetNote(Integer.Parse(itemId))
            Case ChildEntityType.Attachments 'attachments
                Return GetAttachment(itemId, parentEntityId)
            Case Else
                Throw New ArgumentException("child type is not recognized")
        End Select
    End Function

    Private Function UpdateNote(source As ISyncObject, noteId As String, addOriginalId As Boolean) As ISyncObject
        Dim noteBody As String = source.GetFieldValue("Description")
        Dim noteUpdUserId As Integer = 0
        Integer.TryParse(source.GetFieldValue("UpdateUserId"), noteUpdUserId)
        ' Both the note id and the body must be non-empty, even in link-only mode, or
        ' ZalnetiaException is thrown.
        If Not String.IsNullOrEmpty(noteId) AndAlso
           Not String.IsNullOrEmpty(noteBody) Then
            Dim note = m_objService.Notes_Get(m_objAuthData, m_strEntityName, noteId)
            If note Is Nothing Then
                Return Nothing
            End If

            ' The source's id is always stored as OriginalId. With addOriginalId that is the only
            ' change. Otherwise the body, sent as numeric references, and the author are replaced
            ' too, with the author falling back to the authenticated user.
            note.OriginalId = source.SyncObjectId

            If Not addOriginalId Then
                note.Description = Me.ConvertLettersToUnicodeCode(noteBody)
                note.UpdateUserId = CInt(IIf(noteUpdUserId <> 0, noteUpdUserId, m_objAuthData.UserId))
            End If

            Dim result = m_objService.Notes_Update(m_objAuthData, note)
            ' The updated note goes through ConvertFromSpEntity, so only properties in the field
            ' type dictionary or named like the last-update field are copied. Notes loaded by
            ' ConvertFromNote copy every property.
            Return Me.ConvertFromSpEntity(result.NotesId, result, result.GetType())
        Else
            Throw New ZalnetiaException("Unable to update the note. Please check that the note id and the note body are specified.")
        End If
    End Function

    Public Function UpdateChildItem(sourceItem As ISyncObject, recieverItemId As String, recieverParentId As String, childType As Integer, Optional justAddOriginalId As Boolean = False) As ISyncObject Implements IQACSyncManager.UpdateChildItem
        Select Case childType
            Case ChildEntityType.Notes ' notes
                Return UpdateNote(sourceItem, recieverItemId, justAddOriginalId)
            Case ChildEntityType.Attachments 'attachments
                ' Only notes can be updated; attachments always throw here.
                Throw New ZalnetiaException("Update Not supported for attachments")
            Case Else
                Throw New ZalnetiaException("child type is not recognized")
        End Select
    End Function

    Private Sub DeleteNote(entity As ISyncObject, note As ISyncObject)
        ' Only the note id and the current entity name are used; the parent argument is not read.
        m_objService.Notes_Delete(m_objAuthData, m_strEntityName, Integer.Parse(note.SyncObjectId))
    End Sub

    ''' <summary>
    ''' Collects the ids from the list of the items which exist in item storage 
    ''' </summary>
    ''' <param name="itemIds">collection of ids to be checked</param>
    ''' <returns>collection of ids existing in item storage</returns>
    Public Function GetExistingItemIdsFromList(itemIds As IEnumerable(Of String)) As IEnumerable(Of String) Implements IQACSyncManager.GetExistingItemIdsFromList
        Dim rslt = New List(Of String)
        ' Ids are checked in batches of 1000 with an In condition until none remain. Example: 2500
        ' ids make three queries of 1000, 1000 and 500, and an empty input makes no query. Only
        ' ids the service returns are kept, so ids with no stored item drop out.
        Do While itemIds.Any()
            Select Case m_strEntityName
                Case "Defects", "Bugs"
                    Dim builder As New ConditionBuilder
                    Dim selectOriginalIdCommand As String = builder.In(My.Resources.SPBugId, itemIds.Take(1000).ToArray).AsAnd.ToXml
                    Dim defects = m_objService.Bugs_LoadByCriteria(m_objAuthData, selectOriginalIdCommand, My.Resources.SPBugId, 0, 0)
                    If defects.Any() Then
                        rslt.AddRange((From defect In defects Select id = defect.BugId.ToString()))
                    End If
                    itemIds = itemIds.Skip(1000)
                Case "TestCases", "Test Cases"
                    ' Test cases are not supported here and throw on the first pass, before any
                    ' query.
                    Throw New NotImplementedException()
                Case "Requirements", "FunctionalSpecs"
                    Dim builder As New ConditionBuilder
                    Dim selectOriginalIdCommand As String = builder.In("FunctSpecId", itemIds.Take(1000).ToArray).AsAnd.ToXml
                    Dim reqs = m_objService.FunctionalSpecs_LoadByCriteria(m_objAuthData, selectOriginalIdCommand, "FunctSpecId", 0, 0)
                    If reqs.Any() Then
                        rslt.AddRange((From req In reqs Select id = req.FunctSpecId.ToString()))
                    End If
                    itemIds = itemIds.Skip(1000)
                Case Else
                    Throw New ZalnetiaException("Failed to set the ALM\QAComplete item type. Use one of the following values: Defects, Bugs, TestCases, Test Cases, Requirements, FunctionalSpecs.")

            End Select
        Loop
        Return rslt
    End Function

    ''' <summary>
    ''' Replace '&' and '>','<' symbols
    ''' </summary>
    ''' <param name="SPFieldType">The type of SP field</param>
    ''' <param name="SPFieldValue">Converted value</param>
    ''' <remarks>
    ''' This function is designed to correctly encode and decode symbols '&' and '>','<' for data fields of type "String" and "RichText"
    ''' </remarks>
    Private Function ReplaceGreaterAndSmallerCharacters(ByVal SPFieldType As String, ByVal SPFieldValue As String) As String
        ' The type comparison ignores case, and types other than String and RichText are returned
        ' unchanged. Each of the two types has its own replacement strings in resources for the
        ' two angle-bracket characters.
        Select Case SPFieldType.ToLower

            Case "String".ToLower
                SPFieldValue = SPFieldValue.Replace(My.Resources.GreaterСharacter, My.Resources.GreaterСharacterStringType)
                SPFieldValue = SPFieldValue.Replace(My.Resources.SmallerСharacter, My.Resources.SmallerСharacterStringType)
            Case "RichText".ToLower
                SPFieldValue = SPFieldValue.Replace(My.Resources.GreaterСharacter, My.Resources.GreaterСharacterRichTextType)
                SPFieldValue = SPFieldValue.Replace(My.Resources.SmallerСharacter, My.Resources.SmallerСharacterRichTextType)

        End Select
        Return SPFieldValue
    End Function


    ''' <summary>
    ''' gets setting value
    ''' </summary>
    ''' <param name="settingName">name of setting</param>
    Private Function GetSettingValue(ByVal settingName As String) As String
        Dim settingValue As String
        Try
            ' Any settings error is logged and turned into String.Empty, so callers see a blank
            ' value instead of an exception. A numeric setting in that state then fails in
            ' Integer.Parse inside Initialize.
            settingValue = m_settingsManager.GetSettingValue(settingName)
        Catch ex As Exception
            m_logManager.WriteMessageToLog(ex.Message, "Get setting", "Error")
            settingValue = String.Empty
        End Try
        Return settingValue
    End Function
End Class
