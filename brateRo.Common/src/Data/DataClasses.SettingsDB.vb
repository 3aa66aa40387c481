' Gives LINQ to SQL access to the settings database, where applications, keys, field mappings,
' lookup mappings, settings and workflow nodes are each reached through their own table property.
' Each property returns the context's table for that entity type. Queries built on it run only
' when enumerated, and inserts or edits are written only when SubmitChanges is called on the same
' context.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Namespace Data
Public Class SettingsDB
   Inherits System.Data.Linq.DataContext
   
   ''' <summary>
   ''' One attribute-based mapping source per class, shared by all instances created through the
   ''' overloads that do not pass their own.
   ''' </summary>
   Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = new System.Data.Linq.Mapping.AttributeMappingSource()
   
   Public Sub New(ByVal connection As String)
      MyBase.New(connection, mappingSource)
   End Sub
   
   Public Sub New(ByVal connection As System.Data.IDbConnection)
      MyBase.New(connection, mappingSource)
   End Sub
   
   Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
      MyBase.New(connection, mappingSource)
   End Sub
   
   Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
      MyBase.New(connection, mappingSource)
   End Sub
   
   ''' <summary>
   ''' Entities loaded through this table are change-tracked by this context alone, so edits to them
   ''' are saved only by SubmitChanges on that same context.
   ''' </summary>
   Public ReadOnly Property SyncApplications() As System.Data.Linq.Table(Of SyncApplications)
      Get
         Return Me.GetTable(Of SyncApplications)
      End Get
   End Property
   
   Public ReadOnly Property SyncKeys() As System.Data.Linq.Table(Of SyncKeys)
      Get
         Return Me.GetTable(Of SyncKeys)
      End Get
   End Property
   
   Public ReadOnly Property SyncLookupMappings() As System.Data.Linq.Table(Of SyncLookupMappings)
      Get
         Return Me.GetTable(Of SyncLookupMappings)
      End Get
   End Property
   
   Public ReadOnly Property SyncMappings() As System.Data.Linq.Table(Of SyncMappings)
      Get
         Return Me.GetTable(Of SyncMappings)
      End Get
   End Property
   
   Public ReadOnly Property SyncSettings() As System.Data.Linq.Table(Of SyncSettings)
      Get
         Return Me.GetTable(Of SyncSettings)
      End Get
   End Property
   
   Public ReadOnly Property SyncKeysWithOutDates() As System.Data.Linq.Table(Of SyncKeysWithOutDate)
      Get
         Return Me.GetTable(Of SyncKeysWithOutDate)
      End Get
   End Property
   
   Public ReadOnly Property JiraWorkflowNodes() As System.Data.Linq.Table(Of JiraWorkflowNodes)
      Get
         Return Me.GetTable(Of JiraWorkflowNodes)
      End Get
   End Property
End Class
End Namespace
