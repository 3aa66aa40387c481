' Two record shapes, TestSet and Test, carry data between the program and an XML web service. Each
' keeps one private field per property and exposes it through a property whose XmlElement Order
' fixes where that element sits in the serialized sequence. Data comes in when XmlSerializer reads
' a message and calls each setter, and goes out when it reads each getter in the same order. Every
' setter stores its value first and then passes the property's name to RaisePropertyChanged on the
' shared base class Custom, so listeners are told even while a message is being read. The two
' classes share no state; they only reuse the same base and many element names, placed at
' different positions.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Partial Public Class TestSet
        Inherits brateRo.ZALNETIA.psWS.Custom
        
        ''' <summary>
        ''' Integer, Date and Decimal fields default to 0, Date.MinValue and 0, and they keep those
        ''' values when a message leaves an element out. An omitted id and an id of 0 therefore look
        ''' the same to callers.
        ''' </summary>
        Private testSetIdField As Integer
        
        ''' <summary>
        ''' DebuggerStepThroughAttribute on the class makes the debugger step over these accessors
        ''' instead of into them, so stepping from calling code lands after the assignment and its
        ''' notification.
        ''' </summary>
        Private projIdField As Integer
        
        ''' <summary>
        ''' SerializableAttribute lets runtime formatters copy these private fields by name.
        ''' Renaming a field breaks reading data stored under the old name, even though XML element
        ''' names come from the properties, not the fields.
        ''' </summary>
        Private folderIdField As Integer
        
        ''' <summary>
        ''' XmlTypeAttribute puts every element of this class in the service's XML namespace. An
        ''' element arriving in any other namespace does not match, is skipped, and its field keeps
        ''' its default.
        ''' </summary>
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        Private originalIdField As Integer
        
        Private importIdField As Integer
        
        Private ownerUserIdField As Integer
        
        Private assigneeUserIdField As Integer
        
        ''' <summary>
        ''' String fields start as Nothing, and Title and the other text members read back Nothing
        ''' when the element was absent. Callers must check for Nothing before calling string
        ''' methods on them.
        ''' </summary>
        Private titleField As String
        
        ''' <summary>
        ''' IsActive and IsSequential hold text rather than Boolean, so the flag string the service
        ''' sends is stored as is. Nothing here parses or validates it, and comparisons must use the
        ''' service's exact text.
        ''' </summary>
        Private isActiveField As String
        
        Private isSequentialField As String
        
        Private statusCodeField As String
        
        ''' <summary>
        ''' The element is named PriorityCode here but Priority in Test, so code copying values
        ''' between the two shapes must map this member by hand.
        ''' </summary>
        Private priorityCodeField As String
        
        Private executionTypeField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' An unset Date holds Date.MinValue and is still written out, because this class has no
        ''' way to leave a Date element out of a message.
        ''' </summary>
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        Private estStartField As Date
        
        Private estFinishField As Date
        
        Private actStartField As Date
        
        Private actFinishField As Date
        
        ''' <summary>
        ''' FolderName, AssignedToName, UserName and OwnerName are stored apart from the matching id
        ''' fields. Setting FolderId or OwnerUserId does not refresh these names.
        ''' </summary>
        Private folderNameField As String
        
        Private assignedToNameField As String
        
        Private userNameField As String
        
        Private ownerNameField As String
        
        ''' <summary>
        ''' Counts such as NbrTests are plain stored values. Nothing here recomputes them from a
        ''' list, so they stay as received until a caller assigns them.
        ''' </summary>
        Private nbrTestsField As Integer
        
        Private lastRunStatusField As String
        
        Private lastRunDateField As Date
        
        Private lastRunByUserIdField As Integer
        
        Private lastRunByUserNameField As String
        
        Private nbrTimesRunField As Integer
        
        ''' <summary>
        ''' AvgRunTime and AvgRunTimeFormated are stored separately, and setting the number does not
        ''' rebuild the text. A caller that changes one must change the other to keep them in step.
        ''' </summary>
        Private avgRunTimeField As Integer
        
        Private avgRunTimeFormatedField As String
        
        Private notesDescriptionField As String
        
        Private nbrEscalationsField As Integer
        
        Private dateLastEscalatedField As Date
        
        Private lastEscalationRuleIdField As Integer
        
        Private lastEscalationRuleField As String
        
        ''' <summary>
        ''' NbrFilesNotSecured and NbrFiles are independent. A pair such as 5 and 3 is stored and
        ''' sent without any check that the first fits within the second.
        ''' </summary>
        Private nbrFilesNotSecuredField As Integer
        
        Private nbrFilesField As Integer
        
        Private nbrNotesField As Integer
        
        Private nbrEventsField As Integer
        
        ''' <summary>
        ''' No range is enforced on this percentage. A value such as 150 or -1 is stored and
        ''' serialized unchanged.
        ''' </summary>
        Private pctCompleteField As Integer
        
        ''' <summary>
        ''' Hours use Decimal, so a value like 1.5 stays exactly 1.5. EstHrsRemaining is not derived
        ''' here: with EstHrs 10 and ActHrs 4 it keeps its last assigned value, not 6.
        ''' </summary>
        Private estHrsField As Decimal
        
        Private actHrsField As Decimal
        
        Private estHrsRemainingField As Decimal
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TestSetId() As Integer
            Get
                ' Order 0 makes TestSetId the first element of this class. Every property here
                ' carries an explicit Order, and XmlSerializer refuses to build a serializer when
                ' some members have Order and others do not, so a new property needs one too.
                Return Me.testSetIdField
            End Get
            Set
                ' The value is stored before the notification, so a listener that reads TestSetId
                ' while handling it sees the new value. There is no equality check, so assigning
                ' the current value still raises a notification.
                Me.testSetIdField = value
                ' This literal must match the property name exactly. If a rename leaves the string
                ' behind, listeners that filter on the name miss the change.
                Me.RaisePropertyChanged("TestSetId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ProjId() As Integer
            Get
                ' ProjId and FolderId are stored numbers only. Nothing here checks that the folder
                ' belongs to the project, so the two can disagree if a caller sets one alone.
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property FolderId() As Integer
            Get
                Return Me.folderIdField
            End Get
            Set
                ' Changing FolderId leaves FolderName as it was, so the two can describe different
                ' folders until FolderName is also set.
                Me.folderIdField = value
                Me.RaisePropertyChanged("FolderId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CreateUserId() As Integer
            Get
                Return Me.createUserIdField
            End Get
            Set
                ' CreateUserId and UpdateUserId are not stamped automatically. They change only
                ' when a caller or the deserializer assigns them.
                Me.createUserIdField = value
                Me.RaisePropertyChanged("CreateUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                ' Setting other properties does not touch UpdateUserId or DateUpdated, so an
                ' edited instance still reports the previous updater until a caller sets them.
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                ' OwnerUserId and AssigneeUserId are separate members. A caller may set them to
                ' the same user, and nothing here copies one into the other.
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                ' Title is stored as given. A value of Nothing is accepted and, when serialized,
                ' the element is simply left out.
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property IsActive() As String
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
                Me.RaisePropertyChanged("IsActive")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property IsSequential() As String
            Get
                Return Me.isSequentialField
            End Get
            Set
                Me.isSequentialField = value
                Me.RaisePropertyChanged("IsSequential")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                ' StatusCode is kept as text exactly as received. Nothing here restricts it to a
                ' set of allowed codes.
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property PriorityCode() As String
            Get
                Return Me.priorityCodeField
            End Get
            Set
                Me.priorityCodeField = value
                Me.RaisePropertyChanged("PriorityCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property ExecutionType() As String
            Get
                Return Me.executionTypeField
            End Get
            Set
                ' ExecutionType is free text, like StatusCode; nothing here checks its value.
                Me.executionTypeField = value
                Me.RaisePropertyChanged("ExecutionType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                ' DateCreated and DateUpdated are not set by this class. A new instance carries
                ' Date.MinValue for both until assigned.
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property EstStart() As Date
            Get
                Return Me.estStartField
            End Get
            Set
                ' Nothing checks that EstStart falls before EstFinish. A reversed pair is stored
                ' and sent as given, and the same holds for ActStart and ActFinish.
                Me.estStartField = value
                Me.RaisePropertyChanged("EstStart")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property EstFinish() As Date
            Get
                Return Me.estFinishField
            End Get
            Set
                Me.estFinishField = value
                Me.RaisePropertyChanged("EstFinish")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property ActStart() As Date
            Get
                Return Me.actStartField
            End Get
            Set
                ' ActStart and ActFinish are set separately, so a run can show a start with an
                ' unset finish of Date.MinValue.
                Me.actStartField = value
                Me.RaisePropertyChanged("ActStart")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property ActFinish() As Date
            Get
                Return Me.actFinishField
            End Get
            Set
                Me.actFinishField = value
                Me.RaisePropertyChanged("ActFinish")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property NbrTests() As Integer
            Get
                Return Me.nbrTestsField
            End Get
            Set
                Me.nbrTestsField = value
                Me.RaisePropertyChanged("NbrTests")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property LastRunStatus() As String
            Get
                Return Me.lastRunStatusField
            End Get
            Set
                ' The last-run members are set one at a time, and each raises its own
                ' notification. A listener can see a new LastRunDate next to the old LastRunStatus
                ' between two assignments.
                Me.lastRunStatusField = value
                Me.RaisePropertyChanged("LastRunStatus")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property LastRunDate() As Date
            Get
                Return Me.lastRunDateField
            End Get
            Set
                Me.lastRunDateField = value
                Me.RaisePropertyChanged("LastRunDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property LastRunByUserId() As Integer
            Get
                Return Me.lastRunByUserIdField
            End Get
            Set
                ' LastRunByUserId and LastRunByUserName are not linked. Changing the id does not
                ' look up or replace the name.
                Me.lastRunByUserIdField = value
                Me.RaisePropertyChanged("LastRunByUserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property LastRunByUserName() As String
            Get
                Return Me.lastRunByUserNameField
            End Get
            Set
                Me.lastRunByUserNameField = value
                Me.RaisePropertyChanged("LastRunByUserName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property NbrTimesRun() As Integer
            Get
                Return Me.nbrTimesRunField
            End Get
            Set
                ' NbrTimesRun is independent of AvgRunTime. Setting a new count does not recompute
                ' the average.
                Me.nbrTimesRunField = value
                Me.RaisePropertyChanged("NbrTimesRun")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property NbrEscalations() As Integer
            Get
                Return Me.nbrEscalationsField
            End Get
            Set
                ' NbrEscalations and DateLastEscalated are stored separately. A count above 0 can
                ' sit beside an unset Date.MinValue date if only the count was assigned.
                Me.nbrEscalationsField = value
                Me.RaisePropertyChanged("NbrEscalations")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>  _
        Public Property LastEscalationRuleId() As Integer
            Get
                Return Me.lastEscalationRuleIdField
            End Get
            Set
                ' LastEscalationRuleId and LastEscalationRule are set separately, and nothing
                ' keeps the text in line with the id.
                Me.lastEscalationRuleIdField = value
                Me.RaisePropertyChanged("LastEscalationRuleId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>  _
        Public Property NbrFilesNotSecured() As Integer
            Get
                Return Me.nbrFilesNotSecuredField
            End Get
            Set
                Me.nbrFilesNotSecuredField = value
                Me.RaisePropertyChanged("NbrFilesNotSecured")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=41)>  _
        Public Property NbrNotes() As Integer
            Get
                Return Me.nbrNotesField
            End Get
            Set
                ' NbrNotes is a stored count and is not checked against NotesDescription. An empty
                ' description with a count of 3 is accepted.
                Me.nbrNotesField = value
                Me.RaisePropertyChanged("NbrNotes")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=42)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=43)>  _
        Public Property PctComplete() As Integer
            Get
                Return Me.pctCompleteField
            End Get
            Set
                ' PctComplete is not tied to ActHrs or EstHrs. Changing the hours does not move
                ' the percentage.
                Me.pctCompleteField = value
                Me.RaisePropertyChanged("PctComplete")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=44)>  _
        Public Property EstHrs() As Decimal
            Get
                Return Me.estHrsField
            End Get
            Set
                Me.estHrsField = value
                Me.RaisePropertyChanged("EstHrs")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=45)>  _
        Public Property ActHrs() As Decimal
            Get
                Return Me.actHrsField
            End Get
            Set
                Me.actHrsField = value
                Me.RaisePropertyChanged("ActHrs")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=46)>  _
        Public Property EstHrsRemaining() As Decimal
            Get
                Return Me.estHrsRemainingField
            End Get
            Set
                ' At Order 46, EstHrsRemaining is the last of the 47 ordered elements in TestSet
                ' (0 through 46), so it is written after every other element of this class.
                Me.estHrsRemainingField = value
                Me.RaisePropertyChanged("EstHrsRemaining")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class Test
        Inherits brateRo.ZALNETIA.psWS.Custom
        
        ''' <summary>
        ''' Test puts its name fields first: FolderName is Order 0 and TestId is Order 5, whereas
        ''' TestSet writes its id first. The two sequences are independent and must not be copied
        ''' from one class to the other.
        ''' </summary>
        Private folderNameField As String
        
        Private assignedToNameField As String
        
        Private userNameField As String
        
        Private ownerNameField As String
        
        ''' <summary>
        ''' This member is LastRunByName, while TestSet uses LastRunByUserName. Shared mapping code
        ''' must treat them as different element names.
        ''' </summary>
        Private lastRunByNameField As String
        
        Private testIdField As Integer
        
        ''' <summary>
        ''' Version is a stored integer. Nothing here increments it when other properties change.
        ''' </summary>
        Private versionField As Integer
        
        Private projIdField As Integer
        
        Private folderIdField As Integer
        
        Private titleField As String
        
        Private isActiveField As String
        
        Private statusCodeField As String
        
        Private executionTypeField As String
        
        ''' <summary>
        ''' TestType and Priority hold text as received. Priority here matches PriorityCode in
        ''' TestSet only if a caller copies it across.
        ''' </summary>
        Private testTypeField As String
        
        Private priorityField As String
        
        Private descriptionField As String
        
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        Private assigneeUserIdField As Integer
        
        Private ownerUserIdField As Integer
        
        Private originalIdField As Integer
        
        Private importIdField As Integer
        
        ''' <summary>
        ''' ScriptSourceId and ScriptName are stored apart. Setting the id does not fill in or clear
        ''' the name.
        ''' </summary>
        Private scriptSourceIdField As Integer
        
        ''' <summary>
        ''' NbrFailStatus, NbrPassStatus and NbrTimesRun are not checked against each other. For
        ''' example, 3 passes and 2 fails alongside a run count of 4 is accepted.
        ''' </summary>
        Private nbrFailStatusField As Integer
        
        Private nbrPassStatusField As Integer
        
        Private avgRunTimeField As Integer
        
        Private avgRunTimeFormatedField As String
        
        Private nbrTimesRunField As Integer
        
        Private lastRunByUserIdField As Integer
        
        ''' <summary>
        ''' LastRunTestSet is an Integer and LastRunTestSetTitle a String. They are set separately,
        ''' and nothing here keeps them consistent.
        ''' </summary>
        Private lastRunTestSetField As Integer
        
        Private lastRunTestSetTitleField As String
        
        Private lastRunDateField As Date
        
        Private lastRunStatusField As String
        
        ''' <summary>
        ''' NbrSteps is a stored count; nothing here derives it from a list of steps.
        ''' </summary>
        Private nbrStepsField As Integer
        
        Private notesDescriptionField As String
        
        Private nbrEscalationsField As Integer
        
        Private dateLastEscalatedField As Date
        
        Private lastEscalationRuleIdField As Integer
        
        Private lastEscalationRuleField As String
        
        Private nbrFilesNotSecuredField As Integer
        
        Private nbrFilesField As Integer
        
        Private nbrNotesField As Integer
        
        Private nbrEventsField As Integer
        
        Private scriptNameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FolderName() As String
            Get
                ' Order 0 makes FolderName the first element Test writes and the first one it
                ' reads. A null value is not written, and the next ordered element follows
                ' directly.
                Return Me.folderNameField
            End Get
            Set
                ' As in TestSet, the value is stored first and then announced, with no check for
                ' an unchanged value.
                Me.folderNameField = value
                ' The string passed here must stay equal to the property name. Listeners keyed on
                ' "FolderName" stop hearing changes if only one side is renamed.
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TestId() As Integer
            Get
                ' At Order 5, TestId is the sixth element written, after the four name fields and
                ' LastRunByName.
                Return Me.testIdField
            End Get
            Set
                ' An id of 0 cannot be told apart from an absent element, because the Integer
                ' field starts at 0 and stays there when TestId is missing.
                Me.testIdField = value
                Me.RaisePropertyChanged("TestId")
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property IsActive() As String
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
                Me.RaisePropertyChanged("IsActive")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                ' DateCreated is not set when a Test is constructed. It reads Date.MinValue until
                ' the deserializer or a caller assigns it.
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property NbrFailStatus() As Integer
            Get
                Return Me.nbrFailStatusField
            End Get
            Set
                ' Each assignment to NbrFailStatus raises its own notification, even when the
                ' count is unchanged.
                Me.nbrFailStatusField = value
                Me.RaisePropertyChanged("NbrFailStatus")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property NbrTimesRun() As Integer
            Get
                Return Me.nbrTimesRunField
            End Get
            Set
                Me.nbrTimesRunField = value
                Me.RaisePropertyChanged("NbrTimesRun")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property LastRunTestSet() As Integer
            Get
                Return Me.lastRunTestSetField
            End Get
            Set
                ' Assigning LastRunTestSet leaves LastRunTestSetTitle as it was. Callers must
                ' update both together if listeners show them side by side.
                Me.lastRunTestSetField = value
                Me.RaisePropertyChanged("LastRunTestSet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property LastRunDate() As Date
            Get
                Return Me.lastRunDateField
            End Get
            Set
                Me.lastRunDateField = value
                Me.RaisePropertyChanged("LastRunDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property NbrSteps() As Integer
            Get
                Return Me.nbrStepsField
            End Get
            Set
                ' NbrSteps accepts any Integer, negative values included; nothing here enforces a
                ' range.
                Me.nbrStepsField = value
                Me.RaisePropertyChanged("NbrSteps")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>  _
        Public Property NbrEscalations() As Integer
            Get
                Return Me.nbrEscalationsField
            End Get
            Set
                Me.nbrEscalationsField = value
                Me.RaisePropertyChanged("NbrEscalations")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=41)>  _
        Public Property NbrFilesNotSecured() As Integer
            Get
                Return Me.nbrFilesNotSecuredField
            End Get
            Set
                Me.nbrFilesNotSecuredField = value
                Me.RaisePropertyChanged("NbrFilesNotSecured")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=42)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=43)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=44)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=45)>  _
        Public Property ScriptName() As String
            Get
                ' At Order 45, ScriptName is the last of Test's 46 ordered elements (0 through
                ' 45). A new element needs a higher Order to come after it.
                Return Me.scriptNameField
            End Get
            Set
                ' The name is stored as given. Nothing here reconciles it with ScriptSourceId.
                Me.scriptNameField = value
                ' This is the last notification the class defines. It follows the same
                ' store-then-announce pattern as every setter above.
                Me.RaisePropertyChanged("ScriptName")
            End Set
        End Property
    End Class
    
End Namespace
