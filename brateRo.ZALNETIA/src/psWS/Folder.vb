Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace psWS
    
    ''' <summary>
    ''' Generated XmlSerializer contract; the element order and namespace must match the service
    ''' schema.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/")>  _
    Public Class Folder
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Fields with no matching element in the XML keep their defaults: 0 for Integer, Nothing
        ''' for String, and Date.MinValue for Date.
        ''' </summary>
        Private folderIdField As Integer
        
        ''' <summary>
        ''' Integer fields go on the wire even when 0, so an unset ProjId is sent as 0, not omitted.
        ''' </summary>
        Private projIdField As Integer
        
        ''' <summary>
        ''' FolderName left as Nothing produces no FolderName element, while an empty string
        ''' produces an empty element.
        ''' </summary>
        Private folderNameField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' EntityCode is passed through as text; its format is not checked here.
        ''' </summary>
        Private entityCodeField As String
        
        ''' <summary>
        ''' Any text is accepted; nothing in this class checks it against a fixed set of flag
        ''' values.
        ''' </summary>
        Private isPublicField As String
        
        Private ownerUserIdField As Integer
        
        ''' <summary>
        ''' This DeptId is a separate value from AuthenticationData.DeptId; nothing here keeps the
        ''' two in step.
        ''' </summary>
        Private deptIdField As Integer
        
        ''' <summary>
        ''' ParentName, FullFolderName and FolderName are stored independently; no code here derives
        ''' one from the others, so they can disagree.
        ''' </summary>
        Private parentNameField As String
        
        ''' <summary>
        ''' IsActive is held as text like IsPublic; an empty string and Nothing differ here, since
        ''' only Nothing drops the element.
        ''' </summary>
        Private isActiveField As String
        
        Private isVersionField As String
        
        Private fullFolderNameField As String
        
        Private ownerUserNameField As String
        
        ''' <summary>
        ''' NotesDescription is an ordinary string field with no link to descriptionField.
        ''' </summary>
        Private notesDescriptionField As String
        
        ''' <summary>
        ''' XmlSerializer writes Date as xs:dateTime, and the Kind of the value decides the zone
        ''' part: a trailing Z for Utc, a local offset for Local and none for Unspecified.
        ''' </summary>
        Private dateCreatedField As Date
        
        ''' <summary>
        ''' No other property setter updates DateUpdated; it changes only when it is assigned
        ''' directly, by a caller or the serializer.
        ''' </summary>
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' UpdateUserId and OwnerUserId are separate fields; changing one never updates the other.
        ''' </summary>
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' UserName is stored apart from OwnerUserName and is not filled from it.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' Order values fix the element sequence on the wire; renumbering or inserting properties
        ''' changes the XML the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FolderId() As Integer
            Get
                Return Me.folderIdField
            End Get
            Set
                ' Every set raises PropertyChanged, even when the value is unchanged.
                Me.folderIdField = value
                ' The event name string must match the property name exactly, or bound listeners
                ' miss the change.
                Me.RaisePropertyChanged("FolderId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places ProjId directly after FolderId; on reading, XmlSerializer can leave an
        ''' out-of-sequence element unread, so the property keeps its default.
        ''' </summary>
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
        Public Property FolderName() As String
            Get
                Return Me.folderNameField
            End Get
            Set
                ' Storing before raising lets handlers read the new FolderName from the sender.
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
        
        ''' <summary>
        ''' This element's text is wrapped in CDATA by AddCDataInspector before sending.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                ' Setting Description to Nothing removes the element from the outgoing XML rather
                ' than sending empty content.
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property EntityCode() As String
            Get
                Return Me.entityCodeField
            End Get
            Set
                Me.entityCodeField = value
                Me.RaisePropertyChanged("EntityCode")
            End Set
        End Property
        
        ''' <summary>
        ''' IsPublic, IsActive and IsVersion are strings, not Booleans, so their values go to and
        ''' from the service as text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property IsPublic() As String
            Get
                Return Me.isPublicField
            End Get
            Set
                ' A value such as "Y" and one such as "true" are stored unchanged alike, since the
                ' setter does no conversion.
                Me.isPublicField = value
                Me.RaisePropertyChanged("IsPublic")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                ' OwnerUserId is 0 until assigned, and 0 is serialized like any other id.
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DeptId() As Integer
            Get
                Return Me.deptIdField
            End Get
            Set
                Me.deptIdField = value
                Me.RaisePropertyChanged("DeptId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ParentName() As String
            Get
                Return Me.parentNameField
            End Get
            Set
                Me.parentNameField = value
                Me.RaisePropertyChanged("ParentName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property IsActive() As String
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
                Me.RaisePropertyChanged("IsActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property IsVersion() As String
            Get
                Return Me.isVersionField
            End Get
            Set
                Me.isVersionField = value
                Me.RaisePropertyChanged("IsVersion")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property FullFolderName() As String
            Get
                Return Me.fullFolderNameField
            End Get
            Set
                ' Assigning FullFolderName does not touch ParentName or FolderName, and no event
                ' is raised for them.
                Me.fullFolderNameField = value
                Me.RaisePropertyChanged("FullFolderName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property OwnerUserName() As String
            Get
                Return Me.ownerUserNameField
            End Get
            Set
                ' OwnerUserName is held apart from OwnerUserId; setting the id does not refresh
                ' the name.
                Me.ownerUserNameField = value
                Me.RaisePropertyChanged("OwnerUserName")
            End Set
        End Property
        
        ''' <summary>
        ''' Not CDATA-wrapped, because the inspector matches the exact local name "Description"
        ''' only.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property
        
        ''' <summary>
        ''' Date is a value type, so an absent element reads back as Date.MinValue, never Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                ' Date.MinValue assigned here is serialized as a real timestamp, not as an absent
                ' element.
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                ' DateUpdated raises only its own notice; DateCreated is never changed alongside
                ' it.
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property UpdateUserId() As Integer
            Get
                ' Returns 0 when the element was absent from the received XML.
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        ''' <summary>
        ''' UserName has the highest Order, 17, so any property added after it must take 18 or
        ''' later; XmlSerializer rejects the type if a serialized member lacks Order while others
        ''' have it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property UserName() As String
            Get
                ' Returns Nothing when the received XML had no UserName element.
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        ''' <summary>
        ''' Setters raise this on whatever thread assigns the property, including during
        ''' deserialization.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected access lets a derived class raise PropertyChanged for its own added properties
        ''' through this same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is Me and a new PropertyChangedEventArgs is built per call; with no
            ' subscribers RaiseEvent returns without effect.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
