#Region "Imports"

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports brateRo.Common.Interfaces.Data

#End Region

Namespace Data
   <Table()> _
   Public Class SyncMappings
      Implements INotifyPropertyChanging, INotifyPropertyChanged
      Implements ISyncMappings

#Region " Private Fields "

      '***************************************************************************************************************************
      '** Private Field Definitions affecting Columns in the table [dbo].[SyncMappings]
      '***************************************************************************************************************************
      Private _SyncMappingId As Integer

      Private _SyncApplicationId As Integer

      Private _PragmaticField As String

      Private _ExternalField As String

      Private _SyncDirection As String

      Private _FieldType As String

      Private _InternalFieldKey As String

      Private _ExternalFieldKey As String

      Private _DateCreated As Date

      Private _DateUpdated As Date

      Private _ExternalFieldType As String

      Private _IsNoteMapping As Boolean

      '***************************************************************************************************************************
      '** Private Field Definitions affecting Relationships to the table [dbo].[SyncMappings]
      '***************************************************************************************************************************
      Private _SyncApplications As EntityRef(Of SyncApplications)

      Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#End Region

#Region " Constructors "

      Public Sub New()
         MyBase.New()
         _SyncApplications = nothing
      End Sub

#End Region

#Region " MetaData (TableName, ColumndName) "

      '***************************************************************************************************************************
      '** Property Column Definitions in the table [dbo].[SyncMappings]
      '***************************************************************************************************************************
      <Column(Storage:="_SyncMappingId", DbType:="Int NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True)> _
      Public Property SyncMappingId() As Integer Implements ISyncMappings.SyncMappingId
         Get
            Return _SyncMappingId
         End Get
         Set(ByVal value As Integer)
            If ((_SyncMappingId = value) = false) Then
               Me.SendPropertyChanging
               _SyncMappingId = value
               Me.SendPropertyChanged("SyncMappingId")
            End If
         End Set
      End Property

      <Column(Storage:="_SyncApplicationId", DbType:="Int NOT NULL")> _
      Public Property SyncApplicationId() As Integer Implements ISyncMappings.SyncApplicationId
         Get
            Return _SyncApplicationId
         End Get
         Set(ByVal value As Integer)
            If ((_SyncApplicationId = value) = false) Then
               If (_SyncApplications.HasLoadedOrAssignedValue) Then
                  Throw New ForeignKeyReferenceAlreadyHasValueException
               End If
               Me.SendPropertyChanging
               _SyncApplicationId = value
               Me.SendPropertyChanged("SyncApplicationId")
            End If
         End Set
      End Property

      <Column(Storage:="_PragmaticField", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
      Public Property InternalFieldName() As String Implements ISyncMappings.InternalFieldName
         Get
            Return _PragmaticField
         End Get
         Set(ByVal value As String)
            If (String.Equals(_PragmaticField, value) = false) Then
               Me.SendPropertyChanging
               _PragmaticField = value
               Me.SendPropertyChanged("InternalFieldName")
            End If
         End Set
      End Property

      <Column(Storage:="_ExternalField", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
      Public Property ExternalFieldName() As String Implements ISyncMappings.ExternalFieldName
         Get
            Return _ExternalField
         End Get
         Set(ByVal value As String)
            If (String.Equals(_ExternalField, value) = false) Then
               Me.SendPropertyChanging
               _ExternalField = value
               Me.SendPropertyChanged("ExternalFieldName")
            End If
         End Set
      End Property

      <Column(Storage:="_SyncDirection", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)> _
      Public Property SyncDirection() As String Implements ISyncMappings.SyncDirection
         Get
            Return _SyncDirection
         End Get
         Set(ByVal value As String)
            If (String.Equals(_SyncDirection, value) = false) Then
               Me.SendPropertyChanging
               _SyncDirection = value
               Me.SendPropertyChanged("SyncDirection")
            End If
         End Set
      End Property

      <Column(Name:="InternalFieldType", Storage:="_FieldType", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)> _
      Public Property FieldType() As String Implements ISyncMappings.FieldType
         Get
            Return _FieldType
         End Get
         Set(ByVal value As String)
            If (String.Equals(_FieldType, value) = false) Then
               Me.SendPropertyChanging
               _FieldType = value
               Me.SendPropertyChanged("FieldType")
            End If
         End Set
      End Property

      <Column(Storage:="_InternalFieldKey", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
      Public Property InternalFieldKey() As String Implements ISyncMappings.InternalFieldKey
         Get
            Return _InternalFieldKey
         End Get
         Set(ByVal value As String)
            If (String.Equals(_InternalFieldKey, value) = false) Then
               Me.SendPropertyChanging
               _InternalFieldKey = value
               Me.SendPropertyChanged("InternalFieldKey")
            End If
         End Set
      End Property

      <Column(Storage:="_ExternalFieldKey", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
      Public Property ExternalFieldKey() As String Implements ISyncMappings.ExternalFieldKey
         Get
            Return _ExternalFieldKey
         End Get
         Set(ByVal value As String)
            If (String.Equals(_ExternalFieldKey, value) = false) Then
               Me.SendPropertyChanging
               _ExternalFieldKey = value
               Me.SendPropertyChanged("ExternalFieldKey")
            End If
         End Set
      End Property

      <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL")> _
      Public Property DateCreated() As Date Implements ISyncMappings.DateCreated
         Get
            Return _DateCreated
         End Get
         Set(ByVal value As Date)
            If (_DateCreated <> value) Then
               Me.SendPropertyChanging
               _DateCreated = value
               Me.SendPropertyChanged("DateCreated")
            End If
         End Set
      End Property

      <Column(Storage:="_DateUpdated", DbType:="DateTime NOT NULL")> _
      Public Property DateUpdated() As Date Implements ISyncMappings.DateUpdated
         Get
            Return _DateUpdated
         End Get
         Set(ByVal value As Date)
            If (_DateUpdated <> value) Then
               Me.SendPropertyChanging
               _DateUpdated = value
               Me.SendPropertyChanged("DateUpdated")
            End If
         End Set
      End Property

      <Column(Storage:="_ExternalFieldType", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)> _
      Public Property ExternalFieldType() As String Implements ISyncMappings.ExternalFieldType
         Get
            Return _ExternalFieldType
         End Get
         Set(ByVal value As String)
            If (String.Equals(_ExternalFieldType, value) = false) Then
               Me.SendPropertyChanging
               _ExternalFieldType = value
               Me.SendPropertyChanged("ExternalFieldType")
            End If
         End Set
      End Property

      <Column(Storage:="_IsNoteMapping", DbType:="bit")> _
      Public Property IsNoteMapping() As Boolean Implements ISyncMappings.IsNoteMapping
         Get
            Return _IsNoteMapping
         End Get
         Set(ByVal value As Boolean)
            If (_IsNoteMapping <> value) Then
               Me.SendPropertyChanging
               _IsNoteMapping = value
               Me.SendPropertyChanged("IsNoteMapping")
            End If
         End Set
      End Property

      '***************************************************************************************************************************
      '** Property Relationship Definitions which refer to the Table [dbo].[SyncApplications]
      '***************************************************************************************************************************
      <Association(name:="SyncApplications_SyncMappings", Storage:="_SyncApplications", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId", IsForeignKey:=true)> _
      Public Property SyncApplications() As SyncApplications
         Get
            Return _SyncApplications.Entity
         End Get
         Set(ByVal value As SyncApplications)
            Dim previousValue As SyncApplications = Me._SyncApplications.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._SyncApplications.HasLoadedOrAssignedValue = false)) Then
               Me.SendPropertyChanging
               If ((previousValue Is Nothing)  _
                           = false) Then
                  Me._SyncApplications.Entity = Nothing
                  previousValue.SyncMappings.Remove(Me)
               End If
               Me._SyncApplications.Entity = value
               If ((value Is Nothing)  _
                           = false) Then
                  value.SyncMappings.Add(Me)
                  Me._SyncApplicationId = value.SyncApplicationId
               Else
                  Me._SyncApplicationId = Nothing
               End If
               Me.SendPropertyChanged("SyncApplications")
            End If
         End Set
      End Property

#End Region

#Region " Change Notification "

      Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

      Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

      Protected Overridable Sub SendPropertyChanging()
         If ((Me.PropertyChangingEvent Is Nothing) _
                     = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
         End If
      End Sub

      Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
         If ((Me.PropertyChangedEvent Is Nothing) _
                     = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
         End If
      End Sub

#End Region

   End Class
End Namespace
