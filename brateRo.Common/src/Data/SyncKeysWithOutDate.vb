' Maps rows of the SyncKeys table for LINQ to SQL; each row pairs an internal primary key value
' with an external one under one sync application. The setters follow the same pattern as the
' other entities: compare, raise PropertyChanging, store, then raise PropertyChanged. The
' SyncApplications reference keeps the raw SyncApplicationId and the parent's SyncKeysWithOutDates
' collection consistent. Once the parent is loaded or assigned, rows are moved through that
' reference.
Imports System.Data.Linq
Imports brateRo.Common.Interfaces.Data
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Data
    ''' <summary>
    ''' Name ties the class to the SyncKeys table, so any other class mapped to that name reads and
    ''' writes the same rows.
    ''' </summary>
    <Table(Name:="SyncKeys")>
    Public Class SyncKeysWithOutDate
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs =
            New PropertyChangingEventArgs([String].Empty)

        Private _SyncKeyId As Int32

        Private _PragmaticPKValue As String

        Private _ExternalPKValue As String

        Private _SyncApplicationId As Int32

        Private _SyncApplications As EntityRef(Of SyncApplications)

        Public Sub New()
            _SyncApplications = New EntityRef(Of SyncApplications)()
        End Sub

        ''' <summary>
        ''' UpdateCheck Never keeps the database-generated key out of the optimistic concurrency
        ''' comparison when the context updates a row.
        ''' </summary>
        <Column(Storage:="_SyncKeyId", DbType:="Int NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True,
            UpdateCheck:=UpdateCheck.Never)>
        Public Property SyncKeyId() As Int32
            Get
                Return Me._SyncKeyId
            End Get
            Set(ByVal value As Int32)
                If ((Me._SyncKeyId = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._SyncKeyId = value
                    Me.SendPropertyChanged("SyncKeyId")
                End If
            End Set
        End Property

        <Column(Name:="PragmaticPKValue", Storage:="_PragmaticPKValue", DbType:="NVarChar(100) NOT NULL",
            CanBeNull:=False)>
        Public Property InternalPKValue() As String
            Get
                Return Me._PragmaticPKValue
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._PragmaticPKValue, value) = False Then
                    Me.SendPropertyChanging()
                    Me._PragmaticPKValue = value
                    Me.SendPropertyChanged("InternalPKValue")
                End If
            End Set
        End Property

        ''' <summary>
        ''' External values may reach 2500 characters, against 100 for the internal value.
        ''' </summary>
        <Column(Storage:="_ExternalPKValue", DbType:="NVarChar(2500) NOT NULL", CanBeNull:=False)>
        Public Property ExternalPKValue() As String
            Get
                Return Me._ExternalPKValue
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._ExternalPKValue, value) = False Then
                    Me.SendPropertyChanging()
                    Me._ExternalPKValue = value
                    Me.SendPropertyChanged("ExternalPKValue")
                End If
            End Set
        End Property

        <Column(Storage:="_SyncApplicationId", DbType:="Int NOT NULL")>
        Public Property SyncApplicationId() As Int32
            Get
                Return Me._SyncApplicationId
            End Get
            Set(ByVal value As Int32)
                If ((Me._SyncApplicationId = value) = False) Then
                    ' With the parent already loaded or assigned, a direct key change would
                    ' disagree with the entity, so it throws; assign SyncApplications instead.
                    If Me._SyncApplications.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._SyncApplicationId = value
                    Me.SendPropertyChanged("SyncApplicationId")
                End If
            End Set
        End Property

        <
            Association(Name:="SyncApplications_SyncKeysWithOutDate", Storage:="_SyncApplications",
                        ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId", IsForeignKey:=True)>
        Public Property SyncApplications() As SyncApplications
            Get
                Return Me._SyncApplications.Entity
            End Get
            Set(ByVal value As SyncApplications)
                Dim previousValue As SyncApplications = Me._SyncApplications.Entity
                ' The body also runs on the first assignment when nothing was loaded, so even
                ' Nothing marks the reference as assigned.
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._SyncApplications.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If (Not (previousValue) Is Nothing) Then
                        ' Clearing the reference first, then removing this row from the old
                        ' parent's list and adding it to the new one, keeps both sides of the
                        ' association consistent.
                        Me._SyncApplications.Entity = Nothing
                        previousValue.SyncKeysWithOutDates.Remove(Me)
                    End If
                    Me._SyncApplications.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.SyncKeysWithOutDates.Add(Me)
                        Me._SyncApplicationId = value.SyncApplicationId
                    Else
                        ' Int32 Nothing is 0, so a detached key row carries application id 0.
                        Me._SyncApplicationId = Nothing
                    End If
                    Me.SendPropertyChanged("SyncApplications")
                End If
            End Set
        End Property

        Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            ' Skips raising while no handler is attached.
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            ' Avoids allocating event arguments when nothing is listening.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
