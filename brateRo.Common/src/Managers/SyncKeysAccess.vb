Imports System.Threading
Imports brateRo.Common.Data
Imports System.Configuration
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Utils

Namespace Managers

    ''' <summary>
    ''' This class maps keys between the test-management system and the issue tracker. Each pair is
    ''' scoped by an application id, and a pair may carry a parent key to mark it as a note of a
    ''' record.
    ''' </summary>
    Public Class SyncKeysAccess
        Implements ISyncKeysAccess

        ''' <summary>
        ''' Data context for the settings store, which every method below queries and writes
        ''' through. Only the constructor sets it, so each instance keeps one context for its whole
        ''' life.
        ''' </summary>
        Private m_objSettingAccess As SettingsDB
        ''' <summary>
        ''' Passed with WaitReleaseType.Settings to every call of the wait-handle helper in this
        ''' class. It starts as Nothing, and no line of this class assigns it directly.
        ''' </summary>
        Private m_objWaitForSettingsRelease As EventWaitHandle = Nothing

        ''' <summary>
        ''' The work is handed to the connection-string constructor, so both ways of building an
        ''' instance open the store the same way.
        ''' </summary>
        Public Sub New()
            ' This constructor reads the "SettingsDB" entry from the application config. When that
            ' entry is missing, ConnectionStrings returns Nothing and reading ConnectionString
            ' throws.
            Me.New(ConfigurationManager.ConnectionStrings("SettingsDB").ConnectionString)
        End Sub

        ''' <summary>
        ''' The store opened here is reused by every lookup, insert, update and delete on this
        ''' instance; no method opens its own.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)

            ' Every read and write of the shared settings store runs inside this wait-handle
            ' helper, so callers in other threads do not reach the store at the same time. Opening
            ' the store is included so it is not created while another caller holds it.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub() m_objSettingAccess = SettingsDBAccess.GetSettingsAccess(connectionString, False))

        End Sub

        ''' <summary>
        ''' Returns the first pair whose application id and internal key both match and whose kind
        ''' fits notesKey. For example, with rows (3, "17", no parent) and (3, "17", parent 40), the
        ''' value False gives the first row and True gives the second.
        ''' </summary>
        Public Function GetExternalSyncKey(ByVal applicationId As Integer, ByVal internalSyncKey As String, ByVal notesKey As Boolean) As SyncKeys Implements ISyncKeysAccess.GetExternalSyncKey

            ' Declared outside the lambda so that the lambda can set it and the function can
            ' return it after the helper call ends.
            Dim objSyncKey As SyncKeys = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' The same internal key under another application id
                                                                                                                       ' is a different pair and is not matched.
                                                                                                                       Dim Query = From objSyncKeys In m_objSettingAccess.SyncKeys
                                                                                                                                   Where objSyncKeys.SyncApplicationId = applicationId And objSyncKeys.InternalPKValue = internalSyncKey
                                                                                                                                   Select objSyncKeys

                                                                                                                       ' notesKey picks between the two kinds of pair that
                                                                                                                       ' share one application and key value. True returns
                                                                                                                       ' a note pair, which has a parent key; false returns
                                                                                                                       ' a record pair, which has none.
                                                                                                                       If notesKey Then
                                                                                                                           ' FirstOrDefault returns Nothing when no pair
                                                                                                                           ' matches. Callers must check for Nothing before
                                                                                                                           ' they use the result.
                                                                                                                           objSyncKey = Query.FirstOrDefault(Function(x) x.ParentKeyId <> Nothing)
                                                                                                                       Else
                                                                                                                           ' If duplicate rows match, FirstOrDefault returns
                                                                                                                           ' one of them. This query sets no order, so the code
                                                                                                                           ' does not decide which one.
                                                                                                                           objSyncKey = Query.FirstOrDefault(Function(x) x.ParentKeyId = Nothing)
                                                                                                                       End If
                                                                                                                   End Sub)

            ' This is Nothing when no pair of the requested kind exists for that application and
            ' key.
            Return objSyncKey

        End Function

        ''' <summary>
        ''' The notesKey split works as in GetExternalSyncKey, but the match uses ExternalPKValue in
        ''' place of InternalPKValue.
        ''' </summary>
        Public Function GetInternalSyncKey(ByVal applicationId As Integer, ByVal externalSyncKey As String, ByVal notesKey As Boolean) As SyncKeys Implements ISyncKeysAccess.GetInternalSyncKey

            Dim objSyncKey As SyncKeys = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' This is the reverse lookup of GetExternalSyncKey.
                                                                                                                       ' It starts from the issue-tracker key and finds the
                                                                                                                       ' matching test-management key.
                                                                                                                       Dim Query = (From objSyncKeys In m_objSettingAccess.SyncKeys
                                                                                                                                    Where objSyncKeys.SyncApplicationId = applicationId And objSyncKeys.ExternalPKValue = externalSyncKey
                                                                                                                                    Select objSyncKeys)

                                                                                                                       ' True picks a note pair, which has a parent key.
                                                                                                                       ' False picks a record pair, which has none.
                                                                                                                       If notesKey Then
                                                                                                                           objSyncKey = Query.FirstOrDefault(Function(x) x.ParentKeyId <> Nothing)
                                                                                                                       Else
                                                                                                                           ' As in the forward lookup, no order is set, so with
                                                                                                                           ' duplicate rows one of them comes back.
                                                                                                                           objSyncKey = Query.FirstOrDefault(Function(x) x.ParentKeyId = Nothing)
                                                                                                                       End If
                                                                                                                   End Sub)

            Return objSyncKey

        End Function

        ''' <summary>
        ''' Returns the record pairs of one application, which are the rows without a parent key,
        ''' sorted by SyncKeyId in ascending order. The list is empty when the application has none.
        ''' </summary>
        Public Function GetSyncKeys(ByVal applicationId As Integer) As IEnumerable(Of SyncKeys) Implements ISyncKeysAccess.GetSyncKeys

            Dim objSyncKeys As IEnumerable(Of SyncKeys) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' The parent-key test leaves note pairs out. For
                                                                                                                       ' example, with rows SyncKeyId 5 (parent 2), 3
                                                                                                                       ' (parent 2) and 4 (no parent), only row 4 is
                                                                                                                       ' returned.
                                                                                                                       Dim Query = From objSyncKey In m_objSettingAccess.SyncKeys
                                                                                                                                   Where objSyncKey.SyncApplicationId = applicationId And (objSyncKey.ParentKeyId = Nothing Or Not objSyncKey.ParentKeyId.HasValue)
                                                                                                                                   Select objSyncKey
                                                                                                                                   Order By objSyncKey.SyncKeyId

                                                                                                                       ' The query is stored in the outer variable so that
                                                                                                                       ' the value is available after the helper returns.
                                                                                                                       objSyncKeys = Query
                                                                                                                   End Sub)

            ' ToList hands the caller a new List, so adding to it or removing from it does not
            ' change the table in the context.
            Return objSyncKeys.ToList
        End Function

        ''' <summary>
        ''' This is the counterpart of GetSyncKeys and returns only note pairs. With the rows from
        ''' that example (5 and 3 with parent 2, 4 with none), it returns 3 and then 5.
        ''' </summary>
        Public Function GetNotesSyncKeys(ByVal applicationId As Integer) As IEnumerable(Of SyncKeys) Implements ISyncKeysAccess.GetNotesSyncKeys

            Dim objSyncKeys As IEnumerable(Of SyncKeys) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' A row counts as a note pair here only when its
                                                                                                                       ' ParentKeyId holds a value.
                                                                                                                       Dim Query = From objSyncKey In m_objSettingAccess.SyncKeys
                                                                                                                                   Where objSyncKey.SyncApplicationId = applicationId And objSyncKey.ParentKeyId <> Nothing
                                                                                                                                   Select objSyncKey
                                                                                                                                   Order By objSyncKey.SyncKeyId

                                                                                                                       ' As in GetSyncKeys, the query goes out through the
                                                                                                                       ' outer variable and the caller receives it as a
                                                                                                                       ' List.
                                                                                                                       objSyncKeys = Query
                                                                                                                   End Sub)

            Return objSyncKeys.ToList
        End Function

        ''' <summary>
        ''' Returns the new pair after it has been written. A second call with the same values adds
        ''' a second row, because nothing here checks for an existing pair first.
        ''' </summary>
        Public Function InsertSyncKey(ByVal applicationId As Integer, ByVal internalPkValue As String, ByVal externalPkValue As String, ByVal parentKeyId As String) As SyncKeys Implements ISyncKeysAccess.InsertSyncKey

            ' The time is read once so that DateCreated and DateUpdated start out equal on a new
            ' pair. DateTime.Now is local time, not UTC.
            Dim currentDateTime As DateTime = DateTime.Now

            ' The new entity is not known to the context until InsertOnSubmit adds it below.
            Dim objSyncKey As New SyncKeys()
            objSyncKey.InternalPKValue = internalPkValue
            objSyncKey.ExternalPKValue = externalPkValue
            ' The application id scopes the pair, so the same key values may exist once for each
            ' application.
            objSyncKey.SyncApplicationId = applicationId
            objSyncKey.DateCreated = currentDateTime
            objSyncKey.DateUpdated = currentDateTime
            ' An empty parentKeyId leaves the pair without a parent. CInt throws when it is not a
            ' number, and the pair is then never inserted. A record pair and a note pair are told
            ' apart only by this parent key.
            If Not String.IsNullOrEmpty(parentKeyId) Then
                ' For example, "40" gives a parent key of 40, an empty string or Nothing leaves
                ' the pair without a parent, and "4a" throws before any write.
                objSyncKey.ParentKeyId = CInt(parentKeyId)
            End If

            ' Only the write to the shared store runs inside the helper. The object above is built
            ' outside it because building it touches no shared state.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' InsertOnSubmit only queues the new row in the
                                                                                                                       ' context, and SubmitChanges then writes it to the
                                                                                                                       ' store.
                                                                                                                       m_objSettingAccess.SyncKeys.InsertOnSubmit(objSyncKey)
                                                                                                                       m_objSettingAccess.SubmitChanges()
                                                                                                                   End Sub)

            ' The caller gets back the same instance that was queued and submitted.
            Return objSyncKey
        End Function

        ''' <summary>
        ''' Sets DateUpdated on every row that matches all four of application id, internal key,
        ''' external key and parent key, and returns those rows. parentKeyId must be a numeric
        ''' string, because CType throws for an empty or non-numeric value.
        ''' </summary>
        Public Function UpdateSyncKey(ByVal applicationId As Integer, ByVal internalPKValue As String, ByVal externalPKValue As String, ByVal dateUpdated As DateTime, ByVal parentKeyId As String) As IEnumerable(Of SyncKeys) Implements ISyncKeysAccess.UpdateSyncKey

            Dim objSyncKeys As IEnumerable(Of SyncKeys) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' For example, applicationId 2, "17", "ABC-5" and
                                                                                                                       ' "40" match only the row with those keys whose
                                                                                                                       ' parent key is 40. A row that has the same keys but
                                                                                                                       ' no parent is not matched.
                                                                                                                       Dim Query = From objSyncKeys1 In m_objSettingAccess.SyncKeys
                                                                                                                                   Where objSyncKeys1.SyncApplicationId = applicationId And objSyncKeys1.InternalPKValue = internalPKValue And objSyncKeys1.ExternalPKValue = externalPKValue And objSyncKeys1.ParentKeyId = CType(parentKeyId, Double)

                                                                                                                       ' The query is kept in the outer variable so the
                                                                                                                       ' count test, the loop and the final ToList all work
                                                                                                                       ' from it.
                                                                                                                       objSyncKeys = Query

                                                                                                                       ' When nothing matches, SubmitChanges is skipped and
                                                                                                                       ' the caller gets an empty list. Callers can use
                                                                                                                       ' that empty list to tell that the pair does not
                                                                                                                       ' exist yet.
                                                                                                                       If objSyncKeys.Count > 0 Then

                                                                                                                           ' Every matched row gets the same dateUpdated
                                                                                                                           ' supplied by the caller. Unlike InsertSyncKey, this
                                                                                                                           ' method does not read the clock itself.
                                                                                                                           For Each objSyncKey As SyncKeys In objSyncKeys
                                                                                                                               ' Only the update time changes. The keys and the
                                                                                                                               ' parent link of the matched rows stay as they were.
                                                                                                                               objSyncKey.DateUpdated = dateUpdated
                                                                                                                           Next
                                                                                                                           ' One SubmitChanges sends the changed time of every
                                                                                                                           ' matched row together.
                                                                                                                           m_objSettingAccess.SubmitChanges()
                                                                                                                       End If

                                                                                                                   End Sub)

            ' The rows that come back carry the new DateUpdated value.
            Return objSyncKeys.ToList
        End Function

        ''' <summary>
        ''' Removes every row whose application id, internal key and external key all match,
        ''' whatever its parent key is. For example, both (2, "17", "ABC-5", no parent) and (2,
        ''' "17", "ABC-5", parent 40) are deleted. To remove only the note pair, use
        ''' DeleteNotesSyncKey.
        ''' </summary>
        Public Function DeleteSyncKey(ByVal applicationId As Integer, ByVal internalPKValue As String, ByVal externalPKValue As String) As IEnumerable(Of SyncKeys) Implements ISyncKeysAccess.DeleteSyncKey

            Dim objSyncKeys As IEnumerable(Of SyncKeys) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' ToList loads the matches at this point, so the
                                                                                                                       ' count test and the delete loop below both work on
                                                                                                                       ' one fixed list.
                                                                                                                       objSyncKeys = (From objSyncKeys1 In m_objSettingAccess.SyncKeys
                                                                                                                                      Where objSyncKeys1.SyncApplicationId = applicationId And objSyncKeys1.InternalPKValue = internalPKValue And objSyncKeys1.ExternalPKValue = externalPKValue).ToList()

                                                                                                                       ' When nothing matches, no delete is queued, nothing
                                                                                                                       ' is submitted, and the caller receives an empty
                                                                                                                       ' list.
                                                                                                                       If objSyncKeys.Count > 0 Then

                                                                                                                           For Each objSyncKey As SyncKeys In objSyncKeys
                                                                                                                               ' DeleteOnSubmit only marks the row. The row leaves
                                                                                                                               ' the store at the SubmitChanges call below.
                                                                                                                               m_objSettingAccess.SyncKeys.DeleteOnSubmit(objSyncKey)
                                                                                                                           Next

                                                                                                                           ' All removals go to the store in one SubmitChanges
                                                                                                                           ' call. The returned list still holds the removed
                                                                                                                           ' objects, so callers can see what was deleted.
                                                                                                                           m_objSettingAccess.SubmitChanges()
                                                                                                                       End If
                                                                                                                   End Sub)
            ' The caller receives a new List built from the removed objects.
            Return objSyncKeys.ToList

        End Function

        ''' <summary>
        ''' Works like DeleteSyncKey but also matches on the parent key, so only the note pair with
        ''' that parent is removed and the record pair with the same keys stays. As in
        ''' UpdateSyncKey, parentKeyId must be a numeric string, or CType throws before anything is
        ''' deleted.
        ''' </summary>
        Public Function DeleteNotesSyncKey(ByVal applicationId As Integer, ByVal internalPkValue As String, ByVal externalPkValue As String, ByVal parentKeyId As String) As System.Collections.Generic.IEnumerable(Of brateRo.Common.Data.SyncKeys) Implements brateRo.Common.Interfaces.ISyncKeysAccess.DeleteNotesSyncKey

            Dim objSyncKeys As IEnumerable(Of SyncKeys) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.[Settings], m_objWaitForSettingsRelease, Sub()

                                                                                                                       ' The parent key is converted to Double for the
                                                                                                                       ' comparison, the same way as in UpdateSyncKey. For
                                                                                                                       ' example, "40" matches only the rows whose parent
                                                                                                                       ' key is 40.
                                                                                                                       objSyncKeys = (From objSyncKeys1 In m_objSettingAccess.SyncKeys
                                                                                                                                      Where objSyncKeys1.SyncApplicationId = applicationId And objSyncKeys1.InternalPKValue = internalPkValue And objSyncKeys1.ExternalPKValue = externalPkValue And objSyncKeys1.ParentKeyId = CType(parentKeyId, Double)).ToList()

                                                                                                                       ' An empty match skips the delete and the submit,
                                                                                                                       ' and the method returns an empty list.
                                                                                                                       If objSyncKeys.Count > 0 Then

                                                                                                                           For Each objSyncKey As SyncKeys In objSyncKeys
                                                                                                                               ' Each matched note pair is only marked for deletion
                                                                                                                               ' here. All of them are written to the store in the
                                                                                                                               ' single SubmitChanges that follows.
                                                                                                                               m_objSettingAccess.SyncKeys.DeleteOnSubmit(objSyncKey)
                                                                                                                           Next

                                                                                                                           m_objSettingAccess.SubmitChanges()
                                                                                                                       End If
                                                                                                                   End Sub)
            ' The returned objects are the note pairs that were removed, so the caller can see
            ' which ones went.
            Return objSyncKeys.ToList

        End Function

    End Class

End Namespace
