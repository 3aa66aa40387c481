' Maps one sync application row for LINQ to SQL and holds its six one-to-many child collections.
' Each scalar setter writes its backing field only when the value really differs. It raises
' PropertyChanging before the write and PropertyChanged after it, and those events are how a
' listening data context notices edits. Each child collection is an EntitySet whose attach and
' detach callbacks, wired in the constructor, point the child's SyncApplications back-reference at
' this object or clear it. The interface members hand out those same live sets as read-only
' sequences of the interface types.
Imports System.Data.Linq

Namespace Data
<Global.System.Data.Linq.Mapping.TableAttribute()> _
Public Class SyncApplications
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged, brateRo.Common.Interfaces.Data.ISyncApplications

    ''' <summary>
    ''' The database generates this primary key, so a new instance holds 0 here until the row is
    ''' inserted and the generated value is written back through the Storage field.
    ''' </summary>
    Private _SyncApplicationId As Integer

    Private _Name As String

    Private _Description As String

    Private _DateCreated As Date

    Private _DateUpdated As Date

    ''' <summary>
    ''' This is held as a one-character string to match the NVarChar(1) column, not as a Boolean.
    ''' Nothing in this class restricts which characters are allowed.
    ''' </summary>
    Private _IsActive As String

    Private _SyncKeys As EntitySet(Of SyncKeys)

    Private _SyncLookupMappings As EntitySet(Of SyncLookupMappings)

    Private _SyncMappings As EntitySet(Of SyncMappings)

    Private _SyncSettings As EntitySet(Of SyncSettings)

    Private _SyncKeysWithOutDates As EntitySet(Of SyncKeysWithOutDate)

    Private _JiraWorkflowNodes As EntitySet(Of JiraWorkflowNodes)

    ''' <summary>
    ''' The sets must exist before any association is touched, because child back-reference setters
    ''' call Add and Remove on them. Each set gets its own attach/detach pair so that a membership
    ''' change on this side is pushed onto the child.
    ''' </summary>
    Public Sub New()
        _SyncKeys = New EntitySet(Of SyncKeys)(AddressOf attach_SyncKeys, AddressOf detach_SyncKeys)
        _SyncLookupMappings = New EntitySet(Of SyncLookupMappings)(AddressOf attach_SyncLookupMappings, AddressOf detach_SyncLookupMappings)
        _SyncMappings = New EntitySet(Of SyncMappings)(AddressOf attach_SyncMappings, AddressOf detach_SyncMappings)
        _SyncSettings = New EntitySet(Of SyncSettings)(AddressOf attach_SyncSettings, AddressOf detach_SyncSettings)
        _SyncKeysWithOutDates = New EntitySet(Of SyncKeysWithOutDate)(AddressOf attach_SyncKeysWithOutDates, AddressOf detach_SyncKeysWithOutDates)
        _JiraWorkflowNodes = New EntitySet(Of JiraWorkflowNodes)(AddressOf attach_JiraWorkflowNodes, AddressOf detach_JiraWorkflowNodes)
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SyncApplicationId", DbType:="Int NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property SyncApplicationId() As Integer Implements brateRo.Common.Interfaces.Data.ISyncApplications.SyncApplicationId
        Get
            Return Me._SyncApplicationId
        End Get
        Set(ByVal value As Integer)
            ' Writing the same value is ignored, so no notifications fire and the tracker sees no
            ' edit. For example, setting 5 over 5 raises nothing.
            If ((Me._SyncApplicationId = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._SyncApplicationId = value
                Me.SendPropertyChanged("SyncApplicationId")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False)> _
    Public Property Name() As String Implements brateRo.Common.Interfaces.Data.ISyncApplications.Name
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive, and it treats two Nothing values as
            ' equal. So changing only letter case, such as "app" to "App", counts as a change and
            ' raises both events.
            If (String.Equals(Me._Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Unlike Name, this column allows NULL, so Nothing is a valid value here and is compared like
    ''' any other string.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="NVarChar(500)")> _
    Public Property Description() As String Implements brateRo.Common.Interfaces.Data.ISyncApplications.Description
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL")> _
    Public Property DateCreated() As Date Implements brateRo.Common.Interfaces.Data.ISyncApplications.DateCreated
        Get
            Return Me._DateCreated
        End Get
        Set(ByVal value As Date)
            ' The empty Then branch turns this into an inequality test, so only a differing Date
            ' reaches the notification calls. Date.Compare looks only at ticks, so two values with
            ' equal ticks but a different Kind count as unchanged.
            If (Date.Compare(Me._DateCreated, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._DateCreated = value
                Me.SendPropertyChanged("DateCreated")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateUpdated", DbType:="DateTime NOT NULL")> _
    Public Property DateUpdated() As Date Implements brateRo.Common.Interfaces.Data.ISyncApplications.DateUpdated
        Get
            Return Me._DateUpdated
        End Get
        Set(ByVal value As Date)
            ' This uses the same ticks-only comparison as DateCreated. Nothing here stamps the
            ' value automatically; callers must set it.
            If (Date.Compare(Me._DateUpdated, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._DateUpdated = value
                Me.SendPropertyChanged("DateUpdated")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsActive", DbType:="NVarChar(1) NOT NULL", CanBeNull:=False)> _
    Public Property IsActive() As String Implements brateRo.Common.Interfaces.Data.ISyncApplications.IsActive
        Get
            Return Me._IsActive
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._IsActive, value) = False) Then
                Me.SendPropertyChanging()
                Me._IsActive = value
                Me.SendPropertyChanged("IsActive")
            End If

        End Set
    End Property

    ''' <summary>
    ''' This association joins this row's key to each SyncKeys row's SyncApplicationId. The getter
    ''' returns the live set and not a copy, so editing it changes the association.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SyncApplications_SyncKeys", Storage:="_SyncKeys", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId")> _
    Public Property SyncKeys() As EntitySet(Of SyncKeys)
        Get
            Return Me._SyncKeys
        End Get
        Set(ByVal value As EntitySet(Of SyncKeys))
            ' Assign refills the existing set with the given items instead of replacing the field.
            ' That keeps the constructor's attach/detach callbacks in force, so each added or
            ' removed child still has its back-reference updated.
            Me._SyncKeys.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SyncApplications_SyncLookupMappings", Storage:="_SyncLookupMappings", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationID")> _
    Public Property SyncLookupMappings() As EntitySet(Of SyncLookupMappings)
        Get
            Return Me._SyncLookupMappings
        End Get
        Set(ByVal value As EntitySet(Of SyncLookupMappings))
            Me._SyncLookupMappings.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SyncApplications_SyncMappings", Storage:="_SyncMappings", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId")> _
    Public Property SyncMappings() As EntitySet(Of SyncMappings)
        Get
            Return Me._SyncMappings
        End Get
        Set(ByVal value As EntitySet(Of SyncMappings))
            Me._SyncMappings.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SyncApplications_SyncSettings", Storage:="_SyncSettings", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId")> _
    Public Property SyncSettings() As EntitySet(Of SyncSettings)
        Get
            Return Me._SyncSettings
        End Get
        Set(ByVal value As EntitySet(Of SyncSettings))
            Me._SyncSettings.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SyncApplications_SyncKeysWithOutDate", Storage:="_SyncKeysWithOutDates", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId")> _
    Public Property SyncKeysWithOutDates() As EntitySet(Of SyncKeysWithOutDate)
        Get
            Return Me._SyncKeysWithOutDates
        End Get
        Set(ByVal value As EntitySet(Of SyncKeysWithOutDate))
            Me._SyncKeysWithOutDates.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SyncApplications_JiraWorkflowNodes", Storage:="_JiraWorkflowNodes", ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId")> _
    Public Property JiraWorkflowNodes() As EntitySet(Of JiraWorkflowNodes)
        Get
            Return Me._JiraWorkflowNodes
        End Get
        Set(ByVal value As EntitySet(Of JiraWorkflowNodes))
            Me._JiraWorkflowNodes.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' This is raised before every field write so a listening data context can capture original
    ''' values first. The shared empty-name args mean listeners are not told which property is about
    ''' to change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent) _
                    IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)

        End If

    End Sub

    ''' <summary>
    ''' Unlike the changing event, this builds a new args object on each call so that it can carry
    ''' the property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent) _
                    IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))

        End If

    End Sub

    ''' <summary>
    ''' The set calls this when a child is added. It raises PropertyChanging on this parent, then
    ''' sets the child's back-reference. In SyncKeys that setter also copies this SyncApplicationId
    ''' into the child's foreign key.
    ''' </summary>
    Private Sub attach_SyncKeys(ByVal entity As SyncKeys)
        Me.SendPropertyChanging()
        entity.SyncApplications = Me
    End Sub

    ''' <summary>
    ''' The set calls this when a child is removed. Clearing the child's back-reference is what
    ''' detaches it; in SyncKeys that also resets the child's foreign key to 0.
    ''' </summary>
    Private Sub detach_SyncKeys(ByVal entity As SyncKeys)
        Me.SendPropertyChanging()
        entity.SyncApplications = Nothing
    End Sub

    ''' <summary>
    ''' This is the same attach pattern as for SyncKeys. Each pair below differs only in the child
    ''' type it handles.
    ''' </summary>
    Private Sub attach_SyncLookupMappings(ByVal entity As SyncLookupMappings)
        Me.SendPropertyChanging()
        entity.SyncApplications = Me
    End Sub

    Private Sub detach_SyncLookupMappings(ByVal entity As SyncLookupMappings)
        Me.SendPropertyChanging()
        entity.SyncApplications = Nothing
    End Sub

    Private Sub attach_SyncMappings(ByVal entity As SyncMappings)
        Me.SendPropertyChanging()
        entity.SyncApplications = Me
    End Sub

    Private Sub detach_SyncMappings(ByVal entity As SyncMappings)
        Me.SendPropertyChanging()
        entity.SyncApplications = Nothing
    End Sub

    Private Sub attach_SyncSettings(ByVal entity As SyncSettings)
        Me.SendPropertyChanging()
        entity.SyncApplications = Me
    End Sub

    Private Sub detach_SyncSettings(ByVal entity As SyncSettings)
        Me.SendPropertyChanging()
        entity.SyncApplications = Nothing
    End Sub

    ''' <summary>
    ''' This pair serves the SyncKeysWithOutDates set; its association name is singular while the
    ''' property name is plural.
    ''' </summary>
    Private Sub attach_SyncKeysWithOutDates(ByVal entity As SyncKeysWithOutDate)
        Me.SendPropertyChanging()
        entity.SyncApplications = Me
    End Sub

    Private Sub detach_SyncKeysWithOutDates(ByVal entity As SyncKeysWithOutDate)
        Me.SendPropertyChanging()
        entity.SyncApplications = Nothing
    End Sub

    Private Sub attach_JiraWorkflowNodes(ByVal entity As JiraWorkflowNodes)
        Me.SendPropertyChanging()
        entity.SyncApplications = Me
    End Sub

    Private Sub detach_JiraWorkflowNodes(ByVal entity As JiraWorkflowNodes)
        Me.SendPropertyChanging()
        entity.SyncApplications = Nothing
    End Sub

    ''' <summary>
    ''' One shared instance serves every PropertyChanging event on this type, so no allocation
    ''' happens per write. Its property name is String.Empty.
    ''' </summary>
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Each explicit interface member returns the same live EntitySet, viewed as IEnumerable of the
    ''' interface type through IEnumerable(Of T) covariance. Callers of the interface can enumerate
    ''' the items but are given no Add method.
    ''' </summary>
    Private ReadOnly Property ISyncApplications_SyncSettings() As IEnumerable(Of Interfaces.Data.ISyncSettings) Implements Interfaces.Data.ISyncApplications.SyncSettings
        Get
            Return Me.SyncSettings
        End Get
    End Property

    Private ReadOnly Property ISyncApplications_SyncMappings() As IEnumerable(Of Interfaces.Data.ISyncMappings) Implements Interfaces.Data.ISyncApplications.SyncMappings
        Get
            Return Me.SyncMappings
        End Get
    End Property

    Private ReadOnly Property ISyncApplications_SyncKeys() As IEnumerable(Of Interfaces.Data.ISyncKeys) Implements Interfaces.Data.ISyncApplications.SyncKeys
        Get
            Return Me.SyncKeys
        End Get
    End Property

    Private ReadOnly Property ISyncApplications_SyncLookupMappings() As IEnumerable(Of Interfaces.Data.ISyncLookupMappings) Implements Interfaces.Data.ISyncApplications.SyncLookupMappings
        Get
            Return Me.SyncLookupMappings
        End Get
    End Property

    Private ReadOnly Property ISyncApplications_JiraWorkflowNodes() As IEnumerable(Of Interfaces.Data.IJiraWorkflowNodes) Implements Interfaces.Data.ISyncApplications.JiraWorkflowNodes
        Get
            Return Me.JiraWorkflowNodes
        End Get
    End Property

End Class
End Namespace
