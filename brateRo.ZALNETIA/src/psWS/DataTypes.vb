' Defines plain data classes that the XmlSerializer maps to and from elements in one XML
' namespace: a release record with scheduling, effort and item counts, a lookup type with its list
' of values, a custom field definition, server clock readings and an automation host. Each
' property keeps its value in a private backing field and then reports the change by name through
' RaisePropertyChanged, so a bound UI can refresh. The Order numbers fix the element sequence the
' serializer writes and expects. None of the classes validate, compute or cross-check values; they
' only hold what is assigned or deserialized.
Option Explicit On
Option Strict On

Namespace psWS
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
Partial Public Class Release
    Inherits Custom

    ''' <summary>
    ''' Every backing field starts at its type's default: 0 for Integer and Decimal, Nothing for
    ''' String, and the default Date for Date. It keeps that value when the XML lacks the element,
    ''' so a zero Id cannot be told apart from an absent one. Because Release is Partial, other
    ''' declarations of the class may add members; the elements listed here carry Order 0 through
    ''' 55.
    ''' </summary>
    Private idField As Integer

    ''' <summary>
    ''' Project, folder and release ids are stored as given; nothing in this class checks that they
    ''' refer to existing records or agree with one another.
    ''' </summary>
    Private projIdField As Integer

    Private folderIdField As Integer

    ''' <summary>
    ''' releaseIdField is separate from idField; setting ReleaseId leaves Id unchanged, and setting
    ''' Id leaves ReleaseId unchanged.
    ''' </summary>
    Private releaseIdField As Integer

    ''' <summary>
    ''' The full and short release names are independent strings; neither is built from the other or
    ''' from ParentName, so callers must set both when both are shown.
    ''' </summary>
    Private fullReleaseNameField As String

    Private releaseNameField As String

    ''' <summary>
    ''' ParentId and ParentName are not linked: assigning a new ParentId keeps the old ParentName
    ''' until that is set too. Zero is both the default and what a missing parent element leaves
    ''' behind.
    ''' </summary>
    Private parentIdField As Integer

    Private parentNameField As String

    Private releaseTypeField As String

    Private titleField As String

    Private descriptionField As String

    ''' <summary>
    ''' Owner and assignee ids sit beside the OwnerName and AssignedToName strings further down; the
    ''' code keeps no link between an id and its name.
    ''' </summary>
    Private ownerUserIdField As Integer

    Private assigneeUserIdField As Integer

    ''' <summary>
    ''' Although named like a flag, this is a String, so any text is accepted and tests must compare
    ''' strings rather than Boolean values; IsActive follows the same pattern.
    ''' </summary>
    Private isAutoAdjustEstDatesField As String

    ''' <summary>
    ''' Date is a value type, so these timestamps can never be Nothing; an unset or missing one
    ''' holds the default Date value, which callers should treat as no date.
    ''' </summary>
    Private dateCreatedField As Date

    Private dateUpdatedField As Date

    ''' <summary>
    ''' The creating and updating user ids are not filled automatically; changing any other property
    ''' leaves UpdateUserId and DateUpdated as they were.
    ''' </summary>
    Private createUserIdField As Integer

    Private updateUserIdField As Integer

    ''' <summary>
    ''' statusCodeField accepts any string; no set of allowed codes is enforced here.
    ''' </summary>
    Private statusCodeField As String

    ''' <summary>
    ''' seqNumField and parentSeqNumField are plain integers with no ordering rule kept between
    ''' them.
    ''' </summary>
    Private seqNumField As Integer

    Private parentSeqNumField As Integer

    Private isActiveField As String

    ''' <summary>
    ''' estStartDateField and estFinishDateField are separate from estStartField and estFinishField
    ''' declared later. Each pair has its own property and XML element, and updating one pair leaves
    ''' the other untouched.
    ''' </summary>
    Private estStartDateField As Date

    Private estFinishDateField As Date

    Private folderNameField As String

    Private assignedToNameField As String

    Private ownerNameField As String

    Private userNameField As String

    ''' <summary>
    ''' The Nbr counts are stored numbers, not counts taken from any collection in this class, so
    ''' they stay correct only if whoever fills the object keeps them correct.
    ''' </summary>
    Private nbrNotesField As Integer

    Private nbrFilesField As Integer

    Private notesDescriptionField As String

    Private nbrEscalationsField As Integer

    Private dateLastEscalatedField As Date

    Private lastEscalationRuleIdField As Integer

    Private lastEscalationRuleField As String

    ''' <summary>
    ''' nbrFilesNotSecuredField is independent of nbrFilesField; no check keeps it at or below that
    ''' total.
    ''' </summary>
    Private nbrFilesNotSecuredField As Integer

    Private nbrProjectPlansField As Integer

    Private nbrProjectPlanTasksField As Integer

    Private nbrQuickTasksField As Integer

    Private nbrRequirementsField As Integer

    Private nbrTestSetsField As Integer

    Private nbrTestsField As Integer

    Private nbrTestCasesField As Integer

    Private nbrDefectsField As Integer

    Private estStartField As Date

    Private estFinishField As Date

    ''' <summary>
    ''' Actual start and finish dates are held beside the estimates, with no rule that finish
    ''' follows start.
    ''' </summary>
    Private actStartField As Date

    Private actFinishField As Date

    ''' <summary>
    ''' Integer percentage: a value of 12.5 percent cannot be stored and must be rounded by the
    ''' caller. No 0 to 100 range is checked.
    ''' </summary>
    Private pctCompleteField As Integer

    ''' <summary>
    ''' Decimal keeps hour figures exact in base ten, so 0.1 plus 0.2 hours gives exactly 0.3, which
    ''' Double arithmetic would not.
    ''' </summary>
    Private projectedVarianceHrsField As Decimal

    ''' <summary>
    ''' The percentage variance is Integer while the hour variance is Decimal, and neither is
    ''' computed from the other. For 2.5 hours over a 20 hour estimate the percentage would be 12.5,
    ''' yet the field holds only what is assigned, such as 12 or 13.
    ''' </summary>
    Private projectedVariancePctField As Integer

    Private estHrsField As Decimal

    Private actHrsField As Decimal

    ''' <summary>
    ''' EstHrsRemaining is not derived from EstHrs and ActHrs; with EstHrs 10 and ActHrs 4 it keeps
    ''' whatever was assigned rather than becoming 6.
    ''' </summary>
    Private estHrsRemainingField As Decimal

    Private nbrIterationsField As Integer

    Private nbrBuildsField As Integer

    ''' <summary>
    ''' Order sets this element's position in the sequence the XmlSerializer writes and reads. Once
    ''' one member of a class uses Order, the serializer requires it on every serialized member, so
    ''' a new property needs the next free number, here 56. Renumbering shifts the XML layout that
    ''' other readers expect.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property Id() As Integer
        Get
            Return Me.idField
        End Get
        Set
            ' The field is written before the change is reported, so handlers that read Id during
            ' the event see the new value. There is no comparison with the old value, so assigning
            ' the same number still raises the event.
            Me.idField = value
            ' The name passed must match the property name exactly, since listeners use it to
            ' decide what to refresh; a misspelling would report a change to a property that does
            ' not exist. The same rule holds for every setter below.
            Me.RaisePropertyChanged("Id")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property ProjId() As Integer
        Get
            Return Me.projIdField
        End Get
        Set
            ' XmlSerializer fills properties through their setters, so each element read from XML
            ' also passes through RaisePropertyChanged.
            Me.projIdField = value
            Me.RaisePropertyChanged("ProjId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property FolderId() As Integer
        Get
            Return Me.folderIdField
        End Get
        Set
            Me.folderIdField = value
            Me.RaisePropertyChanged("FolderId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property ReleaseId() As Integer
        Get
            Return Me.releaseIdField
        End Get
        Set
            Me.releaseIdField = value
            Me.RaisePropertyChanged("ReleaseId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property FullReleaseName() As String
        Get
            Return Me.fullReleaseNameField
        End Get
        Set
            Me.fullReleaseNameField = value
            Me.RaisePropertyChanged("FullReleaseName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property ReleaseName() As String
        Get
            Return Me.releaseNameField
        End Get
        Set
            Me.releaseNameField = value
            Me.RaisePropertyChanged("ReleaseName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property ParentId() As Integer
        Get
            Return Me.parentIdField
        End Get
        Set
            Me.parentIdField = value
            Me.RaisePropertyChanged("ParentId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property ParentName() As String
        Get
            Return Me.parentNameField
        End Get
        Set
            Me.parentNameField = value
            Me.RaisePropertyChanged("ParentName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
    Public Property ReleaseType() As String
        Get
            Return Me.releaseTypeField
        End Get
        Set
            Me.releaseTypeField = value
            Me.RaisePropertyChanged("ReleaseType")
        End Set
    End Property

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

    <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
            Me.RaisePropertyChanged("Description")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
    Public Property OwnerUserId() As Integer
        Get
            Return Me.ownerUserIdField
        End Get
        Set
            Me.ownerUserIdField = value
            Me.RaisePropertyChanged("OwnerUserId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
    Public Property AssigneeUserId() As Integer
        Get
            Return Me.assigneeUserIdField
        End Get
        Set
            Me.assigneeUserIdField = value
            Me.RaisePropertyChanged("AssigneeUserId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
    Public Property IsAutoAdjustEstDates() As String
        Get
            Return Me.isAutoAdjustEstDatesField
        End Get
        Set
            Me.isAutoAdjustEstDatesField = value
            Me.RaisePropertyChanged("IsAutoAdjustEstDates")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
    Public Property DateCreated() As Date
        Get
            Return Me.dateCreatedField
        End Get
        Set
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
            Me.dateUpdatedField = value
            Me.RaisePropertyChanged("DateUpdated")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
    Public Property CreateUserId() As Integer
        Get
            Return Me.createUserIdField
        End Get
        Set
            Me.createUserIdField = value
            Me.RaisePropertyChanged("CreateUserId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
    Public Property UpdateUserId() As Integer
        Get
            Return Me.updateUserIdField
        End Get
        Set
            Me.updateUserIdField = value
            Me.RaisePropertyChanged("UpdateUserId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
    Public Property StatusCode() As String
        Get
            Return Me.statusCodeField
        End Get
        Set
            Me.statusCodeField = value
            Me.RaisePropertyChanged("StatusCode")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
    Public Property SeqNum() As Integer
        Get
            Return Me.seqNumField
        End Get
        Set
            Me.seqNumField = value
            Me.RaisePropertyChanged("SeqNum")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
    Public Property ParentSeqNum() As Integer
        Get
            Return Me.parentSeqNumField
        End Get
        Set
            Me.parentSeqNumField = value
            Me.RaisePropertyChanged("ParentSeqNum")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
    Public Property IsActive() As String
        Get
            Return Me.isActiveField
        End Get
        Set
            Me.isActiveField = value
            Me.RaisePropertyChanged("IsActive")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
    Public Property EstStartDate() As Date
        Get
            Return Me.estStartDateField
        End Get
        Set
            ' Setting EstStartDate raises only its own name; listeners watching EstStart are not
            ' told, since the two are separate values.
            Me.estStartDateField = value
            Me.RaisePropertyChanged("EstStartDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
    Public Property EstFinishDate() As Date
        Get
            Return Me.estFinishDateField
        End Get
        Set
            Me.estFinishDateField = value
            Me.RaisePropertyChanged("EstFinishDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
    Public Property FolderName() As String
        Get
            Return Me.folderNameField
        End Get
        Set
            Me.folderNameField = value
            Me.RaisePropertyChanged("FolderName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
    Public Property AssignedToName() As String
        Get
            Return Me.assignedToNameField
        End Get
        Set
            Me.assignedToNameField = value
            Me.RaisePropertyChanged("AssignedToName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
    Public Property OwnerName() As String
        Get
            Return Me.ownerNameField
        End Get
        Set
            Me.ownerNameField = value
            Me.RaisePropertyChanged("OwnerName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
    Public Property UserName() As String
        Get
            Return Me.userNameField
        End Get
        Set
            Me.userNameField = value
            Me.RaisePropertyChanged("UserName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
    Public Property NbrNotes() As Integer
        Get
            Return Me.nbrNotesField
        End Get
        Set
            Me.nbrNotesField = value
            Me.RaisePropertyChanged("NbrNotes")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
    Public Property NbrFiles() As Integer
        Get
            Return Me.nbrFilesField
        End Get
        Set
            Me.nbrFilesField = value
            Me.RaisePropertyChanged("NbrFiles")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
    Public Property NotesDescription() As String
        Get
            Return Me.notesDescriptionField
        End Get
        Set
            Me.notesDescriptionField = value
            Me.RaisePropertyChanged("NotesDescription")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
    Public Property NbrEscalations() As Integer
        Get
            Return Me.nbrEscalationsField
        End Get
        Set
            Me.nbrEscalationsField = value
            Me.RaisePropertyChanged("NbrEscalations")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
    Public Property DateLastEscalated() As Date
        Get
            Return Me.dateLastEscalatedField
        End Get
        Set
            Me.dateLastEscalatedField = value
            Me.RaisePropertyChanged("DateLastEscalated")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
    Public Property LastEscalationRuleId() As Integer
        Get
            Return Me.lastEscalationRuleIdField
        End Get
        Set
            Me.lastEscalationRuleIdField = value
            Me.RaisePropertyChanged("LastEscalationRuleId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
    Public Property LastEscalationRule() As String
        Get
            Return Me.lastEscalationRuleField
        End Get
        Set
            Me.lastEscalationRuleField = value
            Me.RaisePropertyChanged("LastEscalationRule")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
    Public Property NbrFilesNotSecured() As Integer
        Get
            Return Me.nbrFilesNotSecuredField
        End Get
        Set
            Me.nbrFilesNotSecuredField = value
            Me.RaisePropertyChanged("NbrFilesNotSecured")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
    Public Property NbrProjectPlans() As Integer
        Get
            Return Me.nbrProjectPlansField
        End Get
        Set
            Me.nbrProjectPlansField = value
            Me.RaisePropertyChanged("NbrProjectPlans")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=37)>  _
    Public Property NbrProjectPlanTasks() As Integer
        Get
            Return Me.nbrProjectPlanTasksField
        End Get
        Set
            Me.nbrProjectPlanTasksField = value
            Me.RaisePropertyChanged("NbrProjectPlanTasks")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=38)>  _
    Public Property NbrQuickTasks() As Integer
        Get
            Return Me.nbrQuickTasksField
        End Get
        Set
            Me.nbrQuickTasksField = value
            Me.RaisePropertyChanged("NbrQuickTasks")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=39)>  _
    Public Property NbrRequirements() As Integer
        Get
            Return Me.nbrRequirementsField
        End Get
        Set
            Me.nbrRequirementsField = value
            Me.RaisePropertyChanged("NbrRequirements")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=40)>  _
    Public Property NbrTestSets() As Integer
        Get
            Return Me.nbrTestSetsField
        End Get
        Set
            Me.nbrTestSetsField = value
            Me.RaisePropertyChanged("NbrTestSets")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=41)>  _
    Public Property NbrTests() As Integer
        Get
            Return Me.nbrTestsField
        End Get
        Set
            Me.nbrTestsField = value
            Me.RaisePropertyChanged("NbrTests")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=42)>  _
    Public Property NbrTestCases() As Integer
        Get
            Return Me.nbrTestCasesField
        End Get
        Set
            Me.nbrTestCasesField = value
            Me.RaisePropertyChanged("NbrTestCases")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=43)>  _
    Public Property NbrDefects() As Integer
        Get
            Return Me.nbrDefectsField
        End Get
        Set
            Me.nbrDefectsField = value
            Me.RaisePropertyChanged("NbrDefects")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=44)>  _
    Public Property EstStart() As Date
        Get
            Return Me.estStartField
        End Get
        Set
            Me.estStartField = value
            Me.RaisePropertyChanged("EstStart")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=45)>  _
    Public Property EstFinish() As Date
        Get
            Return Me.estFinishField
        End Get
        Set
            Me.estFinishField = value
            Me.RaisePropertyChanged("EstFinish")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=46)>  _
    Public Property ActStart() As Date
        Get
            Return Me.actStartField
        End Get
        Set
            Me.actStartField = value
            Me.RaisePropertyChanged("ActStart")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=47)>  _
    Public Property ActFinish() As Date
        Get
            Return Me.actFinishField
        End Get
        Set
            Me.actFinishField = value
            Me.RaisePropertyChanged("ActFinish")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=48)>  _
    Public Property PctComplete() As Integer
        Get
            Return Me.pctCompleteField
        End Get
        Set
            Me.pctCompleteField = value
            Me.RaisePropertyChanged("PctComplete")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=49)>  _
    Public Property ProjectedVarianceHrs() As Decimal
        Get
            Return Me.projectedVarianceHrsField
        End Get
        Set
            Me.projectedVarianceHrsField = value
            Me.RaisePropertyChanged("ProjectedVarianceHrs")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=50)>  _
    Public Property ProjectedVariancePct() As Integer
        Get
            Return Me.projectedVariancePctField
        End Get
        Set
            Me.projectedVariancePctField = value
            Me.RaisePropertyChanged("ProjectedVariancePct")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=51)>  _
    Public Property EstHrs() As Decimal
        Get
            Return Me.estHrsField
        End Get
        Set
            Me.estHrsField = value
            Me.RaisePropertyChanged("EstHrs")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=52)>  _
    Public Property ActHrs() As Decimal
        Get
            Return Me.actHrsField
        End Get
        Set
            Me.actHrsField = value
            Me.RaisePropertyChanged("ActHrs")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=53)>  _
    Public Property EstHrsRemaining() As Decimal
        Get
            Return Me.estHrsRemainingField
        End Get
        Set
            Me.estHrsRemainingField = value
            Me.RaisePropertyChanged("EstHrsRemaining")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=54)>  _
    Public Property NbrIterations() As Integer
        Get
            Return Me.nbrIterationsField
        End Get
        Set
            Me.nbrIterationsField = value
            Me.RaisePropertyChanged("NbrIterations")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=55)>  _
    Public Property NbrBuilds() As Integer
        Get
            Return Me.nbrBuildsField
        End Get
        Set
            Me.nbrBuildsField = value
            ' NbrBuilds carries the highest Order in Release, 55, so any element added after it
            ' needs a larger number.
            Me.RaisePropertyChanged("NbrBuilds")
        End Set
    End Property
