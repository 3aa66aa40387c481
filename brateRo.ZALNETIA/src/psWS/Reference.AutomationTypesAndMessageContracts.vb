' Defines the data exchanged with a remote web service: three record classes describing automated
' test runs, test items and schedules, and request and response message pairs for adding and
' fetching attachments and for loading folders by criteria. The record classes keep each value in
' a private field, and every property setter stores the value and then raises PropertyChanged with
' the property's name, so bound views or other listeners learn of each assignment. XmlSerializer
' writes the records as XML elements in the sequence fixed by their Order values. Each message
' class wraps its body members in one element named by WrapperName. Nothing here validates or
' relates values: callers fill the objects, a service client sends them, and responses are read
' back from the public fields.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    ''' <summary>
    ''' Record of one automation run: ids linking it to a test item and a host, a status text, test
    ''' counts, timing, audit fields, and child and parent paths. The debugger steps over its
    ''' members. The XmlType namespace is the same one the message contracts below use; the
    ''' serializer matches elements by namespace, so it has to agree with what the service sends.
    ''' Serializable also allows runtime binary serialization of its fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/"),  _
     System.SerializableAttribute()>  _
    Public Class AutomationRun
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields start at their type defaults: Integer fields at 0, String fields at
        ''' Nothing and Date fields at Date.MinValue. So an unset id reads as 0 and an unset time as
        ''' the first of January of year 1.
        ''' </summary>
        Private automationRunIdField As Integer
        
        Private automationTestItemIdField As Integer
        
        Private automationHostIdField As Integer
        
        Private statusField As String
        
        Private fullTestNameField As String
        
        Private nbrTestsField As Integer
        
        Private nbrPassedField As Integer
        
        Private nbrFailedField As Integer
        
        Private durationInSecsField As Integer
        
        Private automationHostNameField As String
        
        Private hostNameField As String
        
        Private fileIdField As Integer
        
        Private startTimeField As Date
        
        Private endTimeField As Date
        
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        Private childFullPathField As String
        
        Private parentFullPathField As String
        
        Private automationTypeField As String
        
        ''' <summary>
        ''' Order values fix the sequence in which XmlSerializer writes and expects child elements;
        ''' here they run 0 through 20 with no gaps. Once any member has an Order, XmlSerializer
        ''' requires one on every serialized member, so a new property needs the next free number
        ''' too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AutomationRunId() As Integer
            Get
                Return Me.automationRunIdField
            End Get
            Set (value As Integer)
                Me.automationRunIdField = value
                ' The event fires after the field is written, on every assignment, even when the
                ' new value equals the old one, so listeners can see repeated notifications. The
                ' string must match the property name: a rename that misses this literal leaves
                ' listeners watching a name that never changes again.
                Me.RaisePropertyChanged("AutomationRunId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AutomationTestItemId() As Integer
            Get
                Return Me.automationTestItemIdField
            End Get
            Set (value As Integer)
                Me.automationTestItemIdField = value
                Me.RaisePropertyChanged("AutomationTestItemId")
            End Set
        End Property
        
        ''' <summary>
        ''' The host id and the two host name strings below are stored separately; neither name is
        ''' derived from this id.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property AutomationHostId() As Integer
            Get
                Return Me.automationHostIdField
            End Get
            Set (value As Integer)
                Me.automationHostIdField = value
                Me.RaisePropertyChanged("AutomationHostId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Status() As String
            Get
                ' Status is free text with no list of allowed values enforced here, so code that
                ' compares it depends on the exact strings the service returns.
                Return Me.statusField
            End Get
            Set (value As String)
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property FullTestName() As String
            Get
                Return Me.fullTestNameField
            End Get
            Set (value As String)
                Me.fullTestNameField = value
                Me.RaisePropertyChanged("FullTestName")
            End Set
        End Property
        
        ''' <summary>
        ''' The three counts are independent, and nothing checks that passed plus failed stays
        ''' within the total. A run with 10 tests, 7 passed and 2 failed is stored as is, and the
        ''' remaining 1 has no field of its own here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property NbrTests() As Integer
            Get
                Return Me.nbrTestsField
            End Get
            Set (value As Integer)
                Me.nbrTestsField = value
                Me.RaisePropertyChanged("NbrTests")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property NbrPassed() As Integer
            Get
                Return Me.nbrPassedField
            End Get
            Set (value As Integer)
                Me.nbrPassedField = value
                Me.RaisePropertyChanged("NbrPassed")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property NbrFailed() As Integer
            Get
                Return Me.nbrFailedField
            End Get
            Set (value As Integer)
                Me.nbrFailedField = value
                Me.RaisePropertyChanged("NbrFailed")
            End Set
        End Property
        
        ''' <summary>
        ''' Duration is stored, not computed from StartTime and EndTime. A run from 10:00:00 to
        ''' 10:01:30 carries 90 here only if someone assigns 90, so the stored duration and the two
        ''' times can disagree.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DurationInSecs() As Integer
            Get
                Return Me.durationInSecsField
            End Get
            Set (value As Integer)
                Me.durationInSecsField = value
                Me.RaisePropertyChanged("DurationInSecs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property AutomationHostName() As String
            Get
                Return Me.automationHostNameField
            End Get
            Set (value As String)
                Me.automationHostNameField = value
                Me.RaisePropertyChanged("AutomationHostName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property HostName() As String
            Get
                Return Me.hostNameField
            End Get
            Set (value As String)
                Me.hostNameField = value
                Me.RaisePropertyChanged("HostName")
            End Set
        End Property
        
        ''' <summary>
        ''' FileId is a plain Integer link; 0 is what an unset value reads as, and it is still
        ''' written to the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property FileId() As Integer
            Get
                Return Me.fileIdField
            End Get
            Set (value As Integer)
                Me.fileIdField = value
                Me.RaisePropertyChanged("FileId")
            End Set
        End Property
        
        ''' <summary>
        ''' Date is a value type, so it is always serialized, even when unset. An unassigned
        ''' StartTime goes out as Date.MinValue, while a String property left at Nothing is left out
        ''' of the XML by XmlSerializer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property StartTime() As Date
            Get
                Return Me.startTimeField
            End Get
            Set (value As Date)
                Me.startTimeField = value
                Me.RaisePropertyChanged("StartTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property EndTime() As Date
            Get
                Return Me.endTimeField
            End Get
            Set (value As Date)
                Me.endTimeField = value
                Me.RaisePropertyChanged("EndTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property CreateUserId() As Integer
            Get
                Return Me.createUserIdField
            End Get
            Set (value As Integer)
                Me.createUserIdField = value
                Me.RaisePropertyChanged("CreateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set (value As Integer)
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        ''' <summary>
        ''' The audit dates and user ids are ordinary settable values. Nothing in this class stamps
        ''' them when other properties change, so DateUpdated moves only when some caller assigns
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set (value As Date)
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set (value As Date)
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property ChildFullPath() As String
            Get
                ' Both path properties are plain strings with no separator or format check. They
                ' are not derived from the test item or from each other.
                Return Me.childFullPathField
            End Get
            Set (value As String)
                Me.childFullPathField = value
                Me.RaisePropertyChanged("ChildFullPath")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property ParentFullPath() As String
            Get
                Return Me.parentFullPathField
            End Get
            Set (value As String)
                Me.parentFullPathField = value
                Me.RaisePropertyChanged("ParentFullPath")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property AutomationType() As String
            Get
                Return Me.automationTypeField
            End Get
            Set (value As String)
                Me.automationTypeField = value
                Me.RaisePropertyChanged("AutomationType")
            End Set
        End Property
        
        ''' <summary>
        ''' The INotifyPropertyChanged event; every setter above raises it through
        ''' RaisePropertyChanged, passing the changed property's name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so derived classes can raise notifications for their own properties with the
        ''' same sender and argument shape.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null check is needed.
            ' Handlers run synchronously on the thread that called the setter. A handler's
            ' exception therefore surfaces from that setter after the field has already been
            ' updated.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Record of one automated test item: its host, name, type, path, parent link, description,
    ''' project and audit fields. It follows the run record's pattern: a private field per value, a
    ''' setter that stores and then notifies, and Order values 0 through 15 fixing the element
    ''' sequence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/"),  _
     System.SerializableAttribute()>  _
    Public Class AutomationTestItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private automationTestItemIdField As Integer
        
        Private automationHostIdField As Integer
        
        Private automationHostNameField As String
        
        Private hostNameField As String
        
        Private testNameField As String
        
        Private testTypeField As String
        
        Private fullPathField As String
        
        ''' <summary>
        ''' The parent link is an Integer plus a separate ParentFilePath string. Nothing here
        ''' ensures both point at the same parent, and an unset parent reads as 0.
        ''' </summary>
        Private automationTestParentIdField As Integer
        
        Private parentFilePathField As String
        
        Private descriptionField As String
        
        Private automationTypeField As String
        
        Private projIdField As Integer
        
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' AutomationTestItemId also appears on AutomationRun and AutomationSchedule. In this code
        ''' that matching Integer is the only link between the records; no object references join
        ''' them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AutomationTestItemId() As Integer
            Get
                Return Me.automationTestItemIdField
            End Get
            Set (value As Integer)
                Me.automationTestItemIdField = value
                Me.RaisePropertyChanged("AutomationTestItemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AutomationHostId() As Integer
            Get
                Return Me.automationHostIdField
            End Get
            Set (value As Integer)
                Me.automationHostIdField = value
                Me.RaisePropertyChanged("AutomationHostId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property AutomationHostName() As String
            Get
                Return Me.automationHostNameField
            End Get
            Set (value As String)
                Me.automationHostNameField = value
                Me.RaisePropertyChanged("AutomationHostName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property HostName() As String
            Get
                Return Me.hostNameField
            End Get
            Set (value As String)
                Me.hostNameField = value
                Me.RaisePropertyChanged("HostName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property TestName() As String
            Get
                Return Me.testNameField
            End Get
            Set (value As String)
                Me.testNameField = value
                Me.RaisePropertyChanged("TestName")
            End Set
        End Property
        
        ''' <summary>
        ''' TestType and AutomationType are separate free-text values with no allowed set checked
        ''' here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TestType() As String
            Get
                Return Me.testTypeField
            End Get
            Set (value As String)
                Me.testTypeField = value
                Me.RaisePropertyChanged("TestType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property FullPath() As String
            Get
                Return Me.fullPathField
            End Get
            Set (value As String)
                Me.fullPathField = value
                Me.RaisePropertyChanged("FullPath")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property AutomationTestParentId() As Integer
            Get
                Return Me.automationTestParentIdField
            End Get
            Set (value As Integer)
                Me.automationTestParentIdField = value
                Me.RaisePropertyChanged("AutomationTestParentId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ParentFilePath() As String
            Get
                Return Me.parentFilePathField
            End Get
            Set (value As String)
                Me.parentFilePathField = value
                Me.RaisePropertyChanged("ParentFilePath")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set (value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property AutomationType() As String
            Get
                Return Me.automationTypeField
            End Get
            Set (value As String)
                Me.automationTypeField = value
                Me.RaisePropertyChanged("AutomationType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set (value As Integer)
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property CreateUserId() As Integer
            Get
                Return Me.createUserIdField
            End Get
            Set (value As Integer)
                Me.createUserIdField = value
                Me.RaisePropertyChanged("CreateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set (value As Integer)
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set (value As Date)
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set (value As Date)
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        ''' <summary>
        ''' PropertyChanged carries only the property name, so a listener that needs the new value
        ''' reads it back through the property.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Record of a schedule for running one test item: begin and end dates, a DaysRun value, a
    ''' TimeRun text, a status, a RunASAP flag, and the test's name, type, automation type and suite
    ''' path. Order values 0 through 16 fix the XML element sequence. Every setter notifies
    ''' listeners the same way as in the other records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/"),  _
     System.SerializableAttribute()>  _
    Public Class AutomationSchedule
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private automationScheduleIdField As Integer
        
        Private automationTestItemIdField As Integer
        
        ''' <summary>
        ''' The begin and end dates are not checked against each other, so an end earlier than the
        ''' begin is stored unchanged.
        ''' </summary>
        Private dateBeginField As Date
        
        Private dateEndField As Date
        
        ''' <summary>
        ''' DaysRun is a 16-bit Short, holding values from -32768 to 32767, and XmlSerializer writes
        ''' it as xs:short. An Integer outside that range overflows when it is implicitly converted
        ''' on assignment.
        ''' </summary>
        Private daysRunField As Short
        
        ''' <summary>
        ''' TimeRun is kept as text rather than a Date or TimeSpan. Any string is accepted, and its
        ''' format is whatever the service and its callers agree on.
        ''' </summary>
        Private timeRunField As String
        
        Private statusField As String
        
        Private projIdField As Integer
        
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' RunASAP defaults to False; left unset, it is still serialized as a Boolean element with
        ''' the value false.
        ''' </summary>
        Private runASAPField As Boolean
        
        Private testNameField As String
        
        Private testTypeField As String
        
        Private automationTypeField As String
        
        Private suitePathField As String
        
        ''' <summary>
        ''' The schedule's own id comes first in element order, followed by the id of the test item
        ''' it schedules.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AutomationScheduleId() As Integer
            Get
                Return Me.automationScheduleIdField
            End Get
            Set (value As Integer)
                Me.automationScheduleIdField = value
                Me.RaisePropertyChanged("AutomationScheduleId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AutomationTestItemId() As Integer
            Get
                Return Me.automationTestItemIdField
            End Get
            Set (value As Integer)
                Me.automationTestItemIdField = value
                Me.RaisePropertyChanged("AutomationTestItemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DateBegin() As Date
            Get
                Return Me.dateBeginField
            End Get
            Set (value As Date)
                Me.dateBeginField = value
                Me.RaisePropertyChanged("DateBegin")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DateEnd() As Date
            Get
                Return Me.dateEndField
            End Get
            Set (value As Date)
                Me.dateEndField = value
                Me.RaisePropertyChanged("DateEnd")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DaysRun() As Short
            Get
                Return Me.daysRunField
            End Get
            Set (value As Short)
                Me.daysRunField = value
                Me.RaisePropertyChanged("DaysRun")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TimeRun() As String
            Get
                Return Me.timeRunField
            End Get
            Set (value As String)
                Me.timeRunField = value
                Me.RaisePropertyChanged("TimeRun")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set (value As String)
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set (value As Integer)
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property CreateUserId() As Integer
            Get
                Return Me.createUserIdField
            End Get
            Set (value As Integer)
                Me.createUserIdField = value
                Me.RaisePropertyChanged("CreateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set (value As Integer)
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set (value As Date)
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set (value As Date)
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property RunASAP() As Boolean
            Get
                Return Me.runASAPField
            End Get
            Set (value As Boolean)
                Me.runASAPField = value
                Me.RaisePropertyChanged("RunASAP")
            End Set
        End Property
        
        ''' <summary>
        ''' TestName, TestType and AutomationType repeat values that AutomationTestItem also holds.
        ''' Here they are separate copies; nothing in this class reads them from the item.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property TestName() As String
            Get
                Return Me.testNameField
            End Get
            Set (value As String)
                Me.testNameField = value
                Me.RaisePropertyChanged("TestName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property TestType() As String
            Get
                Return Me.testTypeField
            End Get
            Set (value As String)
                Me.testTypeField = value
                Me.RaisePropertyChanged("TestType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property AutomationType() As String
            Get
                Return Me.automationTypeField
            End Get
            Set (value As String)
                Me.automationTypeField = value
                Me.RaisePropertyChanged("AutomationType")
            End Set
        End Property
        
        ''' <summary>
        ''' SuitePath is a plain string with no format check and is the last element in the
        ''' schedule's sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property SuitePath() As String
            Get
                Return Me.suitePathField
            End Get
            Set (value As String)
                Me.suitePathField = value
                Me.RaisePropertyChanged("SuitePath")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for Attachments_Add. Because IsWrapped is True, the four body members are
    ''' written inside one Attachments_Add element, in the order 0 to 3 set on each member.
    ''' EditorBrowsable Advanced hides the type from default IntelliSense lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Attachments_Add", WrapperNamespace:="http://www.pragmaticsw.com/", IsWrapped:=true)>  _
    Public Class Attachments_AddRequest
        
        ''' <summary>
        ''' AuthenticationData is the first body member of every request in this file. It is
        ''' serialized as a nested element under the wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=0)>  _
        Public AuthenticationData As AuthenticationData
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=1)>  _
        Public Attachment As Attachment
        
        ''' <summary>
        ''' The base64Binary data type makes XmlSerializer encode the bytes as base64 text, which
        ''' makes the payload about a third larger: a 3,000-byte file becomes 4,000 characters.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public File() As Byte
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=3)>  _
        Public SaveOriginal As Boolean
        
        ''' <summary>
        ''' Parameterless constructor, so a serializer or a caller can create an empty instance. The
        ''' fields start at Nothing, Nothing, Nothing and False until assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns each argument to the field of the same name. The Me qualifier is required
        ''' because the parameters shadow the fields; without it, each line would assign a parameter
        ''' to itself.
        ''' </summary>
        Public Sub New(ByVal AuthenticationData As AuthenticationData, ByVal Attachment As Attachment, ByVal File() As Byte, ByVal SaveOriginal As Boolean)
            MyBase.New
            Me.AuthenticationData = AuthenticationData
            Me.Attachment = Attachment
            ' The array reference is stored, not copied. Changes the caller makes to that same
            ' array before the message is sent show up in the outgoing bytes.
            Me.File = File
            Me.SaveOriginal = SaveOriginal
        End Sub
    End Class
    
    ''' <summary>
    ''' Response wrapper for Attachments_Add, holding one Integer result read from the
    ''' Attachments_AddResponse element. The number's meaning comes from the service, not from this
    ''' class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Attachments_AddResponse", WrapperNamespace:="http://www.pragmaticsw.com/", IsWrapped:=true)>  _
    Public Class Attachments_AddResponse
        
        ''' <summary>
        ''' An Integer cannot be Nothing, so a response without this element leaves the field at 0.
        ''' A caller cannot tell that case apart from a returned 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=0)>  _
        Public Attachments_AddResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Attachments_AddResult As Integer)
            MyBase.New
            Me.Attachments_AddResult = Attachments_AddResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for Attachments_GetAttachment: the credentials, then the attachment id, wrapped in
    ''' an Attachments_GetAttachment element. An AttachmentId left at 0 is still sent as 0, because
    ''' Integer members have no absent state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Attachments_GetAttachment", WrapperNamespace:="http://www.pragmaticsw.com/", IsWrapped:=true)>  _
    Public Class Attachments_GetAttachmentRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=0)>  _
        Public AuthenticationData As AuthenticationData
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=1)>  _
        Public AttachmentId As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal AuthenticationData As AuthenticationData, ByVal AttachmentId As Integer)
            MyBase.New
            Me.AuthenticationData = AuthenticationData
            Me.AttachmentId = AttachmentId
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for Attachments_GetAttachment, carrying the attachment content as one byte array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Attachments_GetAttachmentResponse", WrapperNamespace:="http://www.pragmaticsw.com/", IsWrapped:=true)>  _
    Public Class Attachments_GetAttachmentResponse
        
        ''' <summary>
        ''' XmlSerializer decodes the base64 text back into bytes, so a 4,000-character element
        ''' yields 3,000 bytes. The whole attachment is held in memory as one array. If the element
        ''' is missing, the field stays Nothing, so check it before reading its length.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Attachments_GetAttachmentResult() As Byte
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the given array as the result without copying it, matching how the request
        ''' constructors store their arguments.
        ''' </summary>
        Public Sub New(ByVal Attachments_GetAttachmentResult() As Byte)
            MyBase.New
            Me.Attachments_GetAttachmentResult = Attachments_GetAttachmentResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for Folders_LoadByCriteria: the credentials, a condition string, a sorting string
    ''' and optional paging values, all wrapped in a Folders_LoadByCriteria element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Folders_LoadByCriteria", WrapperNamespace:="http://www.pragmaticsw.com/", IsWrapped:=true)>  _
    Public Class Folders_LoadByCriteriaRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=0)>  _
        Public AuthenticationData As AuthenticationData
        
        ''' <summary>
        ''' Condition and Sorting are passed on as raw strings, with no parsing or checking here.
        ''' The syntax they accept is decided by the service.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=1)>  _
        Public Condition As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=2)>  _
        Public Sorting As String
        
        ''' <summary>
        ''' PageSize and PageNumber are Nullable Integers marked IsNullable True, so Nothing is sent
        ''' as an element marked xsi:nil instead of being left out. This lets the receiver tell "not
        ''' given" from 0. PageSize 50 with PageNumber 3 sends both numbers; two Nothing values send
        ''' two nil elements.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PageSize As System.Nullable(Of Integer)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public PageNumber As System.Nullable(Of Integer)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the arguments in the same order as the body members. Nothing for either paging
        ''' argument passes straight through as an empty Nullable.
        ''' </summary>
        Public Sub New(ByVal AuthenticationData As AuthenticationData, ByVal Condition As String, ByVal Sorting As String, ByVal PageSize As System.Nullable(Of Integer), ByVal PageNumber As System.Nullable(Of Integer))
            MyBase.New
            Me.AuthenticationData = AuthenticationData
            Me.Condition = Condition
            Me.Sorting = Sorting
            Me.PageSize = PageSize
            Me.PageNumber = PageNumber
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for Folders_LoadByCriteria, holding the matched folders as an array of Folder
    ''' records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Folders_LoadByCriteriaResponse", WrapperNamespace:="http://www.pragmaticsw.com/", IsWrapped:=true)>  _
    Public Class Folders_LoadByCriteriaResponse
        
        ''' <summary>
        ''' The array is rebuilt from the repeated child elements in the response. Depending on what
        ''' the service returns for no matches, callers can get an empty array or Nothing, so handle
        ''' both before iterating.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.pragmaticsw.com/", Order:=0)>  _
        Public Folders_LoadByCriteriaResult() As Folder
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given Folder array reference as the result, without copying its elements.
        ''' </summary>
        Public Sub New(ByVal Folders_LoadByCriteriaResult() As Folder)
            MyBase.New
            Me.Folders_LoadByCriteriaResult = Folders_LoadByCriteriaResult
        End Sub
    End Class
End Namespace
