Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data

Namespace Managers
    ''' <summary>
    ''' Reads and writes the SyncKeys table of the settings database. Each row pairs an internal key
    ''' with an external key for one SyncApplicationId. Every method except DeleteSyncKeyOnSubmit
    ''' runs its query or submit inside ActionWithEventWaitHandle with WaitReleaseType.SettingsDB.
    ''' </summary>
    Public Class NewSyncKeysAccess
        Implements ISyncKeysAccess

        Private ReadOnly m_settingsDBProvider As ISettingsDBProvider

        Public Sub New(settingsDBProvider As ISettingsDBProvider)
            m_settingsDBProvider = settingsDBProvider
        End Sub

        ''' <summary>
        ''' Given the internal key, returns the external key
        ''' </summary>
        ''' <param name="applicationId">the application id (jira due to be sent the external key</param>
        ''' <param name="internalSyncKey">the internal key, to be used as reference to get the external key</param>
        Public Function GetExternalSyncKey(applicationId As Integer, internalSyncKey As String, childTypeId As Integer) As ISyncKeys Implements ISyncKeysAccess.GetExternalSyncKey
            ' childTypeId values that IsChildKey does not accept are rejected before the database
            ' is touched.
            If Not Constants.ChildKeyType.IsChildKey(childTypeId) Then
                Throw New ArgumentException("childTypeId is not of a childKeyType")
            Else
                Dim objSyncKeyReturn As SyncKeys
                Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                     Sub()
                                                         Dim syncs = From objSyncKeys In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                                     Where objSyncKeys.SyncApplicationId = applicationId And
                                                                       objSyncKeys.InternalPKValue = internalSyncKey
                                                                     Select objSyncKeys
                                                         If childTypeId = Constants.ChildKeyType.NotAChild Then
                                                             ' -1 asks for the top-level row, whose ParentKeyId
                                                             ' is Nothing or 0, and any other value asks for a
                                                             ' child row of that ChildType. The result is Nothing
                                                             ' when no row matches. With several matches, the
                                                             ' query has no ordering, so which one comes back is
                                                             ' not fixed.
                                                             objSyncKeyReturn = syncs.FirstOrDefault(Function(x) Not x.ParentKeyId.HasValue OrElse x.ParentKeyId.Value = 0)
                                                         Else
                                                             objSyncKeyReturn = syncs.FirstOrDefault(Function(x) x.ParentKeyId.HasValue AndAlso x.ParentKeyId.Value <> 0 And x.ChildType = childTypeId)
                                                         End If

                                                     End Sub)
                Return objSyncKeyReturn
            End If

        End Function

        ''' <summary>
        ''' Given the external key, returns the internal key
        ''' </summary>
        ''' <param name="applicationId">the application id (jira which sent the extenral key</param>
        ''' <param name="externalSyncKey">the external key, to be used as reference to get the internal key</param>
        Public Function GetInternalSyncKey(applicationId As Integer, externalSyncKey As String, childTypeId As Integer) As ISyncKeys Implements ISyncKeysAccess.GetInternalSyncKey
            If Not Constants.ChildKeyType.IsChildKey(childTypeId) Then
                Throw New ArgumentException("childTypeId is not of a childKeyType")
            Else
                Dim objSyncKeyReturn As SyncKeys
                Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                      Sub()
                                                          Dim syncs = From objSyncKeys In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                                      Where objSyncKeys.SyncApplicationId = applicationId And objSyncKeys.ExternalPKValue = externalSyncKey
                                                                      Select objSyncKeys
                                                          If childTypeId = Constants.ChildKeyType.NotAChild Then
                                                              ' This is the same top-level or child split as in
                                                              ' GetExternalSyncKey, but matched on the external
                                                              ' key.
                                                              objSyncKeyReturn = syncs.FirstOrDefault(Function(x) Not x.ParentKeyId.HasValue OrElse
                                                                                                                     x.ParentKeyId.Value = 0)
                                                          Else
                                                              objSyncKeyReturn = syncs.FirstOrDefault(Function(x) x.ParentKeyId.HasValue AndAlso x.ParentKeyId.Value <> 0 And x.ChildType = childTypeId)
                                                          End If
                                                      End Sub)
                Return objSyncKeyReturn
            End If
        End Function

        ''' <summary>
        ''' Returns the list of the synkeys for an applictionId
        ''' </summary>
        ''' <returns>the list of the sync keys</returns>
        Public Function GetSyncKeys(applicationId As Integer) As IEnumerable(Of ISyncKeys) Implements ISyncKeysAccess.GetSyncKeys
            Dim lstSyncKeys As IEnumerable(Of SyncKeys)
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                  Sub()
                                                      ' Only top-level rows are returned, with a
                                                      ' ParentKeyId of 0 and of Nothing both treated as no
                                                      ' parent. The rows are ordered by SyncKeyId and
                                                      ' become a list inside the wait handle, so repeated
                                                      ' calls return the same order.
                                                      lstSyncKeys =
                                                         (From objSyncKey In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                          Where objSyncKey.SyncApplicationId = applicationId And (objSyncKey.ParentKeyId = 0 Or Not objSyncKey.ParentKeyId.HasValue)
                                                          Select objSyncKey).OrderBy(Function(objSyncKey) objSyncKey.SyncKeyId).ToList
                                                  End Sub)
            Return lstSyncKeys
        End Function

        ''' <summary>
        ''' Returns the list of notes synckeys for the application id
        ''' </summary>
        ''' <returns>the list of synckeys</returns>
        Public Function GetNotesSyncKeys(applicationId As Integer) As IEnumerable(Of ISyncKeys) Implements ISyncKeysAccess.GetNotesSyncKeys
            Dim lstSyncKeys As IEnumerable(Of SyncKeys)
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                  Sub()
                                                      ' This returns child rows with ChildType 0. A null
                                                      ' ParentKeyId fails the <> 0 test in SQL, so only
                                                      ' rows with a non-zero parent are returned.
                                                      lstSyncKeys =
                                                         (From objSyncKey In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                          Where objSyncKey.SyncApplicationId = applicationId And objSyncKey.ParentKeyId <> 0 And
                                                               objSyncKey.ChildType = Constants.ChildKeyType.Note
                                                          Select objSyncKey).OrderBy(Function(objSyncKey) objSyncKey.SyncKeyId).ToList
                                                  End Sub)
            Return lstSyncKeys
        End Function

        ''' <summary>
        ''' Returns the list of attachments synckeys for the application id
        ''' </summary>
        ''' <returns>the list of synckeys</returns>
        Public Function GetAttachmentsSyncKeys(applicationId As Integer) As IEnumerable(Of ISyncKeys) Implements ISyncKeysAccess.GetAttachmentsSyncKeys
            Dim lstSyncKeys As IEnumerable(Of SyncKeys)
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                  Sub()
                                                      ' This is the same as GetNotesSyncKeys, but for
                                                      ' ChildType 1.
                                                      lstSyncKeys =
                                                         (From objSyncKey In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                          Where objSyncKey.SyncApplicationId = applicationId And objSyncKey.ParentKeyId <> 0 And
                                                               objSyncKey.ChildType = Constants.ChildKeyType.Attachment
                                                          Select objSyncKey).OrderBy(Function(objSyncKey) objSyncKey.SyncKeyId).ToList
                                                  End Sub)
            Return lstSyncKeys
        End Function

        ''' <summary>
        ''' Insert a relationship between the internal pk value and the external pk value
        ''' </summary>
        ''' <param name="applicationId">The application id which sent the external key</param>
        ''' <param name="internalPkValue">The internal key value, corresponsing to the external key</param>
        ''' <param name="externalPkValue">The external key value, corresponsing to the internal key</param>
        ''' <param name="insertDate">Optional parameter, if not set date created and created updated of the synckey will be set to current date/time, otherwise to insertDate value</param>
        ''' <returns>the synckey</returns>
        Public Function InsertSyncKey(applicationId As Integer, internalPkValue As String, externalPkValue As String, parentKeyId As Integer?, keyType As Integer, Optional insertDate As Date? = Nothing) As ISyncKeys Implements ISyncKeysAccess.InsertSyncKey
            ' This is local time, not UTC. DateCreated and DateUpdated both get this value unless
            ' insertDate is given.
            Dim insertDateValue As Date = DateTime.Now

            If insertDate.HasValue Then
                insertDateValue = insertDate.Value
            End If

            ' A ParentKeyId of Nothing or 0 marks a top-level row, which is how the lookups called
            ' with -1 find it.
            Dim objSyncKey As New SyncKeys With {.InternalPKValue = internalPkValue, .ExternalPKValue = externalPkValue, .SyncApplicationId = applicationId,
                .DateCreated = insertDateValue,
                .DateUpdated = insertDateValue,
                .ParentKeyId = parentKeyId,
                .ChildType = keyType}
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                   Sub()
                                                       m_settingsDBProvider.GetSettingsDB.SyncKeys.InsertOnSubmit(objSyncKey)
                                                       ' This submits at once, which also sends any other
                                                       ' change pending on the context that GetSettingsDB
                                                       ' returns.
                                                       m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                                                   End Sub)
            Return objSyncKey
        End Function

        ''' <summary>
        ''' Insert a relationship between the internal pk value and the external pk value. The objecgt is inserted on submit so that SubmitChanges must be issued to save changes on database
        ''' </summary>
        ''' <param name="applicationId">The application id which sent the external key</param>
        ''' <param name="internalPkValue">The internal key value, corresponsing to the external key</param>
        ''' <param name="externalPkValue">The external key value, corresponsing to the internal key</param>
        ''' <param name="insertDate">Optional parameter, if not set date created and created updated of the synckey will be set to current date/time, otherwise to insertDate value</param>
        ''' <returns>the synckey</returns>
        Public Function InsertSyncKeyOnSubmit(applicationId As Integer, internalPkValue As String, externalPkValue As String, parentKeyId As Integer?, keyType As Integer, Optional insertDate As Date? = Nothing) As ISyncKeys Implements ISyncKeysAccess.InsertSyncKeyOnSubmit
            Dim insertDateValue As Date = DateTime.Now

            If insertDate.HasValue Then
                insertDateValue = insertDate.Value
            End If
            Dim objSyncKey As New SyncKeys With {.InternalPKValue = internalPkValue, .ExternalPKValue = externalPkValue, .SyncApplicationId = applicationId,
                .DateCreated = insertDateValue,
                .DateUpdated = insertDateValue,
                .ParentKeyId = parentKeyId,
                .ChildType = keyType}
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                   Sub()
                                                       ' The row is only queued, so queries against
                                                       ' SyncKeys do not return it until SubmitChanges runs
                                                       ' on the same context.
                                                       m_settingsDBProvider.GetSettingsDB.SyncKeys.InsertOnSubmit(objSyncKey)
                                                   End Sub)
            Return objSyncKey
        End Function

        ''' <summary>
        ''' Updates a synckey
        ''' </summary>
        ''' <param name="applicationId">the application sending the data</param>
        ''' <param name="internalPKValue">the internal  key</param>
        ''' <param name="externalPKValue">the external key</param>
        ''' <param name="dateUpdated">the new date updated</param>
        Public Function UpdateSyncKey(applicationId As Integer, internalPKValue As String, externalPKValue As String, dateUpdated As Date, parentKeyId As Integer?,
                               keyType As Integer) As IEnumerable(Of ISyncKeys) Implements ISyncKeysAccess.UpdateSyncKey
            Dim objSyncKey As IEnumerable(Of SyncKeys)
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                  Sub()
                                                      objSyncKey =
                                                         (From objSyncKeys In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                          Where objSyncKeys.SyncApplicationId = applicationId And objSyncKeys.InternalPKValue = internalPKValue _
                                                              And objSyncKeys.ExternalPKValue = externalPKValue And
                                                                       objSyncKeys.ChildType = keyType
                                                          Select objSyncKeys
                                                        )

                                                      ' keyType -1 selects top-level rows, where a
                                                      ' ParentKeyId of Nothing and a ParentKeyId of 0 both
                                                      ' mean no parent. The query above also requires
                                                      ' ChildType = keyType, so such rows are only found
                                                      ' if they were stored with ChildType -1.
                                                      If keyType = Constants.ChildKeyType.NotAChild Then
                                                          objSyncKey = objSyncKey.Where(Function(x) Not x.ParentKeyId.HasValue OrElse x.ParentKeyId.Value = 0)
                                                      Else
                                                          ' When keyType is not -1, parentKeyId must have a
                                                          ' value, and only rows under that exact parent are
                                                          ' updated.
                                                          objSyncKey = objSyncKey.Where(Function(x) x.ParentKeyId.HasValue AndAlso x.ParentKeyId.Value = parentKeyId.Value)
                                                      End If

                                                      ' Changes are submitted only when something matched.
                                                      ' With no match, nothing is written and an empty
                                                      ' list is returned.
                                                      If objSyncKey.Count > 0 Then
                                                          For Each objsync In objSyncKey
                                                              objsync.DateUpdated = dateUpdated
                                                          Next

                                                          m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                                                      End If

                                                      ' The matched rows become a list inside the wait
                                                      ' handle, so the caller gets data rather than a
                                                      ' query that would run later.
                                                      objSyncKey = objSyncKey.ToList()
                                                  End Sub)
            Return objSyncKey
        End Function

        Public Function DeleteSyncKey(applicationId As Integer, internalPkValue As String, externalPkValue As String, parentKeyId As Integer?, keyType As Integer) As IEnumerable(Of ISyncKeys) Implements ISyncKeysAccess.DeleteSyncKey
            Dim objSyncKey As IEnumerable(Of SyncKeys)
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Constants.WaitReleaseType.SettingsDB,
                                                  Sub()
                                                      objSyncKey =
                                                          From objSyncKeys In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                          Where (objSyncKeys.SyncApplicationId = applicationId _
                                                                  And objSyncKeys.InternalPKValue = internalPkValue _
                                                                  And objSyncKeys.ExternalPKValue = externalPkValue _
                                                                  And (Not objSyncKeys.ParentKeyId.HasValue OrElse
                                                                           objSyncKeys.ParentKeyId = parentKeyId) _
                                                                  And
                                                                  objSyncKeys.ChildType = keyType)
                                                      ' The matched rows become a list before anything
                                                      ' is deleted, so the caller gets the deleted rows
                                                      ' rather than a query that would run later.
                                                      objSyncKey = objSyncKey.ToList

                                                      ' Changes are submitted only when something matched.
                                                      ' With no match, nothing is deleted and an empty
                                                      ' list is returned.
                                                      If objSyncKey.Count > 0 Then
                                                          For Each ck In objSyncKey
                                                              m_settingsDBProvider.GetSettingsDB.SyncKeys.DeleteOnSubmit(ck)
                                                          Next

                                                          m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                                                      End If
                                                  End Sub)
            Return objSyncKey
        End Function
        ''' <summary>
        ''' This only queues the delete, and the database changes at the next SubmitChanges on this
        ''' context. Nothing happens when key is Nothing or when no row has its SyncKeyId.
        ''' </summary>
        Public Sub DeleteSyncKeyOnSubmit(key As ISyncKeys) Implements ISyncKeysAccess.DeleteSyncKeyOnSubmit
            If key IsNot Nothing Then
                ' The row is looked up by SyncKeyId because DeleteOnSubmit needs the instance this
                ' context tracks, and key may be a different object.
                Dim foundSyncKey = m_settingsDBProvider.GetSettingsDB.SyncKeys.FirstOrDefault(Function(sk) sk.SyncKeyId = key.SyncKeyId)
                If foundSyncKey IsNot Nothing Then
                    m_settingsDBProvider.GetSettingsDB.SyncKeys.DeleteOnSubmit(foundSyncKey)
                End If
            End If
        End Sub
    End Class
End Namespace
