' Maps one row of a workflow table for the LINQ to SQL data context: each row is one arc of a Jira
' workflow, from a start node and status through the arc to an end node and status, and belongs to
' one sync application. Every column setter follows the same order: return if the value is
' unchanged, raise PropertyChanging, store the value, then raise PropertyChanged with the property
' name. This order lets the context's change tracker record the old state before it is
' overwritten. The raw key SyncApplicationId, the SyncApplications reference and the parent's
' JiraWorkflowNodes collection are kept in step, so once the parent is loaded a row is moved
' through the reference and not through the key.
Imports brateRo.Common.Interfaces.Data
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.Data.Linq

Namespace Data
    ''' <summary>
    ''' With no Name given, the Table attribute maps the class to a table named after the class.
    ''' </summary>
    <Table()> _
    Public Class JiraWorkflowNodes
        Implements INotifyPropertyChanging, INotifyPropertyChanged, IJiraWorkflowNodes

        ''' <summary>
        ''' One instance is shared by every row and raised with an empty property name, so
        ''' PropertyChanging handlers learn only that some column is about to change, not which one.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs =
            New PropertyChangingEventArgs([String].Empty)

        Private _WorkflowNodeId As Int32

        Private _SyncApplicationId As Int32

        Private _StartNodeId As String

        Private _ArcId As String

        Private _EndNodeId As String

        Private _ArcName As String

        Private _StartNodeName As String

        Private _EndNodeName As String

        Private _StartStatusId As String

        Private _EndStatusId As String

        ''' <summary>
        ''' Holds the parent application, either loaded by the context or assigned by code; its
        ''' HasLoadedOrAssignedValue flag decides whether SyncApplicationId may still be set
        ''' directly.
        ''' </summary>
        Private _SyncApplications As EntityRef(Of SyncApplications)

        Public Sub New()
            ' Created here so the reference exists before the context or any setter touches it; it
            ' starts with no loaded or assigned value.
            _SyncApplications = New EntityRef(Of SyncApplications)()
        End Sub

        ''' <summary>
        ''' The database generates the key, so a new row keeps 0 until the context inserts it and
        ''' reads the value back.
        ''' </summary>
        <Column(Storage:="_WorkflowNodeId", DbType:="int NOT NULL", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property WorkflowNodeId() As Int32 Implements Interfaces.Data.IJiraWorkflowNodes.WorkflowNodeId
            Get
                Return Me._WorkflowNodeId
            End Get
            Set(ByVal value As Int32)
                If ((Me._WorkflowNodeId = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._WorkflowNodeId = value
                    Me.SendPropertyChanged("WorkflowNodeId")
                End If
            End Set
        End Property

        <Column(Storage:="_SyncApplicationId", DbType:="int NOT NULL")> _
        Public Property SyncApplicationId() As Int32 Implements Interfaces.Data.IJiraWorkflowNodes.SyncApplicationId
            Get
                Return Me._SyncApplicationId
            End Get
            Set(ByVal value As Int32)
                If ((Me._SyncApplicationId = value) = False) Then
                    ' Once the parent has been loaded or assigned, changing only the raw key would
                    ' point it at a different application than the entity, so the setter throws
                    ' instead; assign SyncApplications to move the row.
                    If Me._SyncApplications.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging()
                    Me._SyncApplicationId = value
                    Me.SendPropertyChanged("SyncApplicationId")
                End If
            End Set
        End Property

        <Column(Storage:="_StartNodeId", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False)> _
        Public Property StartNodeId() As String Implements Interfaces.Data.IJiraWorkflowNodes.StartNodeId
            Get
                Return Me._StartNodeId
            End Get
            Set(ByVal value As String)
                ' The shared String.Equals treats Nothing and an empty string as different, so
                ' changing Nothing to "" still raises both events and marks the column changed.
                If String.Equals(Me._StartNodeId, value) = False Then
                    Me.SendPropertyChanging()
                    Me._StartNodeId = value
                    Me.SendPropertyChanged("StartNodeId")
                End If
            End Set
        End Property

        <Column(Storage:="_ArcId", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False)> _
        Public Property ArcId() As String Implements Interfaces.Data.IJiraWorkflowNodes.ArcId
            Get
                Return Me._ArcId
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._ArcId, value) = False Then
                    Me.SendPropertyChanging()
                    Me._ArcId = value
                    Me.SendPropertyChanged("ArcId")
                End If
            End Set
        End Property

        <Column(Storage:="_EndNodeId", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False)> _
        Public Property EndNodeId() As String Implements Interfaces.Data.IJiraWorkflowNodes.EndNodeId
            Get
                Return Me._EndNodeId
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._EndNodeId, value) = False Then
                    Me.SendPropertyChanging()
                    Me._EndNodeId = value
                    Me.SendPropertyChanged("EndNodeId")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Arc names may hold up to 2500 characters, far more than the 100 allowed for the id
        ''' columns.
        ''' </summary>
        <Column(Storage:="_ArcName", DbType:="NVarChar(2500)", CanBeNull:=False)> _
        Public Property ArcName() As String Implements Interfaces.Data.IJiraWorkflowNodes.ArcName
            Get
                Return Me._ArcName
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._ArcName, value) = False Then
                    Me.SendPropertyChanging()
                    Me._ArcName = value
                    Me.SendPropertyChanged("ArcName")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Unlike the id columns, the two node names are nullable and limited to 255 characters.
        ''' </summary>
        <Column(Storage:="_StartNodeName", DbType:="nvarchar(255)")> _
        Public Property StartNodeName() As String Implements Interfaces.Data.IJiraWorkflowNodes.StartNodeName
            Get
                Return Me._StartNodeName
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._StartNodeName, value) = False Then
                    Me.SendPropertyChanging()
                    Me._StartNodeName = value
                    Me.SendPropertyChanged("StartNodeName")
                End If
            End Set
        End Property

        <Column(Storage:="_EndNodeName", DbType:="nvarchar(255)")> _
        Public Property EndNodeName() As String Implements Interfaces.Data.IJiraWorkflowNodes.EndNodeName
            Get
                Return Me._EndNodeName
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._EndNodeName, value) = False Then
                    Me.SendPropertyChanging()
                    Me._EndNodeName = value
                    Me.SendPropertyChanged("EndNodeName")
                End If
            End Set
        End Property

        <Column(Storage:="_StartStatusId", DbType:="nvarchar(100) NOT NULL", CanBeNull:=False)> _
        Public Property StartStatusId() As String Implements Interfaces.Data.IJiraWorkflowNodes.StartStatusId
            Get
                Return Me._StartStatusId
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._StartStatusId, value) = False Then
                    Me.SendPropertyChanging()
                    Me._StartStatusId = value
                    Me.SendPropertyChanged("StartStatusId")
                End If
            End Set
        End Property

        <Column(Storage:="_EndStatusId", DbType:="nvarchar(100) NOT NULL", CanBeNull:=False)> _
        Public Property EndStatusId() As String Implements Interfaces.Data.IJiraWorkflowNodes.EndStatusId
            Get
                Return Me._EndStatusId
            End Get
            Set(ByVal value As String)
                If String.Equals(Me._EndStatusId, value) = False Then
                    Me.SendPropertyChanging()
                    Me._EndStatusId = value
                    Me.SendPropertyChanged("EndStatusId")
                End If
            End Set
        End Property

        ''' <summary>
        ''' IsForeignKey makes this the child side: SyncApplicationId on this row must equal
        ''' SyncApplicationId on the parent.
        ''' </summary>
        <Association(Name:="SyncApplications_JiraWorkflowNodes", Storage:="_SyncApplications",
                     ThisKey:="SyncApplicationId", OtherKey:="SyncApplicationId", IsForeignKey:=True)> _
        Public Property SyncApplications() As SyncApplications
            Get
                Return Me._SyncApplications.Entity
            End Get
            Set(ByVal value As SyncApplications)
                Dim previousValue As SyncApplications = Me._SyncApplications.Entity
                ' The body also runs when the reference was never loaded or assigned, so even
                ' assigning Nothing to a fresh row marks the reference as assigned.
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._SyncApplications.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    ' The reference is cleared before this row is removed from the old parent's
                    ' collection, so any call back into this setter during Remove finds Nothing
                    ' already stored and has nothing left to do.
                    If (Not (previousValue) Is Nothing) Then
                        Me._SyncApplications.Entity = Nothing
                        previousValue.JiraWorkflowNodes.Remove(Me)
                    End If
                    Me._SyncApplications.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' Adding to the new parent's collection and copying its key keep both
                        ' sides and the raw column in step; for example, moving a row from
                        ' application 3 to 7 removes it from 3's list, adds it to 7's and sets
                        ' SyncApplicationId to 7.
                        value.JiraWorkflowNodes.Add(Me)
                        Me._SyncApplicationId = value.SyncApplicationId
                    Else
                        ' Nothing assigned to an Int32 stores 0, so a detached row carries key 0.
                        Me._SyncApplicationId = Nothing
                    End If
                    Me.SendPropertyChanged("SyncApplications")
                End If
            End Set
        End Property

        Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the hidden delegate field VB generates for the event; it is
            ' Nothing while no handler is attached.
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            ' With no listeners, no PropertyChangedEventArgs is allocated.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
