' Maps fields between internal and external sides. A field name on one side yields a list of field
' names on the other side. A value is translated given both field names, the value and a
' preferable value. Field types come back per field pair, or as name-to-type dictionaries for each
' side. SyncDirection is a read-only direction string.
Imports brateRo.Common.Data
Namespace Interfaces
Public Interface IMappingManager

    Function GetInternalFieldsNames(ByVal ExternalFieldName As String) As List(Of String)

    Function GetInternalFieldValue(ByVal ExternalFieldName As String, ByVal InternalFieldName As String, ByVal ExternalFieldValue As String, ByVal preferableValue As String) As String

    Function GetExternalFieldsNames(ByVal InternalFieldName As String) As List(Of String)

    Function GetExternalFieldValue(ByVal InternalFieldName As String, ByVal ExternalFieldName As String, ByVal InternalFieldValue As String, ByVal preferableValue As String) As String

    Function GetFieldType(ByVal InternalFieldName As String, ByVal ExternalFieldName As String) As String

    Function GetInternalFieldsNameAndType() As Dictionary(Of String, String)

    Function GetExternalFieldsNameAndType() As Dictionary(Of String, String)

    ReadOnly Property SyncDirection As String
End Interface
End Namespace
