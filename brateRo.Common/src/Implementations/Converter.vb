' Copies field values from a sync object on one side into the matching object on the other side,
' with the mapping manager translating field names and lookup values. Convert picks the direction,
' fetches the destination object with the source's SyncObjectId from the destination manager, and
' fills it. ConvertToObjectWithLog wraps this so that a failure is logged instead of thrown. Only
' mapped fields are written; other fields keep what GetSyncObject returned.
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces

Namespace Implementations
    Public Class Converter
        Implements IConverter

#Region "Class Variables"

        ''' <summary>
        ''' Supplies the name pairs, field types and lookup translations for every conversion.
        ''' </summary>
        Private ReadOnly m_objMappingManager As IMappingManager

#End Region

        Public Sub New(ByVal mappingManager As IMappingManager)
            m_objMappingManager = mappingManager
        End Sub

        ''' <summary>
        ''' Walks each key of the external object and writes its value into every internal field
        ''' mapped to it, so one external field can fill several internal ones; the destination
        ''' object is changed in place and returned.
        ''' </summary>
        Private Function ConvertToInternal(ByVal internalObject As ISyncObject, ByVal externalObject As ISyncObject, ByVal preferableObject As ISyncObject) As ISyncObject
            Dim objInternalFieldsNames As List(Of String)
            Dim strFieldType As String
            Dim strFieldValue As String
            Dim preferableValue As String

            For Each externalField As String In externalObject.GetKeys()
                'Get list internal fields from external field name
                objInternalFieldsNames = m_objMappingManager.GetInternalFieldsNames(externalField)

                For Each internalFieldName As String In objInternalFieldsNames
                    If Len(internalFieldName) <> 0 Then
                        'Get field type
                        strFieldType = m_objMappingManager.GetFieldType(internalFieldName, externalField)

                        'get field value
                        strFieldValue = externalObject.GetFieldValue(externalField)

                        'convert lookup value
                        If strFieldType = FieldType.LookupType Then

                            ' Only lookup values are translated; other types, and an unmapped pair
                            ' whose type is Nothing, are copied as text. The destination's current
                            ' value is the preferred choice: if a value maps to High and Critical
                            ' and the object already holds Critical, Critical is kept.
                            preferableValue = String.Empty
                            If preferableObject IsNot Nothing Then
                                preferableValue = preferableObject.GetFieldValue(internalFieldName)
                            End If

                            ' An empty source value, or one with no lookup match, yields Nothing,
                            ' which is then written over the field.
                            strFieldValue = m_objMappingManager.GetInternalFieldValue(externalField, internalFieldName, strFieldValue, preferableValue)
                        End If

                        'set internal object value
                        internalObject.SetFieldValue(internalFieldName, strFieldValue)
                    End If
                Next
            Next

            Return internalObject
        End Function

        ''' <summary>
        ''' Mirror of ConvertToInternal, driven by the internal object's keys; the type is still
        ''' looked up with the internal name first, as GetFieldType expects.
        ''' </summary>
        Private Function ConvertToExternal(ByVal externalObject As ISyncObject, ByVal internalObject As ISyncObject, ByVal preferableObject As ISyncObject) As ISyncObject
            Dim objExternalFieldsNames As List(Of String)
            Dim strFieldType As String
            Dim strFieldValue As String
            Dim preferableValue As String

            For Each internalField As String In internalObject.GetKeys()
                'Get list external fields from internal field name
                objExternalFieldsNames = m_objMappingManager.GetExternalFieldsNames(internalField)

                For Each externalFieldName As String In objExternalFieldsNames
                    If Len(externalFieldName) <> 0 Then
                        'Get field type
                        strFieldType = m_objMappingManager.GetFieldType(internalField, externalFieldName)

                        'get field value
                        strFieldValue = internalObject.GetFieldValue(internalField)

                        'convert lookup value
                        If strFieldType = FieldType.LookupType Then

                            preferableValue = String.Empty
                            If preferableObject IsNot Nothing Then
                                preferableValue = preferableObject.GetFieldValue(externalFieldName)
                            End If

                            strFieldValue = m_objMappingManager.GetExternalFieldValue(internalField, externalFieldName, strFieldValue, preferableValue)
                        End If

                        'set external object value
                        externalObject.SetFieldValue(externalFieldName, strFieldValue)
                    End If
                Next
            Next

            Return externalObject
        End Function

#Region "IConverter Members"

        ''' <summary>
        ''' Only ToExternal and ToInternal are handled; ToBoth or any other code throws.
        ''' toSyncManager must belong to the destination side, since the object to fill is fetched
        ''' from it.
        ''' </summary>
        Public Function Convert(ByVal toSyncManager As ISyncManager, ByVal fromObject As ISyncObject, ByVal direction As String, ByVal preferableObject As ISyncObject) As ISyncObject Implements IConverter.Convert

            Select Case direction
                Case SyncDirections.ToExternal
                    Return ConvertToExternal(toSyncManager.GetSyncObject(fromObject.SyncObjectId), fromObject, preferableObject)

                Case SyncDirections.ToInternal
                    Return ConvertToInternal(toSyncManager.GetSyncObject(fromObject.SyncObjectId), fromObject, preferableObject)

                Case Else
                    Throw New Exception(String.Format("The direction {0} is not supported.", direction))
            End Select
        End Function

        ''' <summary>
        ''' Catches any exception from Convert, logs its message as a failed Convert action with
        ''' both key values, and returns Nothing, so callers must test the result before using it.
        ''' </summary>
        Public Function ConvertToObjectWithLog(ByVal sourceObject As ISyncObject, ByVal direction As String, ByVal creatingObjSyncManager As ISyncManager, ByVal logManager As ILogManager, ByVal strExternalPKValue As String, ByVal strInternalPKValue As String, Optional ByVal preferableObject As ISyncObject = Nothing) As ISyncObject Implements IConverter.ConvertToObjectWithLog
            Dim objObject As ISyncObject = Nothing

            Try
                objObject = Convert(creatingObjSyncManager, sourceObject, direction, preferableObject)
            Catch ex As Exception
                logManager.WriteToLog(ex.Message, SyncActions.Convert, Statuses.Failure, strInternalPKValue, strExternalPKValue)
            End Try

            Return objObject
        End Function

#End Region
    End Class
End Namespace
