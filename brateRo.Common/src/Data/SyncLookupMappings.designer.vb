#Region "Imports"

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports brateRo.Common.Interfaces.Data

#End Region

Namespace Data
   <Table()> _
   Public Class SyncLookupMappings
      Implements INotifyPropertyChanging, INotifyPropertyChanged
      Implements ISyncLookupMappings

#Region " Private Fields "

      '***************************************************************************************************************************
      '** Private Field Definitions affecting Columns in the table [dbo].[SyncLookupMappings]
      '***************************************************************************************************************************
      Private _SyncLookupMappingId As Integer

      Private _SyncApplicationID As Integer

      Private _PragmaticField As String

      Private _ExternalField As String

      Private _PragmaticValue As String

      Private _ExternalValue As String

      Private _DateCreated As Date

      Private _DateUpdated As Date

      Private _IsUser As Boolean

      '***************************************************************************************************************************
      '** Private Field Definitions affecting Relationships to the table [dbo].[SyncLookupMappings]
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
      '** Property Column Definitions in the table [dbo].[SyncLookupMappings]
      '***************************************************************************************************************************
      <Column(Storage:="_SyncLookupMappingId", DbType:="Int NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True)> _
      Public Property SyncLookupMappingId() As Integer Implements ISyncLookupMappings.SyncLookupMappingId
         Get
            Return _SyncLookupMappingId
         End Get
         Set(ByVal value As Integer)
            If ((_SyncLookupMappingId = value) = false) Then
               Me.SendPropertyChanging
               _SyncLookupMappingId = value
               Me.SendPropertyChanged("SyncLookupMappingId")
            End If
         End Set
      End Property

      <Column(Storage:="_SyncApplicationID", DbType:="Int NOT NULL")> _
      Public Property SyncApplicationID() As Integer Implements ISyncLookupMappings.SyncApplicationID
         Get
            Return _SyncApplicationID
         End Get
         Set(ByVal value As Integer)
            If ((_SyncApplicationID = value) = false) Then
               If (_SyncApplications.HasLoadedOrAssignedValue) Then
                  Throw New ForeignKeyReferenceAlreadyHasValueException
               End If
               Me.SendPropertyChanging
               _SyncApplicationID = value
               Me.SendPropertyChanged("SyncApplicationID")
            End If
         End Set
      End Property

      <Column(Storage:="_PragmaticField", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
      Public Property InternalFieldKey() As String Implements ISyncLookupMappings.InternalFieldKey
         Get
            Return _PragmaticField
         End Get
         Set(ByVal value As String)
            If (String.Equals(_PragmaticField, value) = false) Then
               Me.SendPropertyChanging
               _PragmaticField = value
               Me.SendPropertyChanged("InternalFieldKey")
            End If
         End Set
      End Property

      <Column(Storage:="_ExternalField", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
      Public Property ExternalFieldKey() As String Implements ISyncLookupMappings.ExternalFieldKey
         Get
            Return _ExternalField
         End Get
         Set(ByVal value As String)
            If (String.Equals(_ExternalField, value) = false) Then
               Me.SendPropertyChanging
               _ExternalField = value
               Me.SendPropertyChanged("ExternalFieldKey")
            End If
         End Set
      End Property

      <Column(Storage:="_PragmaticValue", DbType:="NVarChar(2500) NOT NULL", CanBeNull:=false)> _
      Public Property InternalFieldValue() As String Implements ISyncLookupMappings.InternalFieldValue
         Get
            Return _PragmaticValue
         End Get
         Set(ByVal value As String)
            If (String.Equals(_PragmaticValue, value) = false) Then
               Me.SendPropertyChanging
               _PragmaticValue = value
               Me.SendPropertyChanged("InternalFieldValue")
            End If
         End Set
      End Property

      <Column(Storage:="_ExternalValue", DbType:="NVarChar(2500) NOT NULL", CanBeNull:=false)> _
      Public Property ExternalFieldValue() As String Implements ISyncLookupMappings.ExternalFieldValue
         Get
            Return _ExternalValue
         End Get
         Set(ByVal value As String)
            If (String.Equals(_ExternalValue, value) = false) Then
               Me.SendPropertyChanging
               _ExternalValue = value
               Me.SendPropertyChanged("ExternalFieldValue")
            End If
         End Set
      End Property

      <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL")> _
      Public Property DateCreated() As Date Implements ISyncLookupMappings.DateCreated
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
      Public Property DateUpdated() As Date Implements ISyncLookupMappings.DateUpdated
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

      <Column(Storage:="_IsUser", DbType:="bit")> _
      Public Property IsUser() As Boolean Implements ISyncLookupMappings.IsUser
         Get
            Return _IsUser
         End Get
         Set(ByVal value As Boolean)
            If (_IsUser <> value) Then
               Me.SendPropertyChanging
               _IsUser = value
               Me.SendPropertyChanged("IsUser")
            End If
         End Set
      End Property

      '***************************************************************************************************************************
      '** Property Relationship Definitions which refer to the Table [dbo].[SyncApplications]
      '***************************************************************************************************************************
      <Association(name:="SyncApplications_SyncLookupMappings", Storage:="_SyncApplications", ThisKey:="SyncApplicationID", OtherKey:="SyncApplicationId", IsForeignKey:=true)> _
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
                  previousValue.SyncLookupMappings.Remove(Me)
               End If
               Me._SyncApplications.Entity = value
               If ((value Is Nothing)  _
                           = false) Then
                  value.SyncLookupMappings.Add(Me)
                  Me._SyncApplicationID = value.SyncApplicationId
               Else
                  Me._SyncApplicationID = Nothing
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
