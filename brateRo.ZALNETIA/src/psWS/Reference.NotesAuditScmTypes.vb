' Carries eight record types (log entries, notes, audit entries, change lists with their files,
' grid columns with value lists, and test step results) as XML elements in one shared namespace,
' so that XmlSerializer can turn each object into an element and read it back. Each class keeps
' one private field per public property. Each setter stores the value and then calls that class's
' own RaisePropertyChanged with the property's name, which fires the INotifyPropertyChanged event
' for any bound listener. SCMChangeList nests an array of SCMChangeListFile and Grid nests an
' array of KeyValueItem, so those two produce wrapped child elements. No class checks, converts or
' relates values; strings, integers and dates pass through exactly as assigned.
Option Strict On
Option Explicit On


Namespace psWS
    
    ''' <summary>
    ''' The XmlType namespace must match on both the writing and the reading side; if the namespace
    ''' string changes, existing XML no longer binds to these properties and they stay at their
    ''' defaults. DebuggerStepThrough makes stepping into an accessor pass over it. DbLog holds a
    ''' severity code, an error source and number, a description, an application code, a creation
    ''' date, ProjId, UserId and UserName.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class DbLog
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until assigned, and XmlSerializer omits a Nothing string element instead
        ''' of writing an empty one, so an absent element and an unset property look the same.
        ''' </summary>
        Private severityCodeField As String
        
        Private errSourceField As String
        
        ''' <summary>
        ''' Integer fields start at 0 and are always written, so an ErrNumber that was never set
        ''' still appears in the XML as 0.
        ''' </summary>
        Private errNumberField As Integer
        
        Private descriptionField As String
        
        Private appCodeField As String
        
        ''' <summary>
        ''' A Date that is never assigned holds Date.MinValue and is still serialized, so a reader
        ''' cannot tell an unset date from that earliest date.
        ''' </summary>
        Private dateCreatedField As Date
        
        Private projIdField As Integer
        
        ''' <summary>
        ''' UserId and UserName are stored independently; nothing here keeps the two consistent.
        ''' </summary>
        Private userIdField As Integer
        
        Private userNameField As String
        
        ''' <summary>
        ''' Order fixes the element sequence, and SeverityCode comes first. Once any member uses
        ''' Order, XmlSerializer requires it on every serialized member, so a property added here
        ''' needs its own Order value, for example 9 to place it after UserName.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SeverityCode() As String
            Get
                Return Me.severityCodeField
            End Get
            Set
                ' The field changes before the event fires, so a handler that reads SeverityCode
                ' sees the new value. No equality check is made, so assigning the same text again
                ' still raises the event.
                Me.severityCodeField = value
                Me.RaisePropertyChanged("SeverityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ErrSource() As String
            Get
                Return Me.errSourceField
            End Get
            Set
                Me.errSourceField = value
                ' The string must match the property name exactly, because binding listeners
                ' compare it with their property names; renaming ErrSource without changing this
                ' literal leaves bound views stale.
                Me.RaisePropertyChanged("ErrSource")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ErrNumber() As Integer
            Get
                Return Me.errNumberField
            End Get
            Set
                ' An Integer setter cannot receive Nothing. Under Option Strict, a caller holding
                ' a wider or nullable value must convert it explicitly before assigning.
                Me.errNumberField = value
                Me.RaisePropertyChanged("ErrNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property AppCode() As String
            Get
                Return Me.appCodeField
            End Get
            Set
                Me.appCodeField = value
                Me.RaisePropertyChanged("AppCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers attach here. The compiler-hidden backing delegate for this event is
        ''' PropertyChangedEvent, which RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that a derived class can report changes to its own added properties through
        ''' the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate into a local first means that a handler removed on another
            ' thread between the test and the call cannot turn the invocation into a null
            ' reference.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the call is skipped, so on an
            ' unbound object a setter costs only the assignment.
            If (Not (handler) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread in subscription order. An
                ' exception thrown by a handler leaves the setter, but the field has already taken
                ' the new value.
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Notes holds FKId, EntityCode, a Description, creation and update dates, NotesId,
    ''' NotesTypeCode, Seq, UpdateUserId, UserName and an optional OriginalId, using the same
    ''' store-then-notify setters as DbLog.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class Notes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private fKIdField As Integer
        
        Private entityCodeField As String
        
        Private descriptionField As String
        
        Private dateCreatedField As Date
        
        ''' <summary>
        ''' DateCreated and DateUpdated are independent; nothing orders them or refreshes
        ''' DateUpdated when another property changes.
        ''' </summary>
        Private dateUpdatedField As Date
        
        Private notesIdField As Integer
        
        Private notesTypeCodeField As String
        
        ''' <summary>
        ''' Seq is kept as given; nothing here keeps it unique or consecutive among notes.
        ''' </summary>
        Private seqField As Integer
        
        Private updateUserIdField As Integer
        
        Private userNameField As String
        
        ''' <summary>
        ''' OriginalId is the only nullable value in these classes, so unlike the Integer ids, which
        ''' always hold at least 0, it can hold no value at all.
        ''' </summary>
        Private originalIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Each class's Order sequence is its own. In Notes, FKId is element 0 and Description is
        ''' element 2, while in Audit Description is element 6, so the XML for each type must follow
        ''' its own list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FKId() As Integer
            Get
                Return Me.fKIdField
            End Get
            Set
                Me.fKIdField = value
                Me.RaisePropertyChanged("FKId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EntityCode() As String
            Get
                Return Me.entityCodeField
            End Get
            Set
                Me.entityCodeField = value
                Me.RaisePropertyChanged("EntityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property NotesId() As Integer
            Get
                Return Me.notesIdField
            End Get
            Set
                Me.notesIdField = value
                Me.RaisePropertyChanged("NotesId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property NotesTypeCode() As String
            Get
                Return Me.notesTypeCodeField
            End Get
            Set
                Me.notesTypeCodeField = value
                Me.RaisePropertyChanged("NotesTypeCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Seq() As Integer
            Get
                Return Me.seqField
            End Get
            Set
                Me.seqField = value
                Me.RaisePropertyChanged("Seq")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable:=true writes a missing value as an OriginalId element marked xsi:nil="true"
        ''' instead of leaving the element out. Such an element reads back as Nothing, and a number
        ''' reads back as that Integer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property OriginalId() As System.Nullable(Of Integer)
            Get
                ' The result is a Nullable(Of Integer), so callers check HasValue before using
                ' Value; reading Value when there is no value throws InvalidOperationException.
                Return Me.originalIdField
            End Get
            Set
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This body repeats DbLog's because the event's backing field is private to each class,
        ''' and these classes share no base class through which one helper could reach it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Audit holds FKId, EntityCode, a Title, OldValue and NewValue, a creation date, a
    ''' Description, ProjId, UpdateUserId and UserName. Both values are strings, so a typed value
    ''' must become text before it is stored here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class Audit
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private fKIdField As Integer
        
        Private entityCodeField As String
        
        Private titleField As String
        
        ''' <summary>
        ''' OldValue and NewValue are set separately; nothing compares them or requires them to
        ''' differ, and either may be Nothing and so be left out of the XML.
        ''' </summary>
        Private oldValueField As String
        
        Private newValueField As String
        
        Private dateCreatedField As Date
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Here ProjId follows Description as element 7, so XML ordered the way DbLog orders its
        ''' fields would not line up with this class.
        ''' </summary>
        Private projIdField As Integer
        
        Private updateUserIdField As Integer
        
        Private userNameField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FKId() As Integer
            Get
                Return Me.fKIdField
            End Get
            Set
                Me.fKIdField = value
                Me.RaisePropertyChanged("FKId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EntityCode() As String
            Get
                Return Me.entityCodeField
            End Get
            Set
                Me.entityCodeField = value
                Me.RaisePropertyChanged("EntityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property OldValue() As String
            Get
                Return Me.oldValueField
            End Get
            Set
                Me.oldValueField = value
                Me.RaisePropertyChanged("OldValue")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property NewValue() As String
            Get
                Return Me.newValueField
            End Get
            Set
                Me.newValueField = value
                Me.RaisePropertyChanged("NewValue")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Because the local copy is tested, a concurrent unsubscribe either still sees the old
            ' handler list or sees Nothing; it never changes the list partway through the call.
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' SCMChangeListFile holds its own ChangeListFileId, the ChangeListId it carries, a comment, an
    ''' author, a revision, a file path and creation and update dates. Nothing links ChangeListId to
    ''' the SCMChangeList whose array holds the object, so the two ids can differ unless callers
    ''' keep them aligned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class SCMChangeListFile
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private changeListFileIdField As Integer
        
        Private changeListIdField As Integer
        
        Private commentField As String
        
        Private authorField As String
        
        ''' <summary>
        ''' Revision is a string, so revision identifiers are kept as text and never parsed or
        ''' compared numerically in this class.
        ''' </summary>
        Private revisionField As String
        
        ''' <summary>
        ''' FilePath is stored as given, with no normalization of separators or case.
        ''' </summary>
        Private filePathField As String
        
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        Private updateUserIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ChangeListFileId() As Integer
            Get
                Return Me.changeListFileIdField
            End Get
            Set
                Me.changeListFileIdField = value
                Me.RaisePropertyChanged("ChangeListFileId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ChangeListId() As Integer
            Get
                Return Me.changeListIdField
            End Get
            Set
                Me.changeListIdField = value
                Me.RaisePropertyChanged("ChangeListId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
                Me.RaisePropertyChanged("Comment")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Author() As String
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
                Me.RaisePropertyChanged("Author")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Revision() As String
            Get
                Return Me.revisionField
            End Get
            Set
                Me.revisionField = value
                Me.RaisePropertyChanged("Revision")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property FilePath() As String
            Get
                Return Me.filePathField
            End Get
            Set
                ' Assigning FilePath on an item that sits inside an SCMChangeList array raises
                ' this item's event only; the containing list is not notified.
                Me.filePathField = value
                Me.RaisePropertyChanged("FilePath")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers receive the object that changed as the sender, so one handler attached to
            ' many file items can tell which item changed.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' SCMChangeList holds ChangeListId, ProjId, a Description, creation and update dates,
    ''' UpdateUserId and, last in element order, its array of SCMChangeListFile items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class SCMChangeList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private changeListIdField As Integer
        
        Private projIdField As Integer
        
        Private descriptionField As String
        
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' Holds the array reference exactly as given; the class neither creates nor copies it, so
        ''' it is Nothing until assigned and code that loops over it must check for that.
        ''' </summary>
        Private sCMChangeListFilesField() As SCMChangeListFile
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ChangeListId() As Integer
            Get
                Return Me.changeListIdField
            End Get
            Set
                Me.changeListIdField = value
                Me.RaisePropertyChanged("ChangeListId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes one SCMChangeListFiles wrapper with an SCMChangeListFile child per item,
        ''' in array order. A Nothing array leaves the wrapper out and reads back as Nothing, while
        ''' an empty array writes an empty wrapper and reads back as an array of zero items.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6)>  _
        Public Property SCMChangeListFiles() As SCMChangeListFile()
            Get
                Return Me.sCMChangeListFilesField
            End Get
            Set
                ' The event fires only when the whole array is replaced. Changing an element in
                ' place, or a property of a contained file item, raises nothing on the
                ' SCMChangeList.
                Me.sCMChangeListFilesField = value
                Me.RaisePropertyChanged("SCMChangeListFiles")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The event argument carries only the property name, not the old or new value, so a
            ' handler that needs the previous array must have kept it itself.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' KeyValueItem is a pair of strings and is the item type of Grid.ListOfValues. Nothing
    ''' enforces unique keys, so one list can hold the same Key more than once.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class KeyValueItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private keyField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                ' Either string may be Nothing, and a Nothing Key is simply left out of the item's
                ' XML.
                Me.keyField = value
                Me.RaisePropertyChanged("Key")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Visual Basic is not case-sensitive, so inside this setter the name value refers
                ' to the setter's parameter, not to the Value property.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' KeyValueItem, like every class here, raises its own event; a Grid holding the item
            ' is not told when Key or Value changes.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Grid describes one column: ColName, ColCaption, a DataType string, the IsColLocked and
    ''' IsRequired strings, an optional ListOfValues array and a DefaultValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class Grid
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private colNameField As String
        
        Private colCaptionField As String
        
        ''' <summary>
        ''' DataType is free text; no member converts DefaultValue or the list values according to
        ''' it.
        ''' </summary>
        Private dataTypeField As String
        
        ''' <summary>
        ''' IsColLocked and IsRequired are strings rather than Booleans, so whatever text arrives is
        ''' kept as is, and any caller that needs true or false must parse it itself.
        ''' </summary>
        Private isColLockedField As String
        
        Private isRequiredField As String
        
        Private listOfValuesField() As KeyValueItem
        
        ''' <summary>
        ''' DefaultValue is not checked against ListOfValues or DataType, so any string is accepted,
        ''' including one that matches no Key.
        ''' </summary>
        Private defaultValueField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ColName() As String
            Get
                Return Me.colNameField
            End Get
            Set
                Me.colNameField = value
                Me.RaisePropertyChanged("ColName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ColCaption() As String
            Get
                Return Me.colCaptionField
            End Get
            Set
                Me.colCaptionField = value
                Me.RaisePropertyChanged("ColCaption")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DataType() As String
            Get
                Return Me.dataTypeField
            End Get
            Set
                Me.dataTypeField = value
                Me.RaisePropertyChanged("DataType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property IsColLocked() As String
            Get
                Return Me.isColLockedField
            End Get
            Set
                Me.isColLockedField = value
                Me.RaisePropertyChanged("IsColLocked")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property IsRequired() As String
            Get
                Return Me.isRequiredField
            End Get
            Set
                Me.isRequiredField = value
                Me.RaisePropertyChanged("IsRequired")
            End Set
        End Property
        
        ''' <summary>
        ''' This serializes as a ListOfValues wrapper containing KeyValueItem elements, each with
        ''' Key then Value children. Array order is kept, so the order of the choices survives a
        ''' round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property ListOfValues() As KeyValueItem()
            Get
                Return Me.listOfValuesField
            End Get
            Set
                ' The array reference is stored without copying, so the caller and this Grid share
                ' one array, and later changes to its elements raise no event here.
                Me.listOfValuesField = value
                Me.RaisePropertyChanged("ListOfValues")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DefaultValue() As String
            Get
                Return Me.defaultValueField
            End Get
            Set
                Me.defaultValueField = value
                Me.RaisePropertyChanged("DefaultValue")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A handler that assigns a property of this same Grid causes a nested
            ' RaisePropertyChanged call, so handlers that write back must avoid setting the
            ' property they are handling.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' TestRunResult holds TestRunResultId, TestRunItemId, a Seq number, an IsStoppedOnFail flag
    ''' held as a string, a StatusCode, the Step text, ExpectedResult and ActualResult, TestStepId
    ''' and ProjId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class TestRunResult
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private testRunResultIdField As Integer
        
        Private testRunItemIdField As Integer
        
        ''' <summary>
        ''' Seq is stored as given; nothing keeps it unique or consecutive among results that share
        ''' a TestRunItemId.
        ''' </summary>
        Private seqField As Integer
        
        Private isStoppedOnFailField As String
        
        ''' <summary>
        ''' StatusCode is free text, and nothing here derives it from ExpectedResult and
        ''' ActualResult or checks it against them.
        ''' </summary>
        Private statusCodeField As String
        
        Private stepField As String
        
        Private expectedResultField As String
        
        Private actualResultField As String
        
        Private testStepIdField As Integer
        
        Private projIdField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TestRunResultId() As Integer
            Get
                Return Me.testRunResultIdField
            End Get
            Set
                Me.testRunResultIdField = value
                Me.RaisePropertyChanged("TestRunResultId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TestRunItemId() As Integer
            Get
                Return Me.testRunItemIdField
            End Get
            Set
                Me.testRunItemIdField = value
                Me.RaisePropertyChanged("TestRunItemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Seq() As Integer
            Get
                Return Me.seqField
            End Get
            Set
                Me.seqField = value
                Me.RaisePropertyChanged("Seq")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property IsStoppedOnFail() As String
            Get
                Return Me.isStoppedOnFailField
            End Get
            Set
                Me.isStoppedOnFailField = value
                Me.RaisePropertyChanged("IsStoppedOnFail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Step is a Visual Basic keyword, so the property name needs brackets. The brackets are
        ''' not part of the name, so the XML element is plain Step.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property [Step]() As String
            Get
                Return Me.stepField
            End Get
            Set
                Me.stepField = value
                ' The literal is "Step" without brackets, which is the name that binding listeners
                ' look up.
                Me.RaisePropertyChanged("Step")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ExpectedResult() As String
            Get
                Return Me.expectedResultField
            End Get
            Set
                Me.expectedResultField = value
                Me.RaisePropertyChanged("ExpectedResult")
            End Set
        End Property
        
        ''' <summary>
        ''' ActualResult is independent of ExpectedResult; no comparison happens in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ActualResult() As String
            Get
                Return Me.actualResultField
            End Get
            Set
                Me.actualResultField = value
                Me.RaisePropertyChanged("ActualResult")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property TestStepId() As Integer
            Get
                Return Me.testStepIdField
            End Get
            Set
                Me.testStepIdField = value
                Me.RaisePropertyChanged("TestStepId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The local copy holds the handler list as it stood at this line, so a handler added
            ' during the call only runs on the next property change.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
