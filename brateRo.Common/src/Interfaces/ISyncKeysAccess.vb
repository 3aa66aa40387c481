' Storage for SyncKeys in which every member takes the application id as its first argument; the
' operations mirror ISyncKeyManager. Update and delete return IEnumerable(Of SyncKeys) instead of
' nothing, and the update takes an explicit DateTime for the change.
Imports System.Collections.Generic
Imports System.Runtime.CompilerServices
Imports brateRo.Common.Data

Namespace Interfaces
Public Interface ISyncKeysAccess
    Function GetExternalSyncKey(ByVal applicationId As Integer, ByVal internalSyncKey As String, ByVal notesKey As Boolean) As SyncKeys
    Function GetInternalSyncKey(ByVal applicationId As Integer, ByVal externalSyncKey As String, ByVal notesKey As Boolean) As SyncKeys

    Function GetSyncKeys(ByVal applicationId As Integer) As IEnumerable(Of SyncKeys)

    Function GetNotesSyncKeys(ByVal applicationId As Integer) As IEnumerable(Of SyncKeys)

    Function InsertSyncKey(ByVal applicationId As Integer, ByVal internalPkValue As String, ByVal externalPkValue As String, ByVal parentKeyId As String) As SyncKeys

    Function UpdateSyncKey(ByVal applicationId As Integer, ByVal internalPKValue As String, ByVal externalPKValue As String, ByVal dateUpdated As DateTime, ByVal parentKeyId As String) As IEnumerable(Of SyncKeys)

    Function DeleteSyncKey(ByVal applicationId As Integer, ByVal internalPKValue As String, _
                           ByVal externalPKValue As String) As IEnumerable(Of SyncKeys)

    ''' <summary>
    ''' Note keys are deleted by internal value, external value and parent key id, unlike
    ''' DeleteSyncKey, which takes only the two values.
    ''' </summary>
    Function DeleteNotesSyncKey(ByVal applicationId As Integer, ByVal internalPkValue As String, ByVal externalPkValue As String, ByVal parentKeyId As String) As IEnumerable(Of SyncKeys)
End Interface
End Namespace
