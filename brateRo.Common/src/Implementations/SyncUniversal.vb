Imports System.Threading
Imports System.Net
Imports System.Net.Mime
Imports System.IO
Imports System.ServiceModel

Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Data
Imports brateRo.Common.Utils
Imports brateRo.Common.Exceptions
Imports brateRo.Common.Sharp.Extensions

Namespace Implementations
    ''' <summary>
    ''' Runs one direction of an item synchronization between two sync managers, a source and a
    ''' receiver. For each changed source item it adds or updates the matching receiver item and
    ''' copies its notes and attachments. It then removes receiver items, notes and attachments
    ''' whose source counterparts no longer exist. Sync keys, kept by the key manager, pair an
    ''' internal id with an external id and link each note or attachment key to its parent item key.
    ''' </summary>
    Public Class SyncUniversal
        Implements ISyncUniversal

#Region "Fields"

        ''' <summary>
        ''' Supplies the direction between the two managers, the date of the last started sync, and
        ''' the attachment size limit.
        ''' </summary>
        Private ReadOnly m_settingsManager As IApplicationSettingsManager
        Private ReadOnly m_logManager As ILogManager
        ''' <summary>
        ''' Stores and looks up the internal/external id pairs, which are how a source item is
        ''' matched to a receiver item across runs.
        ''' </summary>
        Private ReadOnly m_syncKeyManager As ISyncKeyManager
        Private ReadOnly m_conflictResolver As IConflictResolver
        ''' <summary>
        ''' Turns a source object into the receiver's shape, and a receiver object back into the
        ''' source's shape after an add.
        ''' </summary>
        Private ReadOnly m_converter As INewConverter
        ''' <summary>
        ''' Combines receiver and source objects when both sides changed since the last recorded
        ''' sync.
        ''' </summary>
        Private ReadOnly m_syncObjectMerge As ISyncObjectMerge

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Keeps the injected collaborators in read-only fields, so one instance can run several
        ''' syncs with the same managers and settings.
        ''' </summary>
        Public Sub New(ByVal settingsManager As IApplicationSettingsManager,
                       ByVal logManager As ILogManager,
                       ByVal syncKeyManager As ISyncKeyManager,
                       ByVal conflictResolver As IConflictResolver,
                       ByVal converter As INewConverter,
                       ByVal syncObjectMerge As ISyncObjectMerge)
            m_settingsManager = settingsManager
            m_logManager = logManager
            m_syncKeyManager = syncKeyManager
            m_conflictResolver = conflictResolver
            m_converter = converter
            m_syncObjectMerge = syncObjectMerge
        End Sub

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Returns a SyncUpdatedInfo entry for each item that was updated or added. The list
        ''' returned by one call can be passed back as knownConflicts to a later call. A
        ''' ConnectionException at item or delete level is rethrown as a plain Exception and ends
        ''' the run, while other per-item errors are logged and the loop moves on. Within each item,
        ''' child steps run only after the parent was written.
        ''' </summary>
        Public Function ProcessSyncReturnConfilcts(ByVal recieverManager As brateRo.Common.Interfaces.ISyncManager,
                                                   ByVal sourceManager As brateRo.Common.Interfaces.ISyncManager,
                                                   ByVal knownConflicts As List(Of ISyncUpdatedInfo)) As List(Of ISyncUpdatedInfo) Implements ISyncUniversal.ProcessSyncReturnConfilcts

            '--------------------- NEW SYNCHRONIZATION CODE BEGIN ---------------------
            Using waitHandle As New EventWaitHandle(True, EventResetMode.AutoReset, My.Resources.WaitRecordSyncEnd)
            ' Holds the entries returned to the caller; only items whose receiver write succeeded
            ' (or whose update was attempted without a connection error) get an entry.
            Dim collUpdatedItems As New List(Of ISyncUpdatedInfo)
            ' Maps each processed source id to its receiver id, so the deletion pass below does
            ' not treat an item touched in this run as deleted.
            Dim syncedItemIds As New Dictionary(Of String, String)

            ' The local machine's UTC offset, used to turn the stored last-sync date, which has no
            ' offset of its own, into a DateTimeOffset.
            Dim timeOffset = DateTimeOffset.Now.Offset

            ' The variable below contains the time difference between 2 computers in ticks.
            Dim recieverServerDelta As TimeSpan = DateTimeOffset.Now.ToLocalTime() - recieverManager.GetServerTime().ToLocalTime()
            ' The variable below contains the time difference between 2 computers in ticks.
            Dim sourceServerDelta As TimeSpan = DateTimeOffset.Now.ToLocalTime() - sourceManager.GetServerTime().ToLocalTime()

            ' The following variable identifies the direction of synchronization. The possible values are 'ToInternal' and 'ToExternal'.
            Dim strSynchronizationDirection As String = m_settingsManager.GetSyncDirectionFromManagers(sourceManager, recieverManager)
            ' Both "Unknown" and "Both" are rejected, so every id lookup below can assume a single
            ' direction whose receiver side is either internal or external.
            If String.IsNullOrEmpty(strSynchronizationDirection) Or strSynchronizationDirection = "Unknown" Or strSynchronizationDirection = "Both" Then Throw New ArgumentException("An internal error occurred: Unable to determine the synchronization direction.")

            ' The following variable identifies the opposite direction of synchronization. 
            Dim strOppositeSynchronizationDirection = String.Empty
            ' Fills the opposite direction for the two accepted values; any other non-empty value
            ' passes the check above and leaves this empty.
            Select Case strSynchronizationDirection
                Case "ToInternal"
                    strOppositeSynchronizationDirection = "ToExternal"
                Case "ToExternal"
                    strOppositeSynchronizationDirection = "ToInternal"
            End Select

            ' A missing or unreadable setting is swallowed, leaving the string empty, which makes
            ' the parse below fail and forces a full fetch.
            Dim strLastSyncDate As String = String.Empty
            Try
                strLastSyncDate = m_settingsManager.GetSettingValue(My.Resources.DateOfLastBeginSync)
            Catch ex As Exception

            End Try

            ' The date is parsed with the en-US culture so that a stored value such as "3/4/2024
            ' 10:00:00 AM" reads the same on any machine locale.
            Dim objLastSyncDate As DateTime
            Dim items As New List(Of ISyncObject) 'Containes WorkItems for synchronization

            ' The stored date is shifted by the source delta before querying. With a stored
            ' 09:00:00 and a local clock 5 s ahead of the source server, delta is +5 s and items
            ' changed since 09:00:05 are requested.
            If Date.TryParse(strLastSyncDate, New Globalization.CultureInfo(My.Resources.enUS), Globalization.DateTimeStyles.None, objLastSyncDate) Then
                items = sourceManager.GetItemsFromDate(New DateTimeOffset(objLastSyncDate, timeOffset) + sourceServerDelta)
            Else
                ' With no usable last-sync date every source item is fetched, starting from
                ' DateTime.MinValue at a zero offset.
                items = sourceManager.GetItemsFromDate(New DateTimeOffset(DateTime.MinValue, New TimeSpan(0)))
            End If

            Dim strResultMessage = String.Empty
            Dim strResultStatus = String.Empty
            ' Entries from an earlier call; an item found here is either skipped or not merged
            ' again, depending on its WasMerged flag.
            Dim collUpdatedItemsCorrelation As List(Of ISyncUpdatedInfo) = If(knownConflicts Is Nothing, New List(Of ISyncUpdatedInfo)(), knownConflicts)
            For Each sourceItem In items
                Dim struUpdatedSyncKey As ISyncKeys = Nothing
                ' then convert to record and do the update

                ' First get the existing sync key fom the database if one exists, if does not exist then 
                ' get an empty one that we can populate
                Dim strItemId = String.Empty
                ' The source object's own id; it is the lookup key for the sync key and the key in
                ' syncedItemIds.
                Dim strCurrentItemId = sourceItem.SyncObjectId
                ' Keys are looked up by the source id and the direction, so the same source id can
                ' have separate keys for each direction.
                struUpdatedSyncKey = m_syncKeyManager.GetSyncKey(strCurrentItemId, strSynchronizationDirection, Constants.ChildKeyType.NotAChild)

                If Not struUpdatedSyncKey Is Nothing Then
                    ' The receiver's id is the internal one when syncing to internal and the
                    ' external one otherwise. It stays empty when no key exists, which later
                    ' selects the add path.
                    strItemId = If(strSynchronizationDirection = "ToInternal", struUpdatedSyncKey.InternalPKValue, struUpdatedSyncKey.ExternalPKValue)
                End If

                ' Try to load the existing record based on the sync key. If it fails, just ignore.
                ' In any case, update the sync key after processing the conflicts without updating the date
                Dim recieverItem As ISyncObject = Nothing

                ' Only items that already have a receiver id are loaded; a new item skips this and
                ' keeps recieverItem as Nothing for the converter.
                If Len(strItemId) > 0 Then
                    Try
                        ' Get the record from the reciever item
                        recieverItem = recieverManager.GetItem(strItemId)
                    Catch ex As ConnectionException
                        ' A connection failure aborts the whole run rather than marking one item
                        ' as failed.
                        Throw New Exception(ex.Message)
                    Catch ex As Exception
                        ' This is most likely caused by an item recreation.
                        If Not sourceItem.GetFieldValue("issuekey") Is Nothing Then
                            ' Other load errors, such as a receiver item that was removed, are
                            ' logged with the direction tag, the item's "issuekey" when the source
                            ' has one, and a hint. The item is then skipped.
                            strResultMessage = String.Format("{0}[JIRA Key: {1}] {2}{3}{4}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), sourceItem.GetFieldValue("issuekey"), ex.Message, Environment.NewLine, IIf(strSynchronizationDirection = "ToInternal", "If you use the 'Both' syncronization direction, this issue will be fixed automatically during the next synchronization. If you use other direction types, remove the corresponding JIRA item manually.", "If you use the 'Both' syncronization direction, this issue will be fixed automatically during the next synchronization. If you use other direction types, remove the corresponding ALM/QAComplete item manually."))
                        Else
                            strResultMessage = String.Format("{0} {1}{2}{3}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), ex.Message, Environment.NewLine, IIf(strSynchronizationDirection = "ToInternal", "If you use the 'Both' syncronization direction, this issue will be fixed automatically during the next synchronization. If you use other direction types, remove the corresponding JIRA item manually.", "If you use the 'Both' syncronization direction, this issue will be fixed automatically during the next synchronization. If you use other direction types, remove the corresponding ALM/QAComplete item manually."))
                        End If
                        strResultStatus = "Failure"
                        ' The last two log arguments are always ordered internal id, external id.
                        ' So for ToInternal the receiver id comes first and for ToExternal the
                        ' source id comes first.
                        m_logManager.WriteToLog(strResultMessage, "Update", strResultStatus, IIf(strSynchronizationDirection = "ToInternal", strItemId, strCurrentItemId), IIf(strSynchronizationDirection = "ToInternal", strCurrentItemId, strItemId))
                        Continue For
                    End Try
                End If

                Dim objSyncObjectItem As ISyncObject

                Try
                    ' recieverItem is Nothing on the add path, so the converter builds a fresh
                    ' receiver object from the source alone.
                    objSyncObjectItem = m_converter.ConvertSyncObject(sourceItem, recieverItem)
                Catch ex As ConvertException
                    ' A conversion error skips the item and its notes and attachments, and leaves
                    ' it out of syncedItemIds for this run.
                    m_logManager.WriteToLog(ex.Message, "Convert", "Failure", IIf(strSynchronizationDirection = "ToInternal", strItemId, strCurrentItemId), IIf(strSynchronizationDirection = "ToInternal", strCurrentItemId, strItemId))
                    Continue For
                End Try

                ' A converter that returns Nothing drops the item silently, with no log entry.
                If objSyncObjectItem Is Nothing Then
                    Continue For
                Else
                    ' The handle is created with a system-wide name, so its state is visible to
                    ' anything opening the same name. It is reset while the receiver is being
                    ' written and set again in the Finally below, including when Continue For
                    ' leaves early.
                    waitHandle.Reset()
                    Try
                        ' A known receiver id means update; an empty id means the item is new on
                        ' the receiver side and goes to the add path.
                        If Len(strItemId) > 0 Then
                            Try
                                ' An item already handled in an earlier call without a merge is
                                ' skipped here. It is also not recorded in syncedItemIds, so the
                                ' delete pass relies on the source existence query for it.
                                If collUpdatedItemsCorrelation.Any(Function(cf) cf.SyncKey.SyncKeyId = struUpdatedSyncKey.SyncKeyId) AndAlso _
                                    collUpdatedItemsCorrelation.First(Function(cf) cf.SyncKey.SyncKeyId = struUpdatedSyncKey.SyncKeyId).WasMerged = False Then
                                    Continue For
                                End If

                                ' Stays False when no merge ran; it becomes WasMerged in the
                                ' returned entry, which a later call reads through knownConflicts.
                                Dim mergeWasMade As Boolean = False
                                'Merge
                                If (recieverItem.DateUpdated.LocalDateTime - recieverServerDelta).CompareToWithDelta(struUpdatedSyncKey.DateUpdated) > 0 Then
                                    If Not collUpdatedItemsCorrelation.Any(Function(cf) cf.SyncKey.SyncKeyId = struUpdatedSyncKey.SyncKeyId) Then
                                        'No need to merge if it is done on the first phase 
                                        objSyncObjectItem = m_syncObjectMerge.MergeSyncObjects(recieverItem, sourceItem, recieverServerDelta, sourceServerDelta)
                                        ' Only a merge made in this call is flagged; an item seen
                                        ' in knownConflicts with WasMerged set falls through and
                                        ' is written with the plain conversion.
                                        mergeWasMade = True
                                    End If

                                End If

                                'Updates to reciever
                                recieverManager.UpdateItem(objSyncObjectItem, strItemId, False)

                                'Update sync keys
                                m_syncKeyManager.UpdateSyncKey(strItemId, strCurrentItemId, strSynchronizationDirection, Nothing, Constants.ChildKeyType.NotAChild, Nothing)

                                ' The key fetched before the update is reported, not a re-read
                                ' copy, so its dates are those from before this run.
                                collUpdatedItems.Add(New SyncUpdatedInfo() With {.SyncKey = struUpdatedSyncKey, .WasMerged = mergeWasMade, .Direction = strSynchronizationDirection})
                                ' Report success to the log
                                strResultMessage = String.Format("{0}[JIRA Key: {1}] {2}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), IIf(strSynchronizationDirection = "ToInternal", sourceItem.GetFieldValue("issuekey"), recieverItem.GetFieldValue("issuekey")), "An item was updated successfully.")
                                strResultStatus = "Success"
                            Catch ex As ConnectionException
                                Throw New Exception(ex.Message)
                            Catch ex As FaultException
                                ' SOAP faults are logged with the details extracted from the fault
                                ' rather than its plain message.
                                strResultMessage = String.Format("{0} '{1}'", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), Utils.Utils.GetSoapFaultDetails(ex))
                                strResultStatus = "Failure"
                            Catch ex As Exception
                                strResultMessage = String.Format("{0}[JIRA Key: {1}] {2}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), IIf(strSynchronizationDirection = "ToInternal", sourceItem.GetFieldValue("issuekey"), recieverItem.GetFieldValue("issuekey")), ex.Message)
                                strResultStatus = "Failure"
                            End Try
                            ' Logged for success and failure alike. A failed update does not skip
                            ' the item, so its notes and attachments are still processed below.
                            m_logManager.WriteToLog(strResultMessage, "Update", strResultStatus, IIf(strSynchronizationDirection = "ToInternal", strItemId, strCurrentItemId), IIf(strSynchronizationDirection = "ToInternal", strCurrentItemId, strItemId))
                        Else
                            Try
                                ' The receiver assigns the id on add. The item is then read back
                                ' so later steps, such as the attachment upload and the reverse
                                ' conversion, work with the stored version.
                                strItemId = recieverManager.AddItem(objSyncObjectItem)
                                recieverItem = recieverManager.GetItem(strItemId)

                                ' When the receiver is external, the new external id is written
                                ' into the source item under the original-id field. Then fields
                                ' present only on the receiver copy are added to the source, and
                                ' it is saved a second time.
                                If strSynchronizationDirection = "ToExternal" Then
                                    sourceItem.SetFieldValue(My.Resources.OriginalIdKey, strItemId)
                                    sourceManager.UpdateItem(sourceItem, strCurrentItemId, True)

                                    Dim objReverseConvertSyncObjectItem As ISyncObject = m_converter.ConvertSyncObject(recieverItem, Nothing)
                                    sourceItem.AddAbsentFields(objReverseConvertSyncObjectItem)
                                    sourceManager.UpdateItem(sourceItem, strCurrentItemId, False)

                                End If

                                ' The key is created with the receiver id first and the source id
                                ' second, then read back because its SyncKeyId is needed as the
                                ' parent id for the note and attachment keys created below.
                                m_syncKeyManager.AddSyncKey(strItemId, strCurrentItemId, strSynchronizationDirection, Nothing, Constants.ChildKeyType.NotAChild, Nothing)
                                struUpdatedSyncKey = m_syncKeyManager.GetSyncKey(strCurrentItemId, strSynchronizationDirection, Constants.ChildKeyType.NotAChild)

                                ' New items are never reported as merged.
                                collUpdatedItems.Add(New SyncUpdatedInfo() With {.SyncKey = struUpdatedSyncKey, .WasMerged = False, .Direction = strSynchronizationDirection})
                                ' Report success to the log
                                strResultMessage = String.Format("{0}[JIRA Key: {1}] {2}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), IIf(strSynchronizationDirection = "ToInternal", sourceItem.GetFieldValue("issuekey"), recieverItem.GetFieldValue("issuekey")), "An item was added successfully.")
                                strResultStatus = "Success"
                            Catch ex As ConnectionException
                                Throw New Exception(ex.Message)
                            Catch ex As FaultException
                                strResultMessage = String.Format("{0} '{1}'", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), Utils.Utils.GetSoapFaultDetails(ex))
                                strResultStatus = "Failure"
                            Catch ex As ConvertException
                                ' Item failed the validation check
                                strResultMessage = ex.Message
                                ' A validation failure from the add carries its own full message,
                                ' so it is logged without the direction tag.
                                strResultStatus = "Failure"
                            Catch ex As Exception
                                strResultMessage = String.Format("{0} '{1}'", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), ex.Message)
                                strResultStatus = "Failure"
                            End Try
                            m_logManager.WriteToLog(strResultMessage, "Add", strResultStatus, IIf(strSynchronizationDirection = "ToInternal", strItemId, strCurrentItemId), IIf(strSynchronizationDirection = "ToInternal", strCurrentItemId, strItemId))
                            ' A failed add leaves no receiver parent, so the item's notes and
                            ' attachments are skipped and it is not recorded in syncedItemIds.
                            If strResultStatus = "Failure" Then Continue For
                        End If
                    Finally
                        waitHandle.Set()
                    End Try
                End If
                ' The first receiver id recorded for a source id is kept if the same id appears
                ' again in the list.
                If Not syncedItemIds.ContainsKey(strCurrentItemId) Then
                    syncedItemIds(strCurrentItemId) = strItemId
                End If

                ' Get the source child items
                Dim itemNotes As List(Of ISyncObject) = sourceManager.GetChildItemsForItem(sourceItem, Constants.ChildKeyType.Note)

                ' A Nothing or empty note list skips the note loop entirely.
                If Not itemNotes Is Nothing AndAlso itemNotes.Any() Then
                    ' Process notes
                    For Each sourceNote In itemNotes
                        Dim recieverNote As ISyncObject ' Do not need to check if target note exists as will just go to update if it does or add new if not
                        Dim strNoteId = String.Empty
                        Dim strCurrentNoteId = sourceNote.SyncObjectId
                        ' The receiver parent is fetched again for each note; it is the container
                        ' for adds and its id addresses existing notes.
                        Dim recieverParentItem As ISyncObject = recieverManager.GetItem(strItemId)
                        ' We can check the sync key manager here to see if it is there first or not
                        Dim struUpdatedNoteSyncKey As ISyncKeys = m_syncKeyManager.GetSyncKey(strCurrentNoteId, strSynchronizationDirection, Constants.ChildKeyType.Note)
                        If Not struUpdatedNoteSyncKey Is Nothing Then
                            strNoteId = If(strSynchronizationDirection = "ToInternal", struUpdatedNoteSyncKey.InternalPKValue, struUpdatedNoteSyncKey.ExternalPKValue)
                        End If

                        ' A note without a key is always added, never matched against existing
                        ' receiver notes. After an add the loop moves on, so a freshly added note
                        ' is not also compared for update.
                        If String.IsNullOrEmpty(strNoteId) Then
                            ' add note
                            Try
                                strNoteId = recieverManager.AddChildItem(recieverParentItem, m_converter.ConvertChildItem(sourceNote), Constants.ChildKeyType.Note).SyncObjectId
                                ' The note key is linked to the parent item's key, so
                                ' DeleteSyncKey and DeleteChildItem can later find it through
                                ' ParentKeyId.
                                m_syncKeyManager.AddSyncKey(strNoteId, sourceNote.SyncObjectId, strSynchronizationDirection, struUpdatedSyncKey.SyncKeyId, Constants.ChildKeyType.Note, Nothing)
                                If strSynchronizationDirection = "ToExternal" Then
                                    Dim addedRecieverNote As ISyncObject = recieverManager.GetChildItem(strNoteId, recieverParentItem.SyncObjectId, Constants.ChildKeyType.Note)
                                    ' For ToExternal the note as stored on the receiver is
                                    ' converted back and written onto the source note with the
                                    ' flag set to True, the same flag used when the new item id
                                    ' was written back.
                                    sourceManager.UpdateChildItem(m_converter.ConvertChildItem(addedRecieverNote), sourceNote.SyncObjectId, recieverParentItem.SyncObjectId, Constants.ChildKeyType.Note, True)
                                End If
                                strResultMessage = String.Format("{0} {1}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), "A note was successfully added.")
                                m_logManager.WriteToLog(strResultMessage, "Add", "Success", IIf(strSynchronizationDirection = "ToInternal", strNoteId, sourceNote.SyncObjectId), IIf(strSynchronizationDirection = "ToInternal", sourceNote.SyncObjectId, strNoteId))
                            Catch ex As Exception
                                ' Log the failure
                                strResultStatus = "Failure"
                                strResultMessage = String.Format("{0} {1}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), ex.Message)
                                m_logManager.WriteToLog(strResultMessage, "Add", "Failure", IIf(strSynchronizationDirection = "ToInternal", strNoteId, sourceNote.SyncObjectId), IIf(strSynchronizationDirection = "ToInternal", sourceNote.SyncObjectId, strNoteId))
                            End Try
                            Continue For
                        End If

                        Try

                            ' A keyed note that cannot be found on the receiver is silently left
                            ' alone; only found notes are compared for update.
                            recieverNote = recieverManager.GetChildItem(strNoteId, recieverParentItem.SyncObjectId, Constants.ChildKeyType.Note)

                            If Not recieverNote Is Nothing Then
                                ' update only if we have a datetime on the source and it is greater than the reciever note
                                If DateTime.Compare(sourceNote.DateUpdated.LocalDateTime, struUpdatedNoteSyncKey.DateUpdated) > 0 Then
                                    recieverManager.UpdateChildItem(m_converter.ConvertChildItem(sourceNote), recieverNote.SyncObjectId, recieverParentItem.SyncObjectId, Constants.ChildKeyType.Note, False)
                                    ' Refreshing the key moves its date forward, so an unchanged
                                    ' note is not copied again on the next run.
                                    m_syncKeyManager.UpdateSyncKey(strNoteId, sourceNote.SyncObjectId, strSynchronizationDirection, struUpdatedSyncKey.SyncKeyId, Constants.ChildKeyType.Note, Nothing)
                                    strResultMessage = String.Format("{0} {1}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), "A note was updated.")
                                    m_logManager.WriteToLog(strResultMessage, "Update", "Success", IIf(strSynchronizationDirection = "ToInternal", strNoteId, sourceNote.SyncObjectId), IIf(strSynchronizationDirection = "ToInternal", sourceNote.SyncObjectId, strNoteId))
                                End If
                            End If
                        Catch ex As Exception
                            ' Log the failure
                            strResultStatus = "Failure" ' Set result to failure so do not update date process info
                            ' Note failures are logged per note and do not stop the remaining
                            ' notes or the attachment step.
                            strResultMessage = String.Format("{0} {1}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), ex.Message)
                            m_logManager.WriteToLog(strResultMessage, "Update", "Failure", IIf(strSynchronizationDirection = "ToInternal", strNoteId, sourceNote.SyncObjectId), IIf(strSynchronizationDirection = "ToInternal", sourceNote.SyncObjectId, strNoteId))
                        End Try

                    Next

                End If

                ' Process attachments

                ' Get the source child items
                Dim itemAttachments As IEnumerable(Of ISyncObject) = sourceManager.GetChildItemsForItem(sourceItem, Constants.ChildKeyType.Attachment)

                ' The size setting is multiplied by 1024 before comparing with the attachment's
                ' "size" field and the downloaded byte count; a setting of 500 gives a limit of
                ' 512000.
                Dim intMaxAttachmentSize As Integer = m_settingsManager.GetMaxAttachmentSize * 1024

                If Not itemAttachments Is Nothing Then
                    For Each sourceAttachment In itemAttachments
                        ' Copy them one by one. If the binary changed, do not update the attachment - create new

                        Try
                            ' The attachment key decides whether the attachment was copied before.
                            ' The parent key is read fresh from the store so it also covers a key
                            ' created by the add above.
                            Dim struUpdatedAttachmentSyncKey As ISyncKeys = m_syncKeyManager.GetSyncKey(sourceAttachment.SyncObjectId, strSynchronizationDirection, Constants.ChildKeyType.Attachment)
                            Dim struUpdatedSyncKeyWithParentKey As ISyncKeys = m_syncKeyManager.GetSyncKey(strCurrentItemId, strSynchronizationDirection, Constants.ChildKeyType.NotAChild)

                            ' Check to see if the file size is okay
                            Dim strAttachmentSize As String = sourceAttachment.GetFieldValue("size")
                            Dim intAttachmentSize As Integer
                            ' The early check only applies when "size" parses as an Integer;
                            ' otherwise the attachment goes on to the byte-length check after
                            ' loading.
                            If Not strAttachmentSize Is Nothing AndAlso Integer.TryParse(strAttachmentSize, intAttachmentSize) Then
                                If intAttachmentSize > intMaxAttachmentSize Then
                                    strResultMessage = String.Format("An attachment with id '{0}' exceeds the maximum allowed attachment size. Attachment size: '{1}'. Max size: '{2}'.", sourceAttachment.SyncObjectId, intAttachmentSize, intMaxAttachmentSize)
                                    m_logManager.WriteToLog(strResultMessage, "Add", "Failure", String.Empty, String.Empty)
                                    Continue For
                                End If
                            End If

                            ' Only attachments without a key are copied; an attachment that
                            ' already has a key is never re-sent or updated.
                            If struUpdatedAttachmentSyncKey Is Nothing Then
                                Dim attachmentData As Byte()
                                Dim attachmentFilename As String = sourceAttachment.GetFieldValue("filename")
                                Dim attachmentUri As Uri

                                ' A "filename" value that is an absolute http, https or ftp URI is
                                ' treated as a link. Its content is downloaded instead of being
                                ' read through the source manager.
                                If Uri.TryCreate(attachmentFilename, UriKind.Absolute, attachmentUri) AndAlso _
                                        (attachmentUri.Scheme = Uri.UriSchemeHttp OrElse _
                                        attachmentUri.Scheme = Uri.UriSchemeHttps OrElse _
                                        attachmentUri.Scheme = Uri.UriSchemeFtp) Then

                                    ' JIRA Link Attachment
                                    Using webClient As New WebClient
                                    attachmentData = webClient.DownloadData(attachmentUri.AbsoluteUri)

                                    ' The file name is taken from the Content-Disposition header
                                    ' when the response has one. Otherwise a name is built from
                                    ' the Content-Type media type, and a response with neither is
                                    ' logged and skipped.
                                    Dim contentDisposition As String = webClient.ResponseHeaders.Item("content-disposition")
                                    ' We now check if the content disposition is not empty and can be retrieved.
                                    If Not String.IsNullOrEmpty(contentDisposition) Then
                                        ' Try to get the filename from the content disposition.
                                        Dim fContentDisposition = New System.Net.Mime.ContentDisposition(contentDisposition)
                                        ' Now we need check if the filename can be retrieved. If it is null, log it.
                                        If Not String.IsNullOrEmpty(fContentDisposition.FileName) Then
                                            attachmentFilename = fContentDisposition.FileName
                                        Else
                                            strResultMessage = String.Format("Unable to get the filename for an attachment with id '{0}' from the 'content-disposition' header: '{1}'. URL: '{2}'.", sourceAttachment.SyncObjectId, contentDisposition, attachmentUri.AbsoluteUri)
                                            m_logManager.WriteToLog(strResultMessage, "Add", "Failure", String.Empty, String.Empty)
                                            ' Continue For inside the Using still disposes the
                                            ' WebClient before the next attachment.
                                            Continue For
                                        End If
                                    Else
                                        ' If the content disposition fails, then try to get the extension from the "content-type" header.
                                        Dim contentType As String = webClient.ResponseHeaders.Item("content-type")

                                        ' We now check if the content type is not empty and can be retrieved.
                                        If Not String.IsNullOrEmpty(contentType) Then
                                            ' Try to get the extension type from the content type.
                                            Dim fContentType = New System.Net.Mime.ContentType(contentType)
                                            ' Now we need check if the media type can be retrieved. If it is empty, log it.
                                            If Not String.IsNullOrEmpty(fContentType.MediaType) Then
                                                Dim fileExtension As String = Utils.Utils.GetDefaultExtension(fContentType.MediaType)
                                                ' For attachment id 42 the name becomes
                                                ' "Attachment-42" followed by the extension that
                                                ' GetDefaultExtension returns for the media type.
                                                attachmentFilename = String.Format("Attachment-{0}{1}", sourceAttachment.SyncObjectId, fileExtension)
                                            Else
                                                strResultMessage = String.Format("Unable to determine the content type from the 'Content-Type' header: '{0}'. Attachment id: '{1}'. URL: '{2}'.", contentType, sourceAttachment.SyncObjectId, attachmentUri.AbsoluteUri)
                                                m_logManager.WriteToLog(strResultMessage, "Add", "Failure", String.Empty, String.Empty)
                                                Continue For
                                            End If
                                        Else
                                            strResultMessage = String.Format("Unable to determine the content type from the 'Content-Type' header: '{0}'. Attachment id: '{1}'. URL: '{2}'.", contentType, sourceAttachment.SyncObjectId, attachmentUri.AbsoluteUri)
                                            m_logManager.WriteToLog(strResultMessage, "Add", "Failure", String.Empty, String.Empty)
                                            Continue For
                                        End If
                                    End If
                                    End Using

                                Else
                                    ' Non-link attachments are loaded from the source system by
                                    ' the source manager.
                                    attachmentData = sourceManager.GetAttachmentData(sourceAttachment)
                                End If

                                ' Checked again on the real byte count, which catches attachments
                                ' whose "size" field was missing or not numeric. Nothing data
                                ' passes this check.
                                If Not attachmentData Is Nothing AndAlso attachmentData.Length > intMaxAttachmentSize Then
                                    strResultMessage = String.Format("An attachment with id '{0}' exceeds the maximum allowed attachment size. Attachment size: '{1}'. Max size: '{2}'.", sourceAttachment.SyncObjectId, attachmentData.Length, intMaxAttachmentSize)
                                    m_logManager.WriteToLog(strResultMessage, "Add", "Failure", String.Empty, String.Empty)
                                    Continue For
                                End If

                                ' The upload targets recieverItem: the item loaded by id on the
                                ' update path, or the item read back after the add.
                                Dim receiverAttachment As ISyncObject = recieverManager.AddAttachmentToItem(attachmentData,
                                                                                                            attachmentFilename, recieverItem)
                                ' The attachment key is linked to the parent key fetched in this
                                ' iteration, so deleting the parent key also finds it.
                                m_syncKeyManager.AddSyncKey(receiverAttachment.SyncObjectId, sourceAttachment.SyncObjectId,
                                                            strSynchronizationDirection, struUpdatedSyncKeyWithParentKey.SyncKeyId, Constants.ChildKeyType.Attachment, Nothing)

                                strResultMessage = String.Format("Attachment '{0}' was successfully added.",
                                                                    attachmentFilename)
                                m_logManager.WriteToLog(strResultMessage, "Add", "Success",
                                                        If(strSynchronizationDirection = "ToInternal", receiverAttachment.SyncObjectId,
                                                           sourceAttachment.SyncObjectId),
                                                        If(strSynchronizationDirection = "ToInternal", sourceAttachment.SyncObjectId,
                                                           receiverAttachment.SyncObjectId))
                            End If
                        Catch ex As FaultException
                            ' SOAP faults on attachments are logged without item ids; other errors
                            ' below include both item ids.
                            Dim soapFaultDetails As String = Utils.Utils.GetSoapFaultDetails(ex)
                            strResultMessage = String.Format("Unable to synchronize an attachment with id '{0}'. Filename: '{1}'. Error message: '{2}'.", sourceAttachment.SyncObjectId, sourceAttachment.GetFieldValue("filename"), soapFaultDetails)
                            m_logManager.WriteToLog(strResultMessage, "Load", "Failure", String.Empty, String.Empty)
                        Catch ex As Exception
                            strResultMessage = String.Format("Unable to synchronize an attachment with id '{0}'. Filename: '{1}'. Error message: '{2}'.", sourceAttachment.SyncObjectId, sourceAttachment.GetFieldValue("filename"), ex.Message)
                            ' Each attachment is handled in its own Try, so one failure does not
                            ' stop the remaining attachments of the item.
                            m_logManager.WriteToLog(strResultMessage, "Load", "Failure", IIf(strSynchronizationDirection = "ToInternal", recieverItem.SyncObjectId, sourceItem.SyncObjectId), IIf(strSynchronizationDirection = "ToInternal", sourceItem.SyncObjectId, recieverItem.SyncObjectId))
                        End Try

                    Next
                End If
            Next

            ' Every top-level key is loaded, not only those for this direction, so each recorded
            ' item pair is checked for a source-side deletion.
            Dim existingSyncKeys = m_syncKeyManager.GetSyncKeys(Constants.ChildKeyType.NotAChild).ToList()
            ' Collects the source-side id of every key (external for ToInternal, internal for
            ' ToExternal) and asks the source which of them still exist, in one call.
            Dim strExistingItemIds = sourceManager.GetExistingItemIdsFromList(existingSyncKeys.Select(Function(x) IIf(strSynchronizationDirection = "ToInternal", x.ExternalPKValue.ToString(), x.InternalPKValue.ToString()).ToString()).ToList()).ToList()

            ' We need to check if some work items need to be deleted
            For Each sk In existingSyncKeys
                ' Check if this item was just synchronized.
                If Not syncedItemIds.ContainsKey(IIf(strSynchronizationDirection = "ToInternal", sk.ExternalPKValue, sk.InternalPKValue)) AndAlso Not strExistingItemIds.Contains(IIf(strSynchronizationDirection = "ToInternal", sk.ExternalPKValue, sk.InternalPKValue)) Then
                    ' If the item was deleted on both sides, they will remain synchronized
                    ' If the item was modified locally, its parent will be updated as well and we will get a notification. That is, nothing to do.
                    ' If the item was modified on the remote side, we need to decide whether we should delete it or not. 
                    '   We need a callback to decide this.

                    waitHandle.Reset()

                    Try
                        Try
                            ' The receiver-side id of the pair: internal for ToInternal, external
                            ' for ToExternal.
                            Dim strReceiverItemId = IIf(strSynchronizationDirection = "ToInternal", sk.InternalPKValue, sk.ExternalPKValue)
                            Dim recieverItem As ISyncObject = recieverManager.GetItem(strReceiverItemId)

                            ' Compares the receiver's update time with the date on the key, both
                            ' without any server delta applied.
                            Dim recieverItemLastModified As Boolean = recieverItem.DateUpdated > sk.DateUpdated
                            ' Delete the item from the reciever
                            recieverManager.DeleteItem(strReceiverItemId)
                            ' Removes the item key together with its note and attachment keys,
                            ' after the receiver item itself was deleted.
                            DeleteSyncKey(sk)

                            If Not recieverItem.GetFieldValue("issuekey") Is Nothing Then
                                strResultMessage = String.Format("{0}[JIRA Key: {1}] {2}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), recieverItem.GetFieldValue("issuekey"), "An item was deleted successfully.")
                            Else
                                strResultMessage = String.Format("{0} {1}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), "An item was deleted successfully.")
                            End If
                            strResultStatus = "Success"
                        Catch ex As ConnectionException
                            Throw New Exception(ex.Message)
                        Catch ex As Exception
                            ' On any other failure the keys are removed anyway, so the pair is not
                            ' tried again in later runs.
                            strResultMessage = String.Format("{0} {1}{2}{3}", IIf(strSynchronizationDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), ex.Message, Environment.NewLine, "Removing SyncKey from the list.")
                            strResultStatus = "Failure"
                            DeleteSyncKey(sk)
                        End Try

                        ' Unlike the item logs above, this one always passes the key's internal id
                        ' first and external id second, whatever the direction.
                        m_logManager.WriteToLog(strResultMessage, "Delete", strResultStatus, sk.InternalPKValue, sk.ExternalPKValue)
                    Finally
                        waitHandle.Set()
                    End Try
                End If
            Next

            ' Runs after item deletion, so note keys whose parent key was just removed are caught
            ' by the missing-parent branch of DeleteChildItem.
            For Each sk In m_syncKeyManager.GetSyncKeys(Constants.ChildKeyType.Note)
                DeleteChildItem(sk, recieverManager, sourceManager, strSynchronizationDirection, Constants.ChildKeyType.Note)
            Next

            ' Attachment keys go through the same cleanup as note keys.
            For Each sk In m_syncKeyManager.GetSyncKeys(Constants.ChildKeyType.Attachment)
                DeleteChildItem(sk, recieverManager, sourceManager, strSynchronizationDirection, Constants.ChildKeyType.Attachment)
            Next

            Return collUpdatedItems
            End Using
            '--------------------- NEW SYNCHRONIZATION CODE END ---------------------

        End Function

#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Deleting a top-level key also deletes every note and attachment key whose ParentKeyId
        ''' equals its SyncKeyId. The child keys are added to the list first, so they are deleted
        ''' before the parent key.
        ''' </summary>
        Private Sub DeleteSyncKey(ByVal objSyncKey As ISyncKeys)
            Dim collSyncKeys As New List(Of ISyncKeys)
            If objSyncKey.ChildType = Constants.ChildKeyType.NotAChild Then
                ' ParentKeyId is read through .Value, so every note and attachment key in the
                ' store is expected to carry a parent id.
                collSyncKeys.AddRange(From sk As ISyncKeys In m_syncKeyManager.GetSyncKeys(Constants.ChildKeyType.Note) Where sk.ParentKeyId.Value = objSyncKey.SyncKeyId)
                collSyncKeys.AddRange(From sk As ISyncKeys In m_syncKeyManager.GetSyncKeys(Constants.ChildKeyType.Attachment) Where sk.ParentKeyId.Value = objSyncKey.SyncKeyId)
            End If
            collSyncKeys.Add(objSyncKey)

            For Each sk As ISyncKeys In collSyncKeys
                m_syncKeyManager.DeleteSyncKey(sk.InternalPKValue, sk.ExternalPKValue, sk.ParentKeyId, sk.ChildType)
            Next
        End Sub

        Private Sub DeleteChildItem(ByVal childItemKey As ISyncKeys, ByVal recieverManager As ISyncManager, ByVal sourceManager As ISyncManager, ByVal strSyncDirection As String, ByVal childType As Integer)
            ' If the parent key is missing, only the child key is deleted. If the source child item is gone, the receiver child item and its key are deleted.
            Dim parentKey = m_syncKeyManager.GetSyncKeys(Constants.ChildKeyType.NotAChild).FirstOrDefault(Function(x) x.SyncKeyId = childItemKey.ParentKeyId.Value)

            ' Check if the parent key still exists
            If parentKey Is Nothing Then
                ' A child key whose parent key is gone cannot be resolved to items on either side,
                ' so only its key is removed and an Information entry is logged.
                m_logManager.WriteToLog("Can't find a record of the parent entity of the previously synchronized item. Deleting a record about this item.", "Delete", "Information", childItemKey.InternalPKValue, childItemKey.ExternalPKValue)

                ' Now delete the child item's SyncKey
                m_syncKeyManager.DeleteSyncKey(childItemKey)
                Return
            End If

            ' The source-side ids are the external ones for ToInternal and the internal ones
            ' otherwise; the receiver lookup below uses the opposite pair.
            Dim sourceChildItem As ISyncObject = sourceManager.GetChildItem(IIf(strSyncDirection = "ToInternal", childItemKey.ExternalPKValue, childItemKey.InternalPKValue), IIf(strSyncDirection = "ToInternal", parentKey.ExternalPKValue, parentKey.InternalPKValue), childType)
            Dim recieverChildItem As ISyncObject = recieverManager.GetChildItem(IIf(strSyncDirection = "ToInternal", childItemKey.InternalPKValue, childItemKey.ExternalPKValue), IIf(strSyncDirection = "ToInternal", parentKey.InternalPKValue, parentKey.ExternalPKValue), childType)

            ' Only a child missing at the source causes a delete. A child that still exists at the
            ' source is left as is, and so is its key.
            If sourceChildItem Is Nothing Then
                ' The receiver parent is built from its id through GetEmptySyncObject rather than
                ' loaded with GetItem; it only serves as the container argument for the child
                ' delete.
                Dim recieverParentItem As ISyncObject = recieverManager.GetEmptySyncObject(IIf(strSyncDirection = "ToInternal", parentKey.InternalPKValue, parentKey.ExternalPKValue))

                ' Check is the child item still exists in the target system
                If Not recieverChildItem Is Nothing Then

                    ' Delete the child item from the target system
                    recieverManager.DeleteChildItem(recieverParentItem, recieverChildItem, childType)

                End If

                ' Now delete the child item's SyncKey
                m_syncKeyManager.DeleteSyncKey(childItemKey)

                ' Only notes and attachments get a readable name in the log message; any other
                ' child type is logged as "unknown item".
                Dim strItemType As String = "unknown item"
                Select Case childType
                    Case Constants.ChildKeyType.Note
                        strItemType = "note"
                    Case Constants.ChildKeyType.Attachment
                        strItemType = "attachment"
                End Select
                Dim strResultMessage = String.Format("{0} {1}", IIf(strSyncDirection = "ToInternal", "[JIRA -> ZALNETIA]", "[ZALNETIA -> JIRA]"), String.Format("Deleting {0}.", strItemType))
                ' Logged as an "Update" on the parent; the key is deleted whether or not the
                ' receiver child was still present.
                m_logManager.WriteToLog(strResultMessage, "Update", "Success", IIf(strSyncDirection = "ToInternal", childItemKey.ExternalPKValue, childItemKey.InternalPKValue), IIf(strSyncDirection = "ToInternal", childItemKey.InternalPKValue, childItemKey.ExternalPKValue))
            End If
        End Sub

#End Region

    End Class
End Namespace
