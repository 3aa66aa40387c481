#Region "Imports"

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports brateRo.Common.Interfaces.Data

#End Region

Namespace Data
   <Table()> _
   Public Class SyncSettings
      Implements INotifyPropertyChanging, INotifyPropertyChanged
      Implements ISyncSettings

#Region " Private Fields "

      '***************************************************************************************************************************
      '** Private Field Definitions affecting Columns in the table [dbo].[SyncSettings]
      '***************************************************************************************************************************
      Private _SyncSettingId As Integer

      Private _SyncApplicationId As Integer

      Private _SettingCode As String

      Private _SettingValue As String

      Private _DateCreated As Date

      Private _DateUpdated As Date

      Private _AccessLevel As Integer

      '***************************************************************************************************************************
      '** Private Field Definitions affecting Relationships to the table [dbo].[SyncSettings]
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
      '** Property Column Definitions in the table [dbo].[SyncSettings]
      '***************************************************************************************************************************
      <Column(Storage:="_SyncSettingId", DbType:="Int NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True)> _
      Public Property SyncSettingId() As Integer Implements ISyncSettings.SyncSettingId
         Get
            Return _SyncSettingId
         End Get
         Set(ByVal value As Integer)
            If ((_SyncSettingId = value) = false) Then
               Me.SendPropertyChanging
               _SyncSettingId = value
               Me.SendPropertyChanged("SyncSettingId")
            End If
         End Set
      End Property

      <Column(Storage:="_SyncApplicationId", DbType:="Int NOT NULL")> _
      Public Property SyncApplicationId() As Integer Implements ISyncSettings.SyncApplicationId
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

      <Column(Storage:="_SettingCode", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)> _
      Public Property SettingCode() As String Implements ISyncSettings.SettingCode
         Get
            Return _SettingCode
         End Get
         Set(ByVal value As String)
            If (String.Equals(_SettingCode, value) = false) Then
               Me.SendPropertyChanging
               _SettingCode = value
               Me.SendPropertyChanged("SettingCode")
            End If
         End Set
      End Property

      <Column(Storage:="_SettingValue", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
      Public Property SettingValue() As String Implements ISyncSettings.SettingValue
         Get
            Return _SettingValue
         End Get
         Set(ByVal value As String)
            If (String.Equals(_SettingValue, value) = false) Then
               Me.SendPropertyChanging
               _SettingValue = value
               Me.SendPropertyChanged("SettingValue")
            End If
         End Set
      End Property

      <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL")> _
      Public Property DateCreated() As Date Implements ISyncSettings.DateCreated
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
      Public Property DateUpdated() As Date Implements ISyncSettings.DateUpdated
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

      <Column(Storage:="_AccessLevel", DbType:="Int NOT NULL")> _
      Public Property AccessLevel() As Integer Implements ISyncSettings.AccessLevel
         Get
            Return _AccessLevel
         End Get
         Set(ByVal value As Integer)
            If ((_AccessLevel = value) = false) Then
               Me.SendPropertyChanging
               _AccessLevel = value
               Me.SendPropertyChanged("AccessLevel")
            End If
         End Set
      End Property

      '***************************************************************************************************************************
      '** Property Relationship Definitions which refer to the Table [dbo].[SyncApplications]
      '***************************************************************************************************************************
      <Association(name:="SyncApplications_SyncSettings", Storage:="_SyncApplications", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId", IsForeignKey:=true)> _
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
                  previousValue.SyncSettings.Remove(Me)
               End If
               Me._SyncApplications.Entity = value
               If ((value Is Nothing)  _
                           = false) Then
                  value.SyncSettings.Add(Me)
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
