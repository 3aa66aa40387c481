' Loads one application's field mappings from settings access into a list of FieldMapItem objects
' and answers questions about them. It reports which fields on the other side a field maps to,
' what type a mapped pair has, and how a lookup value translates across. All name matching is
' case-insensitive through ToLower, while the name-and-type dictionaries use exact names as keys.
' The direction given at construction is passed to every item and exposed through SyncDirection.
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces

Namespace Implementations
    Public Class MappingManager
        Implements IMappingManager

#Region "Properties"
        ''' <summary>
        ''' Filled once by the constructor and not changed afterwards; every query scans it in
        ''' order.
        ''' </summary>
        Private m_lstMapItems As List(Of FieldMapItem)

#End Region

        Public Sub New(ByVal ApplicationId As Long, ByVal SettingsAccess As ISettingsAccess, ByVal SyncDirection As String)
            m_lstMapItems = New List(Of FieldMapItem)
            m_SyncDirection = SyncDirection

            ' A mapping for which the FieldMapItem constructor throws ArgumentException is left
            ' out silently and the remaining mappings still load; other exceptions escape the
            ' constructor.
            For Each objFieldMapping As SyncMappings In SettingsAccess.GetMapping(CInt(ApplicationId))
                Try
                    m_lstMapItems.Add(New FieldMapItem(ApplicationId, objFieldMapping.InternalFieldKey, objFieldMapping.ExternalFieldKey, objFieldMapping.FieldType, SyncDirection, SettingsAccess))
                Catch ex As ArgumentException
                End Try
            Next
        End Sub

        ''' <summary>
        ''' Collects every external name paired with the given internal name, in list order; an
        ''' unmapped name gives an empty list.
        ''' </summary>
        Public Function GetExternalFieldsNames(ByVal InternalFieldName As String) As List(Of String) Implements IMappingManager.GetExternalFieldsNames
            Dim lstExternalFieldNames As New List(Of String)

            For i As Integer = 0 To m_lstMapItems.Count - 1
                If m_lstMapItems.Item(i).InternalFieldName.ToLower = InternalFieldName.ToLower Then
                    lstExternalFieldNames.Add(m_lstMapItems.Item(i).ExternalFieldName)
                End If
            Next

            Return lstExternalFieldNames
        End Function

        Public Function GetExternalFieldValue(ByVal InternalFieldName As String, ByVal ExternalFieldName As String, ByVal InternalFieldValue As String, ByVal preferableValue As String) As String Implements IMappingManager.GetExternalFieldValue
            ' An empty or Nothing value returns Nothing at once, without touching the lookup
            ' mappings.
            If (Len(InternalFieldValue) = 0) Then Return Nothing

            Dim lstValues As New List(Of String)

            ' If the same pair is listed twice, the loop keeps running and the last matching
            ' item's lookup list wins.
            For i As Integer = 0 To m_lstMapItems.Count - 1
                ' Both names are matched, so an internal field mapped to several external fields
                ' uses the lookup list of the mapping to this external field.
                If m_lstMapItems.Item(i).InternalFieldName.ToLower = InternalFieldName.ToLower And m_lstMapItems.Item(i).ExternalFieldName.ToLower = ExternalFieldName.ToLower Then
                    lstValues = m_lstMapItems.Item(i).GetFieldValueLookupMapping(InternalFieldValue)
                End If
            Next

            If (lstValues.Count = 0) Then Return Nothing

            ' Example: with lookup candidates Open and New, a preferred value of New returns New;
            ' a preferred value of Closed, or an empty one, returns Open, the first candidate.
            If (Not String.IsNullOrEmpty(preferableValue) AndAlso lstValues.Contains(preferableValue)) Then
                Return preferableValue
            End If

            Return lstValues.FirstOrDefault
        End Function

        Public Function GetInternalFieldsNames(ByVal ExternalFieldName As String) As List(Of String) Implements IMappingManager.GetInternalFieldsNames
            Dim lstInteralFieldsNames As New List(Of String)

            ' An empty name returns Nothing rather than an empty list, unlike
            ' GetExternalFieldsNames.
            If Len(ExternalFieldName) = 0 Then Return Nothing

            For i As Integer = 0 To m_lstMapItems.Count - 1
                If m_lstMapItems.Item(i).ExternalFieldName.ToLower = ExternalFieldName.ToLower Then
                    lstInteralFieldsNames.Add(m_lstMapItems.Item(i).InternalFieldName)
                End If
            Next
            Return lstInteralFieldsNames
        End Function

        Public Function GetInternalFieldValue(ByVal ExternalFieldName As String, ByVal InternalFieldName As String, ByVal ExternalFieldValue As String, ByVal preferableValue As String) As String Implements IMappingManager.GetInternalFieldValue
            If (Len(ExternalFieldValue) = 0) Then Return Nothing

            Dim lstValues As New List(Of String)

            For i As Integer = 0 To m_lstMapItems.Count - 1
                ' As above, the lookup list of the mapping between these two fields is used.
                If m_lstMapItems.Item(i).ExternalFieldName.ToLower = ExternalFieldName.ToLower And m_lstMapItems.Item(i).InternalFieldName.ToLower = InternalFieldName.ToLower Then
                    lstValues = m_lstMapItems.Item(i).GetFieldValueLookupMapping(ExternalFieldValue)
                End If
            Next

            If (lstValues.Count = 0) Then Return Nothing

            If (Not String.IsNullOrEmpty(preferableValue) AndAlso lstValues.Contains(preferableValue)) Then
                Return preferableValue
            End If

            Return lstValues.FirstOrDefault
        End Function

        Public Function GetFieldType(ByVal InternalFieldName As String, ByVal ExternalFieldName As String) As String Implements IMappingManager.GetFieldType
            ' Unlike the value lookups, the first matching pair wins here because of the early
            ' return; the result is Nothing when the pair is not mapped.
            For i As Integer = 0 To m_lstMapItems.Count - 1
                If m_lstMapItems.Item(i).InternalFieldName.ToLower = InternalFieldName.ToLower And m_lstMapItems.Item(i).ExternalFieldName.ToLower = ExternalFieldName.ToLower Then
                    Return m_lstMapItems.Item(i).FieldType
                End If
            Next
            Return Nothing
        End Function

        ReadOnly Property SyncDirection() As String Implements IMappingManager.SyncDirection
            Get
                Return m_SyncDirection
            End Get
        End Property

        Public Function GetExternalFieldsNameAndType() As Dictionary(Of String, String) Implements IMappingManager.GetExternalFieldsNameAndType
            Dim result = New Dictionary(Of String, String)()
            For Each item In m_lstMapItems
                ' Indexer assignment overwrites, so an external field mapped more than once keeps
                ' the type of its last item; keys keep their original case.
                result(item.ExternalFieldName) = item.FieldType
            Next
            Return result
        End Function

        Public Function GetInternalFieldsNameAndType() As Dictionary(Of String, String) Implements IMappingManager.GetInternalFieldsNameAndType
            Dim result = New Dictionary(Of String, String)()
            For Each item In m_lstMapItems
                ' The same rule applies to internal names: the last item wins.
                result(item.InternalFieldName) = item.FieldType
            Next
            Return result
        End Function

        Private m_SyncDirection As String
    End Class
End Namespace
