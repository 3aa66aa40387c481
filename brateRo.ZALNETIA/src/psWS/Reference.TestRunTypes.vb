' Declares three data classes, TestRunItem, TestRun and TestSetItem, whose public properties
' define the XML that XmlSerializer reads and writes for them under one XML type namespace. Each
' class keeps its data in private backing fields and exposes it through read-write properties, and
' the XmlElement Order values fix the sequence of elements in the XML. Every setter first writes
' its field and then calls the class's own RaisePropertyChanged with the property name, which
' raises the INotifyPropertyChanged event so bound views or other listeners can refresh. The
' classes share no state, and no property validates, converts or derives its value from another
' property.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Partial Public Class TestRunItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' TestRunItem holds one record whose fields are named for a test run entry: keys to a test
        ''' set, project, test run and test, then status, timing and display names. Its 21
        ''' properties map one-to-one to the 21 fields declared here, and their Order values 0
        ''' through 20 follow the declaration order.
        ''' </summary>
        Private testRunItemIdField As Integer
        
        ''' <summary>
        ''' TestSetId, ProjId and TestRunId are plain Integer keys. Nothing in this class checks
        ''' that they point at a real record. An unset key reads as 0, and 0 is also what remains
        ''' when the XML omits the element.
        ''' </summary>
        Private testSetIdField As Integer
        
        Private projIdField As Integer
        
        Private testRunIdField As Integer
        
        Private testIdField As Integer
        
        ''' <summary>
        ''' String fields start as Nothing, so reading Title before it is set or read from XML
        ''' returns Nothing, not an empty string. Code that calls string methods on it needs a
        ''' Nothing check first.
        ''' </summary>
        Private titleField As String
        
        Private versionField As Integer
        
        ''' <summary>
        ''' Seq is stored exactly as given. The class does not keep it unique or gap-free across
        ''' items, so any ordering by Seq is left to the caller.
        ''' </summary>
        Private seqField As Integer
        
        ''' <summary>
        ''' StatusCode is free text as far as this class is concerned. No set of allowed codes is
        ''' enforced, so comparisons against particular codes must be made where the value is used.
        ''' </summary>
        Private statusCodeField As String
        
        ''' <summary>
        ''' Date is a non-nullable value type, so an unset or missing DateStarted or DateFinished
        ''' holds DateTime.MinValue rather than Nothing. A caller that needs to tell "not yet
        ''' finished" apart from a real time must test for that value.
        ''' </summary>
        Private dateStartedField As Date
        
        Private dateFinishedField As Date
        
        ''' <summary>
        ''' RunTime and RunTimeFormated are stored independently. Setting RunTime does not refresh
        ''' RunTimeFormated, so code that changes one must also set the other to keep them in step.
        ''' AvgRunTime and AvgRunTimeFormated below work the same way.
        ''' </summary>
        Private runTimeField As Integer
        
        Private runTimeFormatedField As String
        
        ''' <summary>
        ''' IsStoppedOnFail is kept as a String, not a Boolean, and is passed through without
        ''' parsing. Any test of its meaning has to compare the exact text held here.
        ''' </summary>
        Private isStoppedOnFailField As String
        
        ''' <summary>
        ''' RunByUserName, ReleaseName, ConfigurationName and TestSetName carry display text next to
        ''' the numeric keys. The class does not look them up from the keys or check them against
        ''' the keys.
        ''' </summary>
        Private runByUserNameField As String
        
        Private releaseNameField As String
        
        Private configurationNameField As String
        
        Private testSetNameField As String
        
        Private avgRunTimeField As Integer
        
        Private avgRunTimeFormatedField As String
        
        ''' <summary>
        ''' TestName is last, at Order 20. A new property added after it needs Order 21. Every new
        ''' property must carry an Order, because XmlSerializer rejects a type that mixes ordered
        ''' and unordered elements.
        ''' </summary>
        Private testNameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TestRunItemId() As Integer
            Get
                ' Getters return the backing field directly, with no lazy loading or side effect,
                ' so reading a property never raises PropertyChanged.
                Return Me.testRunItemIdField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads
                ' TestRunItemId back sees the new value. Swapping these two lines would hand
                ' listeners the old value.
                Me.testRunItemIdField = value
                ' The event fires on every assignment, even when the new value equals the old one.
                ' Listeners can therefore receive repeated notifications, including one per
                ' element while XmlSerializer fills the object through these setters.
                Me.RaisePropertyChanged("TestRunItemId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TestSetId() As Integer
            Get
                Return Me.testSetIdField
            End Get
            Set
                Me.testSetIdField = value
                ' The string literal must match the property name exactly, because listeners such
                ' as data bindings match on PropertyName. Renaming TestSetId without also changing
                ' this literal silently stops updates for that property.
                Me.RaisePropertyChanged("TestSetId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property TestRunId() As Integer
            Get
                Return Me.testRunIdField
            End Get
            Set
                ' TestRunId here and TestRunId on TestRun are separate fields on separate objects.
                ' Setting one does not update the other, and no event crosses from one class to
                ' the other.
                Me.testRunIdField = value
                Me.RaisePropertyChanged("TestRunId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property TestId() As Integer
            Get
                Return Me.testIdField
            End Get
            Set
                Me.testIdField = value
                Me.RaisePropertyChanged("TestId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                ' A Nothing value is stored as is. The setter does no trimming or defaulting, and
                ' the next line reports the change either way.
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("Version")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Seq() As Integer
            Get
                Return Me.seqField
            End Get
            Set
                ' Any Integer is accepted, including 0 and negative values. Ordering or
                ' renumbering items by Seq is done outside this class.
                Me.seqField = value
                Me.RaisePropertyChanged("Seq")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                ' The code is stored as given, with no case folding. A listener comparing
                ' StatusCode text sees exactly what the caller assigned.
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DateStarted() As Date
            Get
                Return Me.dateStartedField
            End Get
            Set
                ' No ordering between DateStarted and DateFinished is enforced. Either can be set
                ' first and to any value, so a duration computed from them is only as sound as the
                ' data supplied.
                Me.dateStartedField = value
                Me.RaisePropertyChanged("DateStarted")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property DateFinished() As Date
            Get
                Return Me.dateFinishedField
            End Get
            Set
                Me.dateFinishedField = value
                Me.RaisePropertyChanged("DateFinished")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property RunTime() As Integer
            Get
                Return Me.runTimeField
            End Get
            Set
                ' Assigning RunTime raises only a "RunTime" notification. A view bound to
                ' RunTimeFormated is not told to refresh, because that property has its own field
                ' and is changed only through its own setter.
                Me.runTimeField = value
                Me.RaisePropertyChanged("RunTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property RunTimeFormated() As String
            Get
                Return Me.runTimeFormatedField
            End Get
            Set
                Me.runTimeFormatedField = value
                Me.RaisePropertyChanged("RunTimeFormated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property IsStoppedOnFail() As String
            Get
                Return Me.isStoppedOnFailField
            End Get
            Set
                ' Whatever text is assigned, including Nothing, is stored and announced unchanged.
                ' No conversion to or from Boolean takes place here.
                Me.isStoppedOnFailField = value
                Me.RaisePropertyChanged("IsStoppedOnFail")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property RunByUserName() As String
            Get
                Return Me.runByUserNameField
            End Get
            Set
                Me.runByUserNameField = value
                Me.RaisePropertyChanged("RunByUserName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property ReleaseName() As String
            Get
                Return Me.releaseNameField
            End Get
            Set
                Me.releaseNameField = value
                Me.RaisePropertyChanged("ReleaseName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ConfigurationName() As String
            Get
                Return Me.configurationNameField
            End Get
            Set
                Me.configurationNameField = value
                Me.RaisePropertyChanged("ConfigurationName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property TestSetName() As String
            Get
                Return Me.testSetNameField
            End Get
            Set
                Me.testSetNameField = value
                Me.RaisePropertyChanged("TestSetName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property AvgRunTime() As Integer
            Get
                Return Me.avgRunTimeField
            End Get
            Set
                ' AvgRunTime is stored as supplied. The class does not compute it from RunTime or
                ' from any set of runs.
                Me.avgRunTimeField = value
                Me.RaisePropertyChanged("AvgRunTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property AvgRunTimeFormated() As String
            Get
                Return Me.avgRunTimeFormatedField
            End Get
            Set
                Me.avgRunTimeFormatedField = value
                Me.RaisePropertyChanged("AvgRunTimeFormated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property TestName() As String
            Get
                Return Me.testNameField
            End Get
            Set
                ' This is the last setter in the class. A property added after it should follow
                ' the same two steps, field first and then RaisePropertyChanged with its exact
                ' name, to keep the notification rule uniform.
                Me.testNameField = value
                Me.RaisePropertyChanged("TestName")
            End Set
        End Property
        
        ''' <summary>
        ''' Implements INotifyPropertyChanged.PropertyChanged. Each setter raises it through
        ''' RaisePropertyChanged, with that property's name carried in
        ''' PropertyChangedEventArgs.PropertyName.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' All 21 setters of this class go through this method. It is Protected so a subclass can
        ''' raise the event for its own members, and it does not check that the given name matches
        ''' an existing property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so the setters work on an
            ' object that nobody listens to. Handlers run synchronously on the setting thread, in
            ' subscription order, before the setter returns. An exception from a handler
            ' propagates out of the setter after the field already holds the new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Partial Public Class TestRun
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' TestRun holds a run summary. It has keys for the run, test set, configuration, release,
        ''' project and user, the run's status and timing, and the tallies NbrTests, NbrPassed,
        ''' NbrFailed, NbrBlocked and NbrAwaitingRun. It has 24 properties with Order 0 through 23.
        ''' Unlike the other two classes, it declares a constructor and gives TestId and HostId a
        ''' DefaultValue of 0.
        ''' </summary>
        Private testRunIdField As Integer
        
        Private testSetIdField As Integer
        
        Private testSetNameField As String
        
        ''' <summary>
        ''' TestConfigId and ConfigurationName are separate fields, and so are ReleaseId and
        ''' ReleaseName. Updating a key does not update its name, so both must be set together to
        ''' stay consistent.
        ''' </summary>
        Private testConfigIdField As Integer
        
        Private configurationNameField As String
        
        Private releaseIdField As Integer
        
        Private projIdField As Integer
        
        ''' <summary>
        ''' RunByUserId and RunByUserName are likewise independent. A listener sees two separate
        ''' notifications when a caller sets both.
        ''' </summary>
        Private runByUserIdField As Integer
        
        Private runByUserNameField As String
        
        ''' <summary>
        ''' IsSequential is a String flag passed through without parsing, in the same manner as the
        ''' String flags in the other two classes.
        ''' </summary>
        Private isSequentialField As String
        
        Private statusCodeField As String
        
        ''' <summary>
        ''' ExecutionType is free text. No list of accepted values is checked.
        ''' </summary>
        Private executionTypeField As String
        
        Private dateStartedField As Date
        
        Private dateFinishedField As Date
        
        ''' <summary>
        ''' The five tallies are independent Integers, and nothing here keeps NbrPassed + NbrFailed
        ''' + NbrBlocked + NbrAwaitingRun equal to NbrTests. For example, NbrTests 10 with tallies
        ''' 6, 2, 1 and 1 sums correctly. Setting NbrPassed to 7 then gives a sum of 11 unless the
        ''' caller lowers another tally.
        ''' </summary>
        Private nbrTestsField As Integer
        
        Private nbrPassedField As Integer
        
        Private nbrFailedField As Integer
        
        Private nbrBlockedField As Integer
        
        Private nbrAwaitingRunField As Integer
        
        ''' <summary>
        ''' RunTime is unrelated to DateStarted and DateFinished in this class. Neither one is
        ''' computed from the other.
        ''' </summary>
        Private runTimeField As Integer
        
        Private runTimeFormatedField As String
        
        Private releaseNameField As String
        
        ''' <summary>
        ''' This field starts at 0 to match the DefaultValue(0) on TestId. XmlSerializer does not
        ''' write a member whose value equals its DefaultValue, so TestId 0 produces no element.
        ''' When such XML is read back, the field keeps this initial 0.
        ''' </summary>
        Private testIdField As Integer = 0
        
        ''' <summary>
        ''' HostId follows the same pairing as TestId. HostId 0 is left out on write and restored by
        ''' this initializer on read. HostId 5, for example, is written as an element and read back
        ''' as 5.
        ''' </summary>
        Private hostIdField As Integer = 0
        
        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create instances while
        ''' reading XML. It only calls the Object constructor, and in Visual Basic the field
        ''' initializers for testIdField and hostIdField run right after that call.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TestRunId() As Integer
            Get
                Return Me.testRunIdField
            End Get
            Set
                ' As in TestRunItem, the field is written before notification. TestRunId here has
                ' no link to any TestRunItem instance that carries the same number.
                Me.testRunIdField = value
                ' The notification uses the literal "TestRunId", which is the same text
                ' TestRunItem uses. A handler attached to objects of both classes must check the
                ' sender's type as well as the name to tell them apart.
                Me.RaisePropertyChanged("TestRunId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TestSetId() As Integer
            Get
                Return Me.testSetIdField
            End Get
            Set
                Me.testSetIdField = value
                Me.RaisePropertyChanged("TestSetId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TestSetName() As String
            Get
                Return Me.testSetNameField
            End Get
            Set
                ' TestSetName is stored without reference to TestSetId, so the two can disagree if
                ' only one is changed.
                Me.testSetNameField = value
                Me.RaisePropertyChanged("TestSetName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property TestConfigId() As Integer
            Get
                Return Me.testConfigIdField
            End Get
            Set
                Me.testConfigIdField = value
                Me.RaisePropertyChanged("TestConfigId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ConfigurationName() As String
            Get
                Return Me.configurationNameField
            End Get
            Set
                Me.configurationNameField = value
                Me.RaisePropertyChanged("ConfigurationName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ReleaseId() As Integer
            Get
                Return Me.releaseIdField
            End Get
            Set
                Me.releaseIdField = value
                Me.RaisePropertyChanged("ReleaseId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                ' ProjId accepts any Integer, and 0 is what a missing element leaves.
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property RunByUserId() As Integer
            Get
                Return Me.runByUserIdField
            End Get
            Set
                Me.runByUserIdField = value
                Me.RaisePropertyChanged("RunByUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property RunByUserName() As String
            Get
                Return Me.runByUserNameField
            End Get
            Set
                Me.runByUserNameField = value
                Me.RaisePropertyChanged("RunByUserName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property IsSequential() As String
            Get
                Return Me.isSequentialField
            End Get
            Set
                ' The flag text is stored verbatim. No normalization to a fixed set of values
                ' happens before the event.
                Me.isSequentialField = value
                Me.RaisePropertyChanged("IsSequential")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ExecutionType() As String
            Get
                Return Me.executionTypeField
            End Get
            Set
                Me.executionTypeField = value
                Me.RaisePropertyChanged("ExecutionType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property DateStarted() As Date
            Get
                Return Me.dateStartedField
            End Get
            Set
                ' DateStarted is not compared with DateFinished, and neither is checked against
                ' the current time.
                Me.dateStartedField = value
                Me.RaisePropertyChanged("DateStarted")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property DateFinished() As Date
            Get
                Return Me.dateFinishedField
            End Get
            Set
                Me.dateFinishedField = value
                Me.RaisePropertyChanged("DateFinished")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property NbrTests() As Integer
            Get
                Return Me.nbrTestsField
            End Get
            Set
                ' Changing NbrTests does not adjust any of the four tallies, and they do not
                ' adjust it.
                Me.nbrTestsField = value
                Me.RaisePropertyChanged("NbrTests")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property NbrPassed() As Integer
            Get
                Return Me.nbrPassedField
            End Get
            Set
                ' Setting NbrPassed raises only "NbrPassed". A view that shows a total computed
                ' from the tallies must listen for all five names to stay current.
                Me.nbrPassedField = value
                Me.RaisePropertyChanged("NbrPassed")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property NbrFailed() As Integer
            Get
                Return Me.nbrFailedField
            End Get
            Set
                Me.nbrFailedField = value
                Me.RaisePropertyChanged("NbrFailed")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property NbrBlocked() As Integer
            Get
                Return Me.nbrBlockedField
            End Get
            Set
                Me.nbrBlockedField = value
                Me.RaisePropertyChanged("NbrBlocked")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property NbrAwaitingRun() As Integer
            Get
                Return Me.nbrAwaitingRunField
            End Get
            Set
                ' NbrAwaitingRun is not decreased automatically when NbrPassed or NbrFailed rises.
                ' The caller updates each tally explicitly.
                Me.nbrAwaitingRunField = value
                Me.RaisePropertyChanged("NbrAwaitingRun")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property RunTime() As Integer
            Get
                Return Me.runTimeField
            End Get
            Set
                ' RunTime and RunTimeFormated are separate here too, so a caller that changes
                ' RunTime must set the formatted text as well.
                Me.runTimeField = value
                Me.RaisePropertyChanged("RunTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property RunTimeFormated() As String
            Get
                Return Me.runTimeFormatedField
            End Get
            Set
                Me.runTimeFormatedField = value
                Me.RaisePropertyChanged("RunTimeFormated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property ReleaseName() As String
            Get
                Return Me.releaseNameField
            End Get
            Set
                ' ReleaseName is at Order 21, between RunTimeFormated and TestId. A new element
                ' placed among these needs the existing Order values shifted, or a unique value,
                ' to keep the sequence valid.
                Me.releaseNameField = value
                Me.RaisePropertyChanged("ReleaseName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22), _
         System.ComponentModel.DefaultValueAttribute(0)>  _
        Public Property TestId() As Integer
            Get
                ' The getter returns 0 until a value is set, because of the field initializer
                ' rather than any default-handling logic here.
                Return Me.testIdField
            End Get
            Set
                ' Setting TestId back to 0 still raises PropertyChanged. The next serialization
                ' then omits the element, because 0 is the declared default.
                Me.testIdField = value
                Me.RaisePropertyChanged("TestId")
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute(0), _
         System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property HostId() As Integer
            Get
                Return Me.hostIdField
            End Get
            Set
                ' HostId behaves like TestId on write: a value of 0 is never emitted. A reader
                ' that expects the element to always be present must treat its absence as 0.
                Me.hostIdField = value
                Me.RaisePropertyChanged("HostId")
            End Set
        End Property
        
        ''' <summary>
        ''' Each of the three classes declares its own event and raiser and shares no code with the
        ''' others. A change to notification behaviour has to be made in all three.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' All 24 setters of TestRun call this method with their own property name. Like its
        ''' counterparts, it does not check that the name exists.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is created on each call, so a handler can keep the
            ' argument it receives without a later notification reusing it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Partial Public Class TestSetItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' TestSetItem combines an entry of a test set with data about the test it points to. It
        ''' has membership fields such as TestSetItemId, TestSetId, Seq and IsActive. It has the
        ''' test's own fields such as Title, TestIsActive, Priority and Description. It also has
        ''' run, escalation and attachment counters. Its 55 properties use Order 0 through 54, in
        ''' the same order as the fields below.
        ''' </summary>
        Private testSetItemIdField As Integer
        
        Private testSetIdField As Integer
        
        Private testIdField As Integer
        
        Private seqField As Integer
        
        ''' <summary>
        ''' IsActive and TestIsActive are two separate String flags. The class does not derive
        ''' either one from the other, so each must be read on its own.
        ''' </summary>
        Private isActiveField As String
        
        Private isStoppedOnFailField As String
        
        ''' <summary>
        ''' DateCreated/DateUpdated and TestDateCreated/TestDateUpdated are two independent pairs of
        ''' timestamps. Each one holds DateTime.MinValue until it is set or read from XML.
        ''' </summary>
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' CreateUserId and UpdateUserId are Integer keys, while UserName, OwnerName,
        ''' AssignedToName and LastRunByName are separate strings. No lookup in this class links a
        ''' key to a name.
        ''' </summary>
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' FolderName and FolderId are stored separately. Changing one leaves the other as it was.
        ''' </summary>
        Private folderNameField As String
        
        Private assignedToNameField As String
        
        Private userNameField As String
        
        Private ownerNameField As String
        
        Private lastRunByNameField As String
        
        Private versionField As Integer
        
        Private projIdField As Integer
        
        Private folderIdField As Integer
        
        Private titleField As String
        
        Private testIsActiveField As String
        
        Private statusCodeField As String
        
        Private executionTypeField As String
        
        Private testTypeField As String
        
        ''' <summary>
        ''' Priority is a String, not a number. Sorting by it is alphabetical unless the caller maps
        ''' the text to a rank.
        ''' </summary>
        Private priorityField As String
        
        Private descriptionField As String
        
        Private testDateCreatedField As Date
        
        Private testDateUpdatedField As Date
        
        Private testCreateUserIdField As Integer
        
        Private testUpdateUserIdField As Integer
        
        Private assigneeUserIdField As Integer
        
        Private ownerUserIdField As Integer
        
        Private originalIdField As Integer
        
        ''' <summary>
        ''' OriginalId, ImportId and ScriptSourceId are plain Integers with no checks. A missing
        ''' element leaves 0.
        ''' </summary>
        Private importIdField As Integer
        
        Private scriptSourceIdField As Integer
        
        ''' <summary>
        ''' NbrFailStatus, NbrPassStatus and NbrTimesRun are independent counters. No relation
        ''' between them, such as a sum, is enforced.
        ''' </summary>
        Private nbrFailStatusField As Integer
        
        Private nbrPassStatusField As Integer
        
        Private avgRunTimeField As Integer
        
        Private avgRunTimeFormatedField As String
        
        Private nbrTimesRunField As Integer
        
        Private lastRunByUserIdField As Integer
        
        ''' <summary>
        ''' LastRunTestSet is an Integer, while LastRunTestSetTitle next to it holds text. The two
        ''' are set separately and can drift apart.
        ''' </summary>
        Private lastRunTestSetField As Integer
        
        Private lastRunTestSetTitleField As String
        
        ''' <summary>
        ''' LastRunDate stays at DateTime.MinValue when the XML omits it. Callers that show "last
        ''' run" should test for that value rather than display it.
        ''' </summary>
        Private lastRunDateField As Date
        
        Private lastRunStatusField As String
        
        Private nbrStepsField As Integer
        
        Private notesDescriptionField As String
        
        ''' <summary>
        ''' NbrEscalations, DateLastEscalated, LastEscalationRuleId and LastEscalationRule are
        ''' separate fields with no rule keeping them consistent. For example, NbrEscalations can be
        ''' 0 while LastEscalationRule holds text.
        ''' </summary>
        Private nbrEscalationsField As Integer
        
        Private dateLastEscalatedField As Date
        
        Private lastEscalationRuleIdField As Integer
        
        Private lastEscalationRuleField As String
        
        ''' <summary>
        ''' NbrFilesNotSecured and NbrFiles are independent counters. Nothing here keeps the first
        ''' at or below the second.
        ''' </summary>
        Private nbrFilesNotSecuredField As Integer
        
        Private nbrFilesField As Integer
        
        Private nbrNotesField As Integer
        
        Private nbrEventsField As Integer
        
        ''' <summary>
        ''' ScriptName is last, at Order 54, so a property added after it needs Order 55.
        ''' </summary>
        Private scriptNameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TestSetItemId() As Integer
            Get
                Return Me.testSetItemIdField
            End Get
            Set
                ' The key is stored without any uniqueness check. Two items can carry the same
                ' TestSetItemId.
                Me.testSetItemIdField = value
                ' Like every setter in this file, this one reports the change after the store. A
                ' handler reading TestSetItemId gets the new number.
                Me.RaisePropertyChanged("TestSetItemId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TestSetId() As Integer
            Get
                Return Me.testSetIdField
            End Get
            Set
                Me.testSetIdField = value
                Me.RaisePropertyChanged("TestSetId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TestId() As Integer
            Get
                Return Me.testIdField
            End Get
            Set
                Me.testIdField = value
                Me.RaisePropertyChanged("TestId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Seq() As Integer
            Get
                Return Me.seqField
            End Get
            Set
                ' Seq is stored without reordering the other items of the set. Changing one item's
                ' Seq can leave two items with equal values.
                Me.seqField = value
                Me.RaisePropertyChanged("Seq")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property IsActive() As String
            Get
                Return Me.isActiveField
            End Get
            Set
                ' The flag is stored as text. Any check of whether the entry counts as active has
                ' to compare this string where it is used.
                Me.isActiveField = value
                Me.RaisePropertyChanged("IsActive")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property IsStoppedOnFail() As String
            Get
                Return Me.isStoppedOnFailField
            End Get
            Set
                Me.isStoppedOnFailField = value
                Me.RaisePropertyChanged("IsStoppedOnFail")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                ' DateCreated accepts any Date. The class does not stamp it with the current time
                ' or keep it earlier than DateUpdated.
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property CreateUserId() As Integer
            Get
                Return Me.createUserIdField
            End Get
            Set
                Me.createUserIdField = value
                Me.RaisePropertyChanged("CreateUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property FolderName() As String
            Get
                Return Me.folderNameField
            End Get
            Set
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                ' UserName is stored independently of CreateUserId and UpdateUserId. The class
                ' does not say which user it belongs to.
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property OwnerName() As String
            Get
                Return Me.ownerNameField
            End Get
            Set
                Me.ownerNameField = value
                Me.RaisePropertyChanged("OwnerName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property LastRunByName() As String
            Get
                Return Me.lastRunByNameField
            End Get
            Set
                Me.lastRunByNameField = value
                Me.RaisePropertyChanged("LastRunByName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("Version")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property FolderId() As Integer
            Get
                Return Me.folderIdField
            End Get
            Set
                Me.folderIdField = value
                Me.RaisePropertyChanged("FolderId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                ' Title here belongs to the referenced test. Changing it on this object does not
                ' touch the test itself, since the class holds only copies of values.
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property TestIsActive() As String
            Get
                Return Me.testIsActiveField
            End Get
            Set
                ' TestIsActive changes independently of IsActive. Each setter raises only its own
                ' name.
                Me.testIsActiveField = value
                Me.RaisePropertyChanged("TestIsActive")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property ExecutionType() As String
            Get
                Return Me.executionTypeField
            End Get
            Set
                Me.executionTypeField = value
                Me.RaisePropertyChanged("ExecutionType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property TestType() As String
            Get
                Return Me.testTypeField
            End Get
            Set
                Me.testTypeField = value
                Me.RaisePropertyChanged("TestType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property Priority() As String
            Get
                Return Me.priorityField
            End Get
            Set
                Me.priorityField = value
                Me.RaisePropertyChanged("Priority")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                ' Description is stored whole, with no length limit or trimming applied here.
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property TestDateCreated() As Date
            Get
                Return Me.testDateCreatedField
            End Get
            Set
                Me.testDateCreatedField = value
                Me.RaisePropertyChanged("TestDateCreated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property TestDateUpdated() As Date
            Get
                Return Me.testDateUpdatedField
            End Get
            Set
                Me.testDateUpdatedField = value
                Me.RaisePropertyChanged("TestDateUpdated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property TestCreateUserId() As Integer
            Get
                Return Me.testCreateUserIdField
            End Get
            Set
                Me.testCreateUserIdField = value
                Me.RaisePropertyChanged("TestCreateUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property TestUpdateUserId() As Integer
            Get
                Return Me.testUpdateUserIdField
            End Get
            Set
                Me.testUpdateUserIdField = value
                Me.RaisePropertyChanged("TestUpdateUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property OriginalId() As Integer
            Get
                Return Me.originalIdField
            End Get
            Set
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
        Public Property ImportId() As Integer
            Get
                Return Me.importIdField
            End Get
            Set
                Me.importIdField = value
                Me.RaisePropertyChanged("ImportId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property ScriptSourceId() As Integer
            Get
                Return Me.scriptSourceIdField
            End Get
            Set
                Me.scriptSourceIdField = value
                Me.RaisePropertyChanged("ScriptSourceId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property NbrFailStatus() As Integer
            Get
                Return Me.nbrFailStatusField
            End Get
            Set
                ' Changing NbrFailStatus does not alter NbrTimesRun or LastRunStatus.
                Me.nbrFailStatusField = value
                Me.RaisePropertyChanged("NbrFailStatus")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property NbrPassStatus() As Integer
            Get
                Return Me.nbrPassStatusField
            End Get
            Set
                Me.nbrPassStatusField = value
                Me.RaisePropertyChanged("NbrPassStatus")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
        Public Property AvgRunTime() As Integer
            Get
                Return Me.avgRunTimeField
            End Get
            Set
                Me.avgRunTimeField = value
                Me.RaisePropertyChanged("AvgRunTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>  _
        Public Property AvgRunTimeFormated() As String
            Get
                Return Me.avgRunTimeFormatedField
            End Get
            Set
                Me.avgRunTimeFormatedField = value
                Me.RaisePropertyChanged("AvgRunTimeFormated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>  _
        Public Property NbrTimesRun() As Integer
            Get
                Return Me.nbrTimesRunField
            End Get
            Set
                ' NbrTimesRun is not incremented by any code in this class. Its value comes only
                ' from explicit assignment or from the XML.
                Me.nbrTimesRunField = value
                Me.RaisePropertyChanged("NbrTimesRun")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>  _
        Public Property LastRunByUserId() As Integer
            Get
                Return Me.lastRunByUserIdField
            End Get
            Set
                Me.lastRunByUserIdField = value
                Me.RaisePropertyChanged("LastRunByUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>  _
        Public Property LastRunTestSet() As Integer
            Get
                Return Me.lastRunTestSetField
            End Get
            Set
                Me.lastRunTestSetField = value
                Me.RaisePropertyChanged("LastRunTestSet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=41)>  _
        Public Property LastRunTestSetTitle() As String
            Get
                Return Me.lastRunTestSetTitleField
            End Get
            Set
                Me.lastRunTestSetTitleField = value
                Me.RaisePropertyChanged("LastRunTestSetTitle")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=42)>  _
        Public Property LastRunDate() As Date
            Get
                Return Me.lastRunDateField
            End Get
            Set
                ' LastRunDate is not compared with DateCreated or with any other timestamp in the
                ' class.
                Me.lastRunDateField = value
                Me.RaisePropertyChanged("LastRunDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=43)>  _
        Public Property LastRunStatus() As String
            Get
                Return Me.lastRunStatusField
            End Get
            Set
                Me.lastRunStatusField = value
                Me.RaisePropertyChanged("LastRunStatus")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=44)>  _
        Public Property NbrSteps() As Integer
            Get
                Return Me.nbrStepsField
            End Get
            Set
                Me.nbrStepsField = value
                Me.RaisePropertyChanged("NbrSteps")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=45)>  _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set
                ' NotesDescription is separate from Description and from NbrNotes. Setting it does
                ' not change the note count.
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=46)>  _
        Public Property NbrEscalations() As Integer
            Get
                Return Me.nbrEscalationsField
            End Get
            Set
                ' NbrEscalations is not tied to DateLastEscalated. Raising the count leaves the
                ' date as it was.
                Me.nbrEscalationsField = value
                Me.RaisePropertyChanged("NbrEscalations")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=47)>  _
        Public Property DateLastEscalated() As Date
            Get
                Return Me.dateLastEscalatedField
            End Get
            Set
                Me.dateLastEscalatedField = value
                Me.RaisePropertyChanged("DateLastEscalated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=48)>  _
        Public Property LastEscalationRuleId() As Integer
            Get
                Return Me.lastEscalationRuleIdField
            End Get
            Set
                Me.lastEscalationRuleIdField = value
                Me.RaisePropertyChanged("LastEscalationRuleId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=49)>  _
        Public Property LastEscalationRule() As String
            Get
                Return Me.lastEscalationRuleField
            End Get
            Set
                Me.lastEscalationRuleField = value
                Me.RaisePropertyChanged("LastEscalationRule")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=50)>  _
        Public Property NbrFilesNotSecured() As Integer
            Get
                Return Me.nbrFilesNotSecuredField
            End Get
            Set
                ' Any Integer is accepted, including values larger than NbrFiles or negative ones.
                Me.nbrFilesNotSecuredField = value
                Me.RaisePropertyChanged("NbrFilesNotSecured")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=51)>  _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=52)>  _
        Public Property NbrNotes() As Integer
            Get
                Return Me.nbrNotesField
            End Get
            Set
                Me.nbrNotesField = value
                Me.RaisePropertyChanged("NbrNotes")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=53)>  _
        Public Property NbrEvents() As Integer
            Get
                Return Me.nbrEventsField
            End Get
            Set
                Me.nbrEventsField = value
                Me.RaisePropertyChanged("NbrEvents")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=54)>  _
        Public Property ScriptName() As String
            Get
                Return Me.scriptNameField
            End Get
            Set
                ' ScriptName is stored apart from ScriptSourceId, and no link between them is
                ' checked.
                Me.scriptNameField = value
                ' This is the last of the 55 notifications. The literal must stay identical to the
                ' property name for bound views to update.
                Me.RaisePropertyChanged("ScriptName")
            End Set
        End Property
        
        ''' <summary>
        ''' Implements INotifyPropertyChanged.PropertyChanged for TestSetItem. Subscribers receive
        ''' one event per assignment to any of its properties.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' All 55 setters of TestSetItem call this method. It is Protected, so derived classes can
        ''' reuse it for added members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no handlers attached, RaiseEvent has no effect. Otherwise handlers run
            ' synchronously before the setter returns, and any exception they throw surfaces at
            ' the assignment.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
