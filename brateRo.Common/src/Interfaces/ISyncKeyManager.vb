' Manages key pairs that link internal and external primary-key values, returned as SyncKeys, with
' a separate set for notes. Add, update and delete come in two forms: by internal and external
' values, or by receiver and source values with a direction string. Lookups take a notesKey flag
' to choose between record keys and note keys.
Imports System.Collections.Generic
Imports brateRo.Common.Data
Namespace Interfaces
Public Interface ISyncKeyManager
    Function AddSyncKey(ByVal internalPkValue As String, ByVal externalPkValue As String, ByVal parentKeyId As String) As SyncKeys
    ''' <summary>
    ''' In this overload the values come receiver first, then source, not internal then external as
    ''' in the first overload; swapping them stores the pair reversed.
    ''' </summary>
    Function AddSyncKey(ByVal recieverPkValue As String, ByVal sourcePkValue As String, ByVal direction As String, ByVal parentKeyId As String) As SyncKeys

    Function GetSyncKeys() As IEnumerable(Of SyncKeys)

    Function GetNotesSyncKeys() As IEnumerable(Of SyncKeys)

    Function GetExternalSyncKey(ByVal internalSyncKey As String, notesKey As Boolean) As SyncKeys
    Function GetInternalSyncKey(ByVal externalSyncKey As String, notesKey As Boolean) As SyncKeys

    Function GetSyncKey(ByVal sourcePKValue As String, ByVal direction As String, notesKey As Boolean) As SyncKeys

    Sub UpdateSyncKey(ByVal internalPKValue As String, ByVal externalPKValue As String, ByVal parentKeyId As String)
    Sub UpdateSyncKey(ByVal recieverPKValue As String, ByVal sourcePKValue As String, ByVal direction As String, ByVal parentKeyId As String)

    Sub DeleteSyncKey(ByVal internalPKValue As String, ByVal externalPKValue As String)

    Sub DeleteSyncKey(ByVal syncKey As SyncKeys, ByVal direction As String)

    Sub DeleteNotesSyncKey(ByVal syncKey As SyncKeys)

End Interface
End Namespace
