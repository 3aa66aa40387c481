' Provides an in-memory ISyncObject with a fixed sample issue record for tests. Field names are
' lower-cased on every write and read, so lookups ignore case, and setting the DateUpdated field
' also parses it into the DateUpdated property. Origin and AddAbsentFields throw
' NotImplementedException, so the class only suits code that uses the field accessors, keys, id,
' entity name and date.
Imports brateRo.Common.Interfaces

Namespace Implementations
Public Class SyncObjectForTest
    Implements ISyncObject

    ''' <summary>
    ''' When IsEmpty is False, the dictionary is filled with the sample record and DateUpdated is
    ''' parsed from the same text as its dateupdated field. When it is True, the object has no
    ''' fields and DateUpdated keeps its default value.
    ''' </summary>
    Public Sub New(EntityName As String, SyncObjectId As String, IsEmpty As Boolean)
        m_strEntityName = EntityName
        m_strSyncObjectId = SyncObjectId
        If Not IsEmpty Then
            m_dicDataTable("Title".ToLower) = "TEST_1"
            m_dicDataTable("DateOpened".ToLower) = "2010-04-30 12:08:32.243"
            m_dicDataTable("DateUpdated".ToLower) = "2010-04-30 12:08:32.243"
            m_dteDateUpdated = DateTimeOffset.Parse("2010-04-30 12:08:32.243")
            m_dicDataTable("StatusCode".ToLower) = "Active"
            m_dicDataTable("SeverityCode".ToLower) = "2-Major Bug"
            m_dicDataTable("PriorityCode".ToLower) = "1-Fix ASAP"
            m_dicDataTable("HowFoundCode".ToLower) = "Spec Review"
            m_dicDataTable("IssueCode".ToLower) = "Code Defect"
            m_dicDataTable("ResolutionCode".ToLower) = "Incomplete"
            m_dicDataTable("AssigneeUserId".ToLower) = "0"
            m_dicDataTable("Description".ToLower) = "test Description"
            m_dicDataTable("StepsToRepro".ToLower) = "test StepsToRepro"
            m_dicDataTable("ExpectedResults".ToLower) = "test ExpectedResults"
            m_dicDataTable("Resolution".ToLower) = "test Resolution"
            m_dicDataTable("Custom1".ToLower) = "2010-04-30 12:10:32.243"
            m_dicDataTable("Custom2".ToLower) = "234343"
            m_dicDataTable("Custom11".ToLower) = "test Custom11"
            m_dicDataTable("Custom12".ToLower) = "2009-03-30 10:03:32.243"
            m_dicDataTable("DateCreated".ToLower) = "2010-04-30 00:05:35.000"
        End If
    End Sub
#Region "variables declaration"
    ''' <summary>
    ''' The dictionary uses the default case-sensitive comparer, so ignoring case depends entirely
    ''' on the ToLower calls in the accessors.
    ''' </summary>
    Private m_dicDataTable As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private m_strEntityName As String
    Private m_strSyncObjectId As String
    Private m_dteDateUpdated As DateTimeOffset
#End Region

#Region "ISyncObject"

    Public ReadOnly Property EntityName As String Implements ISyncObject.EntityName
        Get
            Return m_strEntityName
        End Get
    End Property

    ''' <summary>
    ''' A missing field yields String.Empty, unlike SyncObject, which returns Nothing, so callers
    ''' cannot tell an absent field from an empty one. A Nothing name throws NullReferenceException
    ''' on ToLower.
    ''' </summary>
    Public Function GetFieldValue(FieldName As String) As String Implements ISyncObject.GetFieldValue
        Try
            Return m_dicDataTable(FieldName.ToLower)
        Catch ex As System.Collections.Generic.KeyNotFoundException
            Return String.Empty
        End Try
    End Function


    Public Sub SetFieldValue(fieldName As String, fieldValue As String) Implements ISyncObject.SetFieldValue
        m_dicDataTable(fieldName.ToLower) = fieldValue
        ' The match is on the name as passed, so only the exact spelling "DateUpdated" updates the
        ' property; "dateupdated" is stored but leaves it unchanged. The value is stored before
        ' parsing, so text that DateTimeOffset.Parse rejects still lands in the field while the
        ' exception propagates.
        Select Case fieldName
            Case "DateUpdated"
                m_dteDateUpdated = DateTimeOffset.Parse(fieldValue)
        End Select
    End Sub


    ''' <summary>
    ''' Keys come back lower-cased, for example "dateupdated" rather than "DateUpdated".
    ''' </summary>
    Public Function GetKeys() As List(Of String) Implements ISyncObject.GetKeys
        Return m_dicDataTable.Keys.ToList()
    End Function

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

    Public ReadOnly Property Origin As Interfaces.Constants.SyncObjectOrigin Implements ISyncObject.Origin
        Get
            Throw New NotImplementedException("Origin not implemented")
        End Get
    End Property

    Public Sub AddAbsentFields(sourceObject As ISyncObject) Implements ISyncObject.AddAbsentFields
        Throw New NotImplementedException
    End Sub

#End Region
End Class
End Namespace