End Class

''' <summary>
''' LookUp, unlike Release, has no base class and implements INotifyPropertyChanged itself,
''' declaring its own event and raise helper. It maps to XML under the same namespace as the other
''' classes here, and the debugger's step-into passes over its members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
Public Class LookUp
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Type is a free string; nothing in this class ties a given type to a particular set of
    ''' Values.
    ''' </summary>
    Private typeField As String

    Private descriptionField As String

    ''' <summary>
    ''' Nothing until assigned or read from XML, so callers must check it before indexing or
    ''' looping.
    ''' </summary>
    Private valuesField() As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set
            Me.typeField = value
            Me.RaisePropertyChanged("Type")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
            Me.RaisePropertyChanged("Description")
        End Set
    End Property

    ''' <summary>
    ''' XmlArray writes Values as one wrapper element holding one child element per string, rather
    ''' than repeating Values elements directly, so incoming XML must use that nested shape to
    ''' deserialize.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
    Public Property Values() As String()
        Get
            Return Me.valuesField
        End Get
        Set
            ' Only the array reference is stored, so changing an element of the array later alters
            ' Values without any PropertyChanged; only assigning a new array raises it.
            Me.valuesField = value
            Me.RaisePropertyChanged("Values")
        End Set
    End Property

    ''' <summary>
    ''' Declaring the event with Implements satisfies INotifyPropertyChanged, so data binding can
    ''' subscribe to this object.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so the setters work without listeners.
    ''' Handlers run synchronously on the setter's thread; if one throws, the exception leaves the
    ''' setter after the field has already been changed.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' CustomField describes one user-defined field by entity code, number, name, type, size and a
''' required flag, using the same store-then-notify pattern as LookUp.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
Public Class CustomField
    Implements System.ComponentModel.INotifyPropertyChanged

    Private entityCodeField As String

    ''' <summary>
    ''' The number is an Integer that defaults to 0; nothing here makes it unique per entity code.
    ''' </summary>
    Private customFieldNbrField As Integer

    Private fieldNameField As String

    Private fieldTypeField As String

    ''' <summary>
    ''' fieldSizeField is stored as given; no value in this class is checked against it, so a size
    ''' of 50 does not stop longer text elsewhere.
    ''' </summary>
    Private fieldSizeField As Integer

    ''' <summary>
    ''' Required-ness is a String rather than a Boolean, so any text is accepted and callers must
    ''' compare strings.
    ''' </summary>
    Private isRequiredField As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property EntityCode() As String
        Get
            Return Me.entityCodeField
        End Get
        Set
            Me.entityCodeField = value
            Me.RaisePropertyChanged("EntityCode")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property CustomFieldNbr() As Integer
        Get
            Return Me.customFieldNbrField
        End Get
        Set
            Me.customFieldNbrField = value
            Me.RaisePropertyChanged("CustomFieldNbr")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property FieldName() As String
        Get
            Return Me.fieldNameField
        End Get
        Set
            Me.fieldNameField = value
            Me.RaisePropertyChanged("FieldName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property FieldType() As String
        Get
            Return Me.fieldTypeField
        End Get
        Set
            Me.fieldTypeField = value
            Me.RaisePropertyChanged("FieldType")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property FieldSize() As Integer
        Get
            Return Me.fieldSizeField
        End Get
        Set
            Me.fieldSizeField = value
            Me.RaisePropertyChanged("FieldSize")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property IsRequired() As String
        Get
            Return Me.isRequiredField
        End Get
        Set
            Me.isRequiredField = value
            Me.RaisePropertyChanged("IsRequired")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Protected, so only this class and classes derived from it can raise PropertyChanged; outside
    ''' code changes values only through the properties.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' ServerProperty holds three clock readings as received; none is computed from the others.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
