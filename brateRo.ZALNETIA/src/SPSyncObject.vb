''' <summary>
''' Sync record for entities of ZALNETIA origin. It maps the OriginalIdKey field name to OriginalId
''' on both reads and writes, ignores writes to SPCustomFields, and refreshes the update date
''' whenever the configured date-updated field is set.
''' </summary>
Public Class SPSyncObject
    Inherits brateRo.Common.Implementations.SyncObject

    Private m_strDateUpdatedFieldName As String

    Public Sub New(ByVal EntityName As String, ByVal SyncObjectId As String, ByVal DateUpdatedFieldName As String, ByVal TimeZoneOffset As TimeSpan)
        MyBase.New(EntityName, SyncObjectId, TimeZoneOffset)
        m_strDateUpdatedFieldName = DateUpdatedFieldName
        m_origin = Global.brateRo.Common.Interfaces.Constants.SyncObjectOrigin.ZALNETIA
    End Sub

    Public Overrides Sub SetFieldValue(ByVal fieldName As String, ByVal fieldValue As String)
        ' Values written to this field are dropped and never reach the base store.
        If fieldName = My.Resources.SPCustomFields Then Return
        Dim strFieldName As String = If(fieldName.ToLower = My.Resources.OriginalIdKey.ToLower, My.Resources.OriginalId, fieldName)
        'set internal field if dataUpdates was updated. 
        'Need to determine if we going to update from and to JIRA and from and to ZALNETIA
        If fieldName.ToLower = m_strDateUpdatedFieldName.ToLower Then
            ' The match ignores case because both names pass through ToLower, and FillDateUpdated
            ' receives the raw value before the base store does.
            FillDateUpdated(fieldValue)
        End If
        MyBase.SetFieldValue(strFieldName, fieldValue)
    End Sub

    Public Overrides Function GetFieldValue(ByVal FieldName As String) As String
        Return MyBase.GetFieldValue(If(FieldName.ToLower = My.Resources.OriginalIdKey.ToLower, My.Resources.OriginalId, FieldName))
    End Function

End Class
