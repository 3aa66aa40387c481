Imports brateRo.Common.Interfaces

Namespace Implementations
''' <summary>
''' Represents a manageable object that can be synchronized between systems.
''' </summary>
Public MustInherit Class SyncObject
    Implements ISyncObject

    ''' <summary>
    ''' This constructor uses the default, case-sensitive comparer, unlike the other one, so field
    ''' name lookups depend on which constructor built the object.
    ''' </summary>
    Public Sub New()
        m_origin = Constants.SyncObjectOrigin.Undefined
        m_dicDataTable = New Dictionary(Of String, String)
    End Sub

    Public Sub New(EntityName As String, SyncObjectId As String, TimeZoneOffset As TimeSpan)
        m_origin = Constants.SyncObjectOrigin.Undefined

        ' Field names differ only by case, e.g. "Title" and "title", so they address the same
        ' entry here.
        m_dicDataTable = New Dictionary(Of String, String)(StringComparer.InvariantCultureIgnoreCase)
        m_strEntityName = EntityName
        m_strSyncObjectId = SyncObjectId
        m_tspTimeZoneOffset = TimeZoneOffset

    End Sub

#Region "variables declaration"
    Private m_dicDataTable As Dictionary(Of String, String)
    Protected m_strEntityName As String
    Protected m_strSyncObjectId As String
    Protected m_dteDateUpdated As DateTimeOffset
    Protected m_tspTimeZoneOffset As TimeSpan

    Protected m_origin As Constants.SyncObjectOrigin
#End Region

#Region "ISyncObject"
    ''' <summary>
    ''' Adds new defined fields from another SyncObject.
    ''' </summary>
    ''' <remarks>This method searches for fields that exist in the source SyncObject, but are absent here, or have no assigned or empty value. Such fields are assigned to the value from the source object. Note that DateUpdated is not affected.</remarks>
    Public Sub AddAbsentFields(sourceObject As ISyncObject) Implements ISyncObject.AddAbsentFields
        ' Objects from different origins are never merged; the call then changes nothing.
        If Origin <> sourceObject.Origin Then
            Return
        End If
        Dim myKeys = GetKeys()
        For Each keyFromSource In sourceObject.GetKeys()
            ' if key doesn't exists in list or value is absent (empty or null), set it from the source object                
            If Not myKeys.Any(Function(k) k.ToLower() = keyFromSource.ToLower()) OrElse String.IsNullOrWhiteSpace(GetFieldValue(keyFromSource)) Then
                SetFieldValue(keyFromSource, sourceObject.GetFieldValue(keyFromSource))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gets entity name.
    ''' </summary>
    Public ReadOnly Property EntityName As String Implements ISyncObject.EntityName
        Get
            Return m_strEntityName
        End Get
    End Property

    ''' <summary>
    ''' Gets field value.
    ''' </summary>
    ''' <param name="FieldName">Name of field which value, is required.</param>
    ''' <returns>Field value.</returns>
    ''' <remarks>If field doesn't exist, then null reference is returned. If field is empty, then empty string is returned.</remarks>
    Public Overridable Function GetFieldValue(FieldName As String) As String Implements ISyncObject.GetFieldValue
        ' An absent field gives Nothing and an empty one gives "", so callers can tell them apart.
        If m_dicDataTable.ContainsKey(FieldName) Then
            Return m_dicDataTable(FieldName)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Gets list of existing fields.
    ''' </summary>
    ''' <returns>List of fields.</returns>
    Public Function GetKeys() As List(Of String) Implements ISyncObject.GetKeys
        ' Returns a new list, so adding fields while enumerating it does not break the loop.
        Return m_dicDataTable.Keys.ToList()
    End Function


    ''' <summary>
    ''' Sets field value.
    ''' </summary>
    ''' <param name="fieldName">Field name</param>
    ''' <param name="fieldValue">Field value</param>
    ''' <remarks>This method overwites previous value, if Dictionary object previously contained the specified key, or adds a new pair of key and value in the opposite case.</remarks>
    Public Overridable Sub SetFieldValue(fieldName As String, fieldValue As String) Implements ISyncObject.SetFieldValue
        ' A null or empty field name is dropped without error; a null value is stored as is.
        If Not String.IsNullOrEmpty(fieldName) Then
            m_dicDataTable(fieldName) = fieldValue
        End If
    End Sub

    Public ReadOnly Property SyncObjectId As String Implements ISyncObject.SyncObjectId
        Get
            Return m_strSyncObjectId
        End Get
    End Property

    Public ReadOnly Property DateUpdated As DateTimeOffset Implements ISyncObject.DateUpdated
        Get
            Return m_dteDateUpdated
        End Get
    End Property

    Public ReadOnly Property Origin As Constants.SyncObjectOrigin Implements ISyncObject.Origin
        Get
            Return m_origin
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Sets DateUpdated from a date field value in the inner form (GlobalConstants.InnerDateTimeFormat,
    ''' UTC), shown at this object's time zone offset. A blank or unreadable value leaves it as it is.
    ''' </summary>
    Protected Sub FillDateUpdated(ByVal dateValue As String)
        Dim dteUtc As DateTime
        If DateTime.TryParseExact(dateValue, Constants.GlobalConstants.InnerDateTimeFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dteUtc) Then
            m_dteDateUpdated = New DateTimeOffset(dteUtc + m_tspTimeZoneOffset, m_tspTimeZoneOffset)
        End If
    End Sub
End Class
End Namespace
