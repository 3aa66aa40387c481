' Gives LINQ to SQL access to the sync log database, exposing the SyncLogs and SyncLogsForRead
' entity tables through one DataContext. Every constructor only forwards to the base class. The
' overloads without a mapping argument use a mapping built from the entity classes' Table and
' Column attributes.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Namespace Data
Public Class LogDB
   Inherits System.Data.Linq.DataContext
   
   ''' <summary>
   ''' Shared so the attribute mapping is built once and reused by every LogDB instance that does
   ''' not supply its own mapping source.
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
   
   Public ReadOnly Property SyncLogs() As System.Data.Linq.Table(Of SyncLogs)
      Get
         Return Me.GetTable(Of SyncLogs)
      End Get
   End Property
   
   Public ReadOnly Property SyncLogsForReads() As System.Data.Linq.Table(Of SyncLogsForRead)
      Get
         Return Me.GetTable(Of SyncLogsForRead)
      End Get
   End Property
End Class
End Namespace
