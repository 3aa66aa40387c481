' Maps one row of the sync log to a LINQ to SQL entity whose columns record which application,
' record pair, action and direction a sync step concerned, along with its status and message. Each
' setter ignores a value equal to the current one. Otherwise it raises PropertyChanging, stores
' the value, then raises PropertyChanged with the property name. A DataContext listening to these
' events copies the original values on the changing event, so that event must fire before the
' field is written. The key is generated by the database.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Namespace Data
''' <summary>
''' With no Name given, the table name defaults to the class name.
''' </summary>
<Table()>  _
Public Class SyncLogs
   Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged, brateRo.Common.Interfaces.Data.ISyncLogs
   
   ''' <summary>
   ''' One instance is reused for every PropertyChanging event because no property name is passed,
   ''' so listeners cannot tell which property is about to change.
   ''' </summary>
   Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
   
   Private _SyncLogId As Integer
   
   Private _SyncApplicationId As Nullable(Of Integer)
   
   Private _InternalPKValue As String
   
   Private _ExternalPKValue As String
   
   Private _Status As String
   
   Private _Message As String
   
   Private _SyncAction As String
   
   Private _SyncDirection As String
   
   Public Sub New()
      MyBase.New
   End Sub
   
   ''' <summary>
   ''' IsDbGenerated with AutoSync.OnInsert leaves the value to the database identity column and
   ''' reads it back into this property after the insert is submitted.
   ''' </summary>
   <Column(Storage:="_SyncLogId", AutoSync:=AutoSync.OnInsert, DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
   Public Property SyncLogId() As Integer Implements brateRo.Common.Interfaces.Data.ISyncLogs.SyncLogId
      Get
         Return Me._SyncLogId
      End Get
      Set
         ' Plain integer comparison, so assigning the same id raises no events.
         If ((Me._SyncLogId = value)  _
                     = false) Then
            Me.SendPropertyChanging
            Me._SyncLogId = value
            Me.SendPropertyChanged("SyncLogId")
         End If
      End Set
   End Property
   
   <Column(Storage:="_SyncApplicationId", DBType:="Int NULL")>  _
   Public Property SyncApplicationId() As Nullable(Of Integer) Implements brateRo.Common.Interfaces.Data.ISyncLogs.SyncApplicationId
      Get
         Return Me._SyncApplicationId
      End Get
      Set
         ' Nullable Equals treats two Nothing values as equal and Nothing versus any number as
         ' different, so clearing a set id counts as a change.
         If (Me._SyncApplicationId.Equals(value) = false) Then
            Me.SendPropertyChanging
            Me._SyncApplicationId = value
            Me.SendPropertyChanged("SyncApplicationId")
         End If
      End Set
   End Property
   
   <Column(Storage:="_InternalPKValue", DBType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
   Public Property InternalPKValue() As String Implements brateRo.Common.Interfaces.Data.ISyncLogs.InternalPKValue
      Get
         Return Me._InternalPKValue
      End Get
      Set
         ' The shared String.Equals accepts Nothing on either side and compares ordinally, so a
         ' change in letter case alone is treated as a new value.
         If (String.Equals(Me._InternalPKValue, value) = false) Then
            Me.SendPropertyChanging
            Me._InternalPKValue = value
            Me.SendPropertyChanged("InternalPKValue")
         End If
      End Set
   End Property
   
   <Column(Storage:="_ExternalPKValue", DBType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
   Public Property ExternalPKValue() As String Implements brateRo.Common.Interfaces.Data.ISyncLogs.ExternalPKValue
      Get
         Return Me._ExternalPKValue
      End Get
      Set
         If (String.Equals(Me._ExternalPKValue, value) = false) Then
            Me.SendPropertyChanging
            Me._ExternalPKValue = value
            Me.SendPropertyChanged("ExternalPKValue")
         End If
      End Set
   End Property
   
   <Column(Storage:="_Status", DBType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
   Public Property Status() As String Implements brateRo.Common.Interfaces.Data.ISyncLogs.Status
      Get
         Return Me._Status
      End Get
      Set
         If (String.Equals(Me._Status, value) = false) Then
            Me.SendPropertyChanging
            Me._Status = value
            Me.SendPropertyChanged("Status")
         End If
      End Set
   End Property
   
   ''' <summary>
   ''' Unlike the other text columns, Message has no CanBeNull setting and its column type allows
   ''' NULL.
   ''' </summary>
   <Column(Storage:="_Message", DBType:="NVarChar(2500)")>  _
   Public Property Message() As String Implements brateRo.Common.Interfaces.Data.ISyncLogs.Message
      Get
         Return Me._Message
      End Get
      Set
         If (String.Equals(Me._Message, value) = false) Then
            Me.SendPropertyChanging
            Me._Message = value
            Me.SendPropertyChanged("Message")
         End If
      End Set
   End Property
   
   <Column(Storage:="_SyncAction", DBType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
   Public Property SyncAction() As String Implements brateRo.Common.Interfaces.Data.ISyncLogs.SyncAction
      Get
         Return Me._SyncAction
      End Get
      Set
         If (String.Equals(Me._SyncAction, value) = false) Then
            Me.SendPropertyChanging
            Me._SyncAction = value
            Me.SendPropertyChanged("SyncAction")
         End If
      End Set
   End Property
   
   <Column(Storage:="_SyncDirection", DBType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
   Public Property SyncDirection() As String Implements brateRo.Common.Interfaces.Data.ISyncLogs.SyncDirection
      Get
         Return Me._SyncDirection
      End Get
      Set
         If (String.Equals(Me._SyncDirection, value) = false) Then
            Me.SendPropertyChanging
            Me._SyncDirection = value
            Me.SendPropertyChanged("SyncDirection")
         End If
      End Set
   End Property
   
   Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
   
   Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
   
   Protected Overridable Sub SendPropertyChanging()
      ' PropertyChangingEvent is the hidden delegate field behind the event, and the test skips
      ' raising it when nobody has subscribed.
      If (Not (Me.PropertyChangingEvent) Is Nothing) Then
         RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
      End If
   End Sub
   
   ''' <summary>
   ''' A new args object is created on each call, and only when a listener exists, because each one
   ''' carries the changed property's name.
   ''' </summary>
   Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
      If (Not (Me.PropertyChangedEvent) Is Nothing) Then
         RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
      End If
   End Sub
End Class
End Namespace
