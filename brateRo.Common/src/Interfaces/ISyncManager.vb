' One side of a sync: a store of ISyncObject items addressed by string ids. It offers create,
' read, update and delete, items changed since a DateTimeOffset, and the server's time. Notes are
' ISyncObjects handled under a parent item. The mapping members return sorted field-name
' dictionaries, and GetExistingItemIdsFromList takes a set of ids and returns a set of ids.
' UpdateItem's isUpdateOriginalId defaults to False.
Imports System.Collections.Generic
Imports brateRo.Common.Data
Namespace Interfaces
Public Interface ISyncManager
    Function AddItem(ByVal item As ISyncObject) As String
    Sub DeleteItem(ByVal itemId As String)
    Sub UpdateItem(ByVal syncObject As ISyncObject, ByVal idItem As String, Optional ByVal isUpdateOriginalId As Boolean = False)
    Function GetItem(ByVal itemId As String) As ISyncObject
    Function GetItemsFromDate(ByVal dateFrom As DateTimeOffset) As List(Of ISyncObject)
    Function GetServerTime() As DateTimeOffset
    Function GetSyncObject(ByVal syncObjectId As String) As ISyncObject
    Function GetNameFieldsForMapping() As SortedDictionary(Of String, String)
    Function GetNotesFieldsForMapping() As SortedDictionary(Of String, String)
    Function GetInitialSettings() As Dictionary(Of String, String)

    Function GetNotesForItem(item As ISyncObject) As List(Of ISyncObject)
    Function GetNote(noteId As String) As ISyncObject
    Function AddNote(parentEntity As ISyncObject, noteObj As ISyncObject) As String

    Function UpdateNote(sourceNote As ISyncObject, receiverNote As ISyncObject) As ISyncObject

    Sub DeleteNote(entity As ISyncObject, note As ISyncObject)

    Function GetExistingItemIdsFromList(itemIds As IEnumerable(Of String)) As IEnumerable(Of String)
End Interface
End Namespace
