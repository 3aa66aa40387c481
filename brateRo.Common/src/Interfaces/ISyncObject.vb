' A record whose string field values are read and set by name, with a list of keys and a read-only
' entity name, id and update time.
Imports brateRo.Common.Data
Namespace Interfaces
Public Interface ISyncObject
    Function GetFieldValue(ByVal FieldName As String) As String
    Sub SetFieldValue(ByVal FieldName As String, ByVal FieldValue As Object)

    Function GetKeys() As List(Of String)

    ReadOnly Property EntityName As String

    ReadOnly Property SyncObjectId As String

    ReadOnly Property DateUpdated As DateTimeOffset

End Interface
End Namespace