Public Class ServerProperty
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Both times are Date values that fall back to the default Date when missing; they are not
    ''' adjusted or converted when set.
    ''' </summary>
    Private serverLocalTimeField As Date

    Private serverUTCTimeField As Date

    ''' <summary>
    ''' Seconds, as an Integer: 3600 stands for one hour and 5400 for an hour and a half. The class
    ''' does not compute it from ServerLocalTime and ServerUTCTime, nor check that it matches their
    ''' difference.
    ''' </summary>
    Private serverOffsetInSecsField As Integer

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property ServerLocalTime() As Date
        Get
            Return Me.serverLocalTimeField
        End Get
        Set
            Me.serverLocalTimeField = value
            Me.RaisePropertyChanged("ServerLocalTime")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property ServerUTCTime() As Date
        Get
            Return Me.serverUTCTimeField
        End Get
        Set
            Me.serverUTCTimeField = value
            Me.RaisePropertyChanged("ServerUTCTime")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property ServerOffsetInSecs() As Integer
        Get
            Return Me.serverOffsetInSecsField
        End Get
        Set
            Me.serverOffsetInSecsField = value
            Me.RaisePropertyChanged("ServerOffsetInSecs")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' AutomationHost records a host entry with its id, name, description and audit fields, using the
''' same INotifyPropertyChanged pattern as the classes above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
Public Class AutomationHost
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' automationHostIdField defaults to 0 when unset; nothing here assigns or checks ids.
    ''' </summary>
    Private automationHostIdField As Integer

    Private hostNameField As String

    Private descriptionField As String

    ''' <summary>
    ''' The audit ids and dates are plain values set by the caller or read from XML; the setters do
    ''' not stamp the current time or user.
    ''' </summary>
    Private createUserIdField As Integer

    Private updateUserIdField As Integer

    Private dateCreatedField As Date

    Private dateUpdatedField As Date

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property AutomationHostId() As Integer
        Get
            Return Me.automationHostIdField
        End Get
        Set
            Me.automationHostIdField = value
            Me.RaisePropertyChanged("AutomationHostId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property HostName() As String
        Get
            Return Me.hostNameField
        End Get
        Set
            Me.hostNameField = value
            Me.RaisePropertyChanged("HostName")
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
    Public Property CreateUserId() As Integer
        Get
            Return Me.createUserIdField
        End Get
        Set
            Me.createUserIdField = value
            Me.RaisePropertyChanged("CreateUserId")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property UpdateUserId() As Integer
        Get
            Return Me.updateUserIdField
        End Get
        Set
            Me.updateUserIdField = value
            Me.RaisePropertyChanged("UpdateUserId")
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
    Public Property DateUpdated() As Date
        Get
            Return Me.dateUpdatedField
        End Get
        Set
            ' Setting DateUpdated raises only DateUpdated, and it is not touched when other
            ' properties change.
            Me.dateUpdatedField = value
            Me.RaisePropertyChanged("DateUpdated")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' LookUp, CustomField, ServerProperty and AutomationHost each declare this helper themselves,
    ''' since none of them inherits from another.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
