' Maps one row that pairs an internal primary-key value with an external one under a sync
' application, with an optional parent key id and an integer child type. Scalar setters follow the
' parent class's sequence: compare, raise PropertyChanging, write, raise PropertyChanged. The
' SyncApplicationId foreign key and the SyncApplications reference are kept in step. The reference
' setter updates both the key and the parent's SyncKeys set, and the key setter refuses a change
' once the reference has been loaded or assigned.
Imports System.Data.Linq

Namespace Data
<Global.System.Data.Linq.Mapping.TableAttribute()> _
Public Class SyncKeys
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged, brateRo.Common.Interfaces.Data.ISyncKeys

    Private _SyncKeyId As Integer

    ''' <summary>
    ''' This is the backing field of InternalPKValue; the field and property names differ. The
    ''' mapping reads and writes the field directly through Storage, so loading a row does not run
    ''' the setter or raise events.
    ''' </summary>
    Private _PragmaticPKValue As String

    Private _ExternalPKValue As String

    Private _SyncApplicationId As Integer

    Private _DateCreated As Date

    Private _DateUpdated As Date

    ''' <summary>
    ''' Nothing means this key has no parent. The nullable type matches the NULL-able Int column.
    ''' </summary>
    Private _ParentKeyId As System.Nullable(Of Integer)

    Private _ChildType As Integer

    Private _SyncApplications As EntityRef(Of SyncApplications)

    Public Sub New()
        ' CType of Nothing yields the default EntityRef, which has neither loaded nor been
        ' assigned an entity. Both the foreign-key guard and the reference setter's
        ' first-assignment test depend on that starting state.
        _SyncApplications = CType(Nothing, EntityRef(Of SyncApplications))
    End Sub

    ''' <summary>
    ''' UpdateCheck.Never leaves this key out of the optimistic-concurrency comparison when updates
    ''' are submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SyncKeyId", DbType:="Int NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property SyncKeyId() As Integer Implements brateRo.Common.Interfaces.Data.ISyncKeys.SyncKeyId
        Get
            Return Me._SyncKeyId
        End Get
        Set(ByVal value As Integer)
            If ((Me._SyncKeyId = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._SyncKeyId = value
                Me.SendPropertyChanged("SyncKeyId")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PragmaticPKValue", DbType:="NVarChar(2500) NOT NULL", CanBeNull:=False)> _
    Public Property InternalPKValue() As String Implements brateRo.Common.Interfaces.Data.ISyncKeys.InternalPKValue
        Get
            Return Me._PragmaticPKValue
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PragmaticPKValue, value) = False) Then
                Me.SendPropertyChanging()
                Me._PragmaticPKValue = value
                Me.SendPropertyChanged("InternalPKValue")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExternalPKValue", DbType:="NVarChar(2500) NOT NULL", CanBeNull:=False)> _
    Public Property ExternalPKValue() As String Implements brateRo.Common.Interfaces.Data.ISyncKeys.ExternalPKValue
        Get
            Return Me._ExternalPKValue
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ExternalPKValue, value) = False) Then
                Me.SendPropertyChanging()
                Me._ExternalPKValue = value
                Me.SendPropertyChanged("ExternalPKValue")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SyncApplicationId", DbType:="Int NOT NULL")> _
    Public Property SyncApplicationId() As Integer Implements brateRo.Common.Interfaces.Data.ISyncKeys.SyncApplicationId
        Get
            Return Me._SyncApplicationId
        End Get
        Set(ByVal value As Integer)
            ' The equality check runs before the guard, so rewriting the current id is allowed
            ' even when the reference is set.
            If ((Me._SyncApplicationId = value) _
                        = False) Then
                ' Once the reference holds a loaded or assigned entity, changing only the raw id
                ' would contradict that entity. So the change is refused with
                ' ForeignKeyReferenceAlreadyHasValueException, and callers must set
                ' SyncApplications instead.
                If Me._SyncApplications.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._SyncApplicationId = value
                Me.SendPropertyChanged("SyncApplicationId")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL")> _
    Public Property DateCreated() As Date Implements brateRo.Common.Interfaces.Data.ISyncKeys.DateCreated
        Get
            Return Me._DateCreated
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._DateCreated, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._DateCreated = value
                Me.SendPropertyChanged("DateCreated")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateUpdated", DbType:="DateTime NOT NULL")> _
    Public Property DateUpdated() As Date Implements brateRo.Common.Interfaces.Data.ISyncKeys.DateUpdated
        Get
            Return Me._DateUpdated
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._DateUpdated, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._DateUpdated = value
                Me.SendPropertyChanged("DateUpdated")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ParentKeyId", DbType:="Int")> _
    Public Property ParentKeyId() As System.Nullable(Of Integer) Implements brateRo.Common.Interfaces.Data.ISyncKeys.ParentKeyId
        Get
            Return Me._ParentKeyId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable Equals treats two Nothing values as equal, and Nothing against 3 as
            ' different. So both clearing and setting a parent id raise notifications.
            If (Me._ParentKeyId.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ParentKeyId = value
                Me.SendPropertyChanged("ParentKeyId")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ChildType", DbType:="Int")> _
    Public Property ChildType() As Integer Implements brateRo.Common.Interfaces.Data.ISyncKeys.ChildType
        Get
            Return Me._ChildType
        End Get
        Set(ByVal value As Integer)
            If ((Me._ChildType = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ChildType = value
                Me.SendPropertyChanged("ChildType")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SyncApplications_SyncKeys", Storage:="_SyncApplications", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId", IsForeignKey:=True)> _
    Public Property SyncApplications() As SyncApplications
        Get
            Return Me._SyncApplications.Entity
        End Get
        Set(ByVal value As SyncApplications)
            Dim previousValue As SyncApplications = Me._SyncApplications.Entity
            ' The second test forces the body to run on the first assignment even when the value
            ' equals the current entity. For example, Nothing over a never-set reference still
            ' runs, which marks the reference as assigned and sets the key to 0.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._SyncApplications.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue) _
                            IsNot Nothing) Then
                    ' The reference is cleared before Remove because the old parent's detach
                    ' callback sets this property back to Nothing. The re-entered setter then
                    ' finds Nothing equal to Nothing on an assigned reference and returns at once
                    ' instead of recursing.
                    Me._SyncApplications.Entity = Nothing
                    previousValue.SyncKeys.Remove(Me)
                End If
                ' This is assigned before Add for the same reason. The parent's attach callback
                ' sets this property to the same parent, and the re-entered setter now sees no
                ' change.
                Me._SyncApplications.Entity = value
                If ((value) _
                            Is Nothing) Then
                    ' With no parent the foreign key falls back to 0. For example, moving a key
                    ' from the parent with id 7 to Nothing leaves SyncApplicationId at 0.
                    Me._SyncApplicationId = 0
                Else
                    value.SyncKeys.Add(Me)
                    ' This copies the parent's id as it is at this moment. A parent not yet
                    ' inserted still has its ungenerated id of 0.
                    Me._SyncApplicationId = value.SyncApplicationId
                End If
                Me.SendPropertyChanged("SyncApplications")
            End If

        End Set
    End Property

    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' These notification helpers match the parent class: PropertyChanging carries the shared
    ''' empty-name args, and PropertyChanged names the property.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent) _
                    IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)

        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent) _
                    IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))

        End If

    End Sub

    ''' <summary>
    ''' This single shared instance serves every PropertyChanging event raised by this type.
    ''' </summary>
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

End Class
End Namespace
