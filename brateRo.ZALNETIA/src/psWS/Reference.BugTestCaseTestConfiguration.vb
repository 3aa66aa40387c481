Namespace psWS
    
    ''' <summary>
    ''' Bug is a plain data record that XmlSerializer writes and reads for the ASMX web service.
    ''' Each public property becomes a child element in the namespace given on XmlTypeAttribute. If
    ''' that namespace changes, incoming elements stop matching and every property silently keeps
    ''' its default. Nothing in this class checks values; each setter stores what it is given. The
    ''' class has no constructor. A new Bug therefore starts with every String as Nothing, every
    ''' Integer and Decimal as 0, and every Date as Date.MinValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.pragmaticsw.com/")>  _
    Public Class Bug
        Inherits brateRo.ZALNETIA.psWS.Custom
        
        ''' <summary>
        ''' XmlSerializer uses only the public properties. SerializableAttribute makes binary
        ''' serialization copy these private fields by name instead. Renaming a field leaves the XML
        ''' unchanged but changes the binary form, so older binary data no longer fills it.
        ''' </summary>
        Private bugIdField As Integer
        
        ''' <summary>
        ''' The element is not marked IsNullable, so a Title of Nothing is left out of the
        ''' serialized XML entirely. An empty string is written as an empty element, so the two
        ''' reach the service differently.
        ''' </summary>
        Private titleField As String
        
        ''' <summary>
        ''' StatusCode and the other properties ending in Code hold free text. No list of allowed
        ''' codes exists in this class. A code with a trailing space or a different letter case is
        ''' therefore a different value from one without, and it is sent exactly as typed.
        ''' </summary>
        Private statusCodeField As String
        
        ''' <summary>
        ''' SeverityCode and PriorityCode are separate strings. Setting one never changes the other,
        ''' and nothing in this class ranks one code value above another.
        ''' </summary>
        Private severityCodeField As String
        
        Private priorityCodeField As String
        
        ''' <summary>
        ''' The version code is text, not a number. Under string comparison "2.10" sorts before
        ''' "2.9", because the character 1 comes before 9. Any code that orders versions by this
        ''' value needs its own parsing.
        ''' </summary>
        Private softwareVersionCodeField As String
        
        Private howFoundCodeField As String
        
        ''' <summary>
        ''' ModuleCode and FunctionalAreaCode are not linked. Nothing here checks that an area
        ''' belongs to the chosen module, so any pair of strings is stored.
        ''' </summary>
        Private moduleCodeField As String
        
        Private functionalAreaCodeField As String
        
        ''' <summary>
        ''' IssueCode, TypeCode and OriginCode are also free text. Each changes only through its own
        ''' setter.
        ''' </summary>
        Private issueCodeField As String
        
        ''' <summary>
        ''' ResolutionCode is independent of the Resolution text at Order 18. Clearing one leaves
        ''' the other in place, so a bug can carry a code with no text, or text with no code.
        ''' </summary>
        Private resolutionCodeField As String
        
        ''' <summary>
        ''' Integer is a value type with no Specified companion. An absent AssigneeUserId element
        ''' reads as 0, the same as an explicit 0, and 0 is always written on the way out.
        ''' </summary>
        Private assigneeUserIdField As Integer
        
        ''' <summary>
        ''' OpenedBy, ClosedBy and ResolvedBy are user ids held as plain Integers. Negative numbers
        ''' are stored as given, and 0 is both the default and the value left by a missing element.
        ''' </summary>
        Private openedByField As Integer
        
        ''' <summary>
        ''' ClosedBy is not tied to DateClosed or StatusCode. A nonzero ClosedBy with DateClosed
        ''' still at Date.MinValue is stored and sent without complaint.
        ''' </summary>
        Private closedByField As Integer
        
        ''' <summary>
        ''' ResolvedBy is just as independent of DateResolved and ResolutionCode. Each of the three
        ''' changes only when it is assigned.
        ''' </summary>
        Private resolvedByField As Integer
        
        ''' <summary>
        ''' Description and the other long text fields are unbounded Strings. XmlSerializer escapes
        ''' characters such as &lt; and &amp; when writing and restores them when reading, so raw
        ''' text belongs here. Storing "&amp;lt;" sends "&amp;amp;lt;" and reads back as "&amp;lt;",
        ''' not as "&lt;".
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' StepsToRepro is a single string. Nothing here splits it into separate steps, so any
        ''' numbering of the steps is part of the text itself.
        ''' </summary>
        Private stepsToReproField As String
        
        Private expectedResultsField As String
        
        ''' <summary>
        ''' Resolution is free text, and no code links it to ResolutionCode or to DateResolved.
        ''' </summary>
        Private resolutionField As String
        
        ''' <summary>
        ''' OwnerUserId and AssigneeUserId are separate fields. One user may hold both roles, and
        ''' changing one id never moves the other.
        ''' </summary>
        Private ownerUserIdField As Integer
        
        Private typeCodeField As String
        
        ''' <summary>
        ''' OriginCode is stored as given, with no check against TypeCode or any other code.
        ''' </summary>
        Private originCodeField As String
        
        ''' <summary>
        ''' This is held as a bare Integer. Nothing in this class checks it against any TestCase
        ''' record, and 0 is also what an absent element yields.
        ''' </summary>
        Private testCaseIdField As Integer
        
        ''' <summary>
        ''' FolderId and FolderName form another id and name pair that nothing keeps in step.
        ''' Changing FolderId from 3 to 7 leaves FolderName naming folder 3 until the caller sets it
        ''' as well.
        ''' </summary>
        Private folderIdField As Integer
        
        ''' <summary>
        ''' Decimal holds hour values such as 1.5 or 0.25 exactly, so they survive the XML round
        ''' trip without binary rounding.
        ''' </summary>
        Private estHrsField As Decimal
        
        ''' <summary>
        ''' Date has no Specified companion either. An EstStart that was never set is Date.MinValue
        ''' and is still written, as 0001-01-01T00:00:00. A response that lacks the element also
        ''' leaves Date.MinValue, so "not set" and "earliest date" cannot be told apart here.
        ''' </summary>
        Private estStartField As Date
        
        ''' <summary>
        ''' No check keeps EstFinish on or after EstStart. A finish one day before the start is
        ''' stored and serialized exactly as given.
        ''' </summary>
        Private estFinishField As Date
        
        ''' <summary>
        ''' No range is enforced. The setter stores -10 or 150 exactly as given.
        ''' </summary>
        Private pctCompleteField As Integer
        
        ''' <summary>
        ''' ActHrs is not added up here. A caller that logs 1.25 hours and then 0.5 hours must add
        ''' them itself and assign 1.75. Assigning 0.5 simply replaces the earlier value.
        ''' </summary>
        Private actHrsField As Decimal
        
        ''' <summary>
        ''' Setting ActStart changes neither PctComplete nor ActHrs. Progress values move only
        ''' through their own setters.
        ''' </summary>
        Private actStartField As Date
        
        ''' <summary>
        ''' ActFinish, like EstFinish, may be set earlier than its start without any error.
        ''' </summary>
        Private actFinishField As Date
        
        ''' <summary>
        ''' Nothing here derives EstHrsRemaining from EstHrs and ActHrs. With EstHrs 8 and ActHrs 3,
        ''' it stays at whatever was last assigned rather than becoming 5, until a caller sets it.
        ''' </summary>
        Private estHrsRemainingField As Decimal
        
        ''' <summary>
        ''' ActualResults is stored apart from ExpectedResults at Order 17. Nothing here compares
        ''' the two, so a mismatch between them does not alter StatusCode.
        ''' </summary>
        Private actualResultsField As String
        
        ''' <summary>
        ''' XmlSerializer writes a Date according to its Kind. A Local value carries the machine's
        ''' UTC offset, a Utc value ends in Z, and an Unspecified value has no offset at all. The
        ''' same wall-clock time can therefore reach the service in three different forms.
        ''' </summary>
        Private dateOpenedField As Date
        
        ''' <summary>
        ''' DateOpened, DateResolved and DateClosed carry no ordering rule. A DateClosed earlier
        ''' than DateOpened is accepted and sent as given.
        ''' </summary>
        Private dateResolvedField As Date
        
        Private dateClosedField As Date
        
        ''' <summary>
        ''' No setter refreshes DateUpdated. Changing Title or any other property leaves this date
        ''' at its previous value unless the caller assigns it.
        ''' </summary>
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' ProjId is a bare Integer. Nothing here checks that FolderId or TestCaseId belongs to the
        ''' same project.
        ''' </summary>
        Private projIdField As Integer
        
        ''' <summary>
        ''' A new Bug does not stamp DateCreated with the current time. It holds Date.MinValue until
        ''' a caller or a deserialized response supplies a value.
        ''' </summary>
        Private dateCreatedField As Date
        
        ''' <summary>
        ''' RaisePropertyChanged receives only a property name. The user who made a change is
        ''' therefore recorded in UpdateUserId only if a caller assigns it.
        ''' </summary>
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' OriginalId and ImportId are plain Integers with no link to BugId. Equal or zero values
        ''' in any of the three are all accepted.
        ''' </summary>
        Private originalIdField As Integer
        
        Private importIdField As Integer
        
        ''' <summary>
        ''' Setting AssigneeUserId never touches this field, and the reverse is also true. The id
        ''' and the name agree only if the caller sets both. The same holds for OpenedBy and
        ''' OpenedByName, ClosedBy and ClosedByName, ResolvedBy and ResolvedByName, and OwnerUserId
        ''' and OwnerName.
        ''' </summary>
        Private assignedToNameField As String
        
        Private openedByNameField As String
        
        ''' <summary>
        ''' No address format is checked. Any string is stored and sent, including one with no @
        ''' sign.
        ''' </summary>
        Private openedByEmailField As String
        
        ''' <summary>
        ''' OpenedByName, OpenedByEmail and OpenedByCompany are three separate strings. None is
        ''' filled from OpenedBy or from the others.
        ''' </summary>
        Private openedByCompanyField As String
        
        Private closedByNameField As String
        
        Private resolvedByNameField As String
        
        ''' <summary>
        ''' UserName has no link to UpdateUserId, OpenedBy or any other id in this class.
        ''' </summary>
        Private userNameField As String
        
        Private ownerNameField As String
        
        ''' <summary>
        ''' NotesDescription is a single string, independent of NbrNotes. The text can be present
        ''' while NbrNotes stays 0.
        ''' </summary>
        Private notesDescriptionField As String
        
        ''' <summary>
        ''' NbrFiles, NbrNotes, NbrEvents and NbrTasks are stored values only. Nothing in this class
        ''' recounts them, so they match the attached items only as of the last assignment.
        ''' </summary>
        Private nbrFilesField As Integer
        
        ''' <summary>
        ''' The count fields accept negative values. A NbrNotes of -1 is stored and serialized like
        ''' any other number.
        ''' </summary>
        Private nbrNotesField As Integer
        
        Private nbrEventsField As Integer
        
        Private nbrTasksField As Integer
        
        Private folderNameField As String
        
        ''' <summary>
        ''' Once any member has an explicit Order, XmlSerializer requires every serialized member of
        ''' the type to have one, each unique. Otherwise it throws InvalidOperationException when
        ''' the serializer is built. Here the numbers run 0 to 55 and fix the element sequence on
        ''' the wire. A new property needs a number that puts it where the service's schema expects
        ''' it, which may mean renumbering the properties after it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BugId() As Integer
            Get
                ' Integer is a value type, so the getter returns a copy of the stored number.
                ' Changing that copy does not change the Bug.
                Return Me.bugIdField
            End Get
            Set
                Me.bugIdField = value
                ' The field is stored before the notification is raised, so a listener that reads
                ' BugId inside the handler sees the new number. There is no equality check:
                ' assigning the value it already holds still raises the notification.
                Me.RaisePropertyChanged("BugId")
            End Set
        End Property
        
        ''' <summary>
        ''' The element name comes from the property name, because XmlElementAttribute sets no
        ''' ElementName. Renaming Title would change the element name written and read on the wire,
        ''' and an incoming Title element would then match nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Title() As String
            Get
                ' The stored String reference is returned. Strings are immutable, so a caller
                ' cannot change the title through it.
                Return Me.titleField
            End Get
            Set
                ' Nothing, an empty string and whitespace are all kept as given. On reading, an
                ' empty Title element comes back as an empty string, not as Nothing.
                Me.titleField = value
                ' The name passed here is a plain literal that the compiler does not check.
                ' Renaming the property without editing this text keeps raising the old name.
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        ''' <summary>
        ''' While reading, XmlSerializer fills each property through its setter. Every element
        ''' present in a response therefore also passes through RaisePropertyChanged, and each of
        ''' the 56 Bug elements that is present makes its own call.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                ' The code is stored untouched. No trimming or change of case is applied before
                ' the notification.
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SeverityCode() As String
            Get
                Return Me.severityCodeField
            End Get
            Set
                Me.severityCodeField = value
                Me.RaisePropertyChanged("SeverityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PriorityCode() As String
            Get
                Return Me.priorityCodeField
            End Get
            Set
                Me.priorityCodeField = value
                Me.RaisePropertyChanged("PriorityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property SoftwareVersionCode() As String
            Get
                Return Me.softwareVersionCodeField
            End Get
            Set
                Me.softwareVersionCodeField = value
                Me.RaisePropertyChanged("SoftwareVersionCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property HowFoundCode() As String
            Get
                Return Me.howFoundCodeField
            End Get
            Set
                Me.howFoundCodeField = value
                Me.RaisePropertyChanged("HowFoundCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ModuleCode() As String
            Get
                Return Me.moduleCodeField
            End Get
            Set
                Me.moduleCodeField = value
                Me.RaisePropertyChanged("ModuleCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property FunctionalAreaCode() As String
            Get
                Return Me.functionalAreaCodeField
            End Get
            Set
                Me.functionalAreaCodeField = value
                Me.RaisePropertyChanged("FunctionalAreaCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property IssueCode() As String
            Get
                Return Me.issueCodeField
            End Get
            Set
                Me.issueCodeField = value
                Me.RaisePropertyChanged("IssueCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ResolutionCode() As String
            Get
                Return Me.resolutionCodeField
            End Get
            Set
                Me.resolutionCodeField = value
                Me.RaisePropertyChanged("ResolutionCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Integer elements are written as invariant digits with no separators. If a response's
        ''' AssigneeUserId text is not a valid Int32, such as 12.5 or 3000000000, deserialization
        ''' throws instead of storing a value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set
                ' Any Integer is accepted here, including 0 and negative ids, and no lookup of the
                ' user takes place.
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property OpenedBy() As Integer
            Get
                Return Me.openedByField
            End Get
            Set
                ' OpenedBy changes only this field. OpenedByName, OpenedByEmail and
                ' OpenedByCompany keep whatever they held.
                Me.openedByField = value
                Me.RaisePropertyChanged("OpenedBy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property ClosedBy() As Integer
            Get
                Return Me.closedByField
            End Get
            Set
                ' Assigning ClosedBy sets neither DateClosed nor ClosedByName. Each needs its own
                ' assignment if the three are to agree.
                Me.closedByField = value
                Me.RaisePropertyChanged("ClosedBy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property ResolvedBy() As Integer
            Get
                Return Me.resolvedByField
            End Get
            Set
                Me.resolvedByField = value
                Me.RaisePropertyChanged("ResolvedBy")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property StepsToRepro() As String
            Get
                Return Me.stepsToReproField
            End Get
            Set
                Me.stepsToReproField = value
                Me.RaisePropertyChanged("StepsToRepro")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ExpectedResults() As String
            Get
                Return Me.expectedResultsField
            End Get
            Set
                Me.expectedResultsField = value
                Me.RaisePropertyChanged("ExpectedResults")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property Resolution() As String
            Get
                Return Me.resolutionField
            End Get
            Set
                Me.resolutionField = value
                Me.RaisePropertyChanged("Resolution")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property TypeCode() As String
            Get
                Return Me.typeCodeField
            End Get
            Set
                Me.typeCodeField = value
                Me.RaisePropertyChanged("TypeCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property OriginCode() As String
            Get
                Return Me.originCodeField
            End Get
            Set
                Me.originCodeField = value
                Me.RaisePropertyChanged("OriginCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property TestCaseId() As Integer
            Get
                Return Me.testCaseIdField
            End Get
            Set
                ' Setting TestCaseId copies nothing from a TestCase object. Title, ExpectedResults
                ' and the other fields of this Bug stay as they were.
                Me.testCaseIdField = value
                Me.RaisePropertyChanged("TestCaseId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property FolderId() As Integer
            Get
                Return Me.folderIdField
            End Get
            Set
                Me.folderIdField = value
                Me.RaisePropertyChanged("FolderId")
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal elements are written with a period as the separator, whatever the machine's
        ''' culture. 1.5 goes out as 1.5 even where the local format would show 1,5.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property EstHrs() As Decimal
            Get
                Return Me.estHrsField
            End Get
            Set
                ' Negative hours are stored as given, because no lower bound of zero is applied.
                Me.estHrsField = value
                Me.RaisePropertyChanged("EstHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property EstStart() As Date
            Get
                Return Me.estStartField
            End Get
            Set
                ' The assigned value keeps its Kind. No conversion to Utc or Local happens before
                ' it is stored.
                Me.estStartField = value
                Me.RaisePropertyChanged("EstStart")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property EstFinish() As Date
            Get
                Return Me.estFinishField
            End Get
            Set
                Me.estFinishField = value
                Me.RaisePropertyChanged("EstFinish")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property PctComplete() As Integer
            Get
                Return Me.pctCompleteField
            End Get
            Set
                ' Setting PctComplete to 100 leaves ActFinish, ActHrs and StatusCode as they were.
                ' Completion is not inferred from this number.
                Me.pctCompleteField = value
                Me.RaisePropertyChanged("PctComplete")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property ActHrs() As Decimal
            Get
                Return Me.actHrsField
            End Get
            Set
                Me.actHrsField = value
                Me.RaisePropertyChanged("ActHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property ActStart() As Date
            Get
                Return Me.actStartField
            End Get
            Set
                Me.actStartField = value
                Me.RaisePropertyChanged("ActStart")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property ActFinish() As Date
            Get
                Return Me.actFinishField
            End Get
            Set
                Me.actFinishField = value
                Me.RaisePropertyChanged("ActFinish")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property EstHrsRemaining() As Decimal
            Get
                Return Me.estHrsRemainingField
            End Get
            Set
                ' The value is stored without comparing it to EstHrs. With EstHrs 8, an
                ' EstHrsRemaining of 12 is kept as 12.
                Me.estHrsRemainingField = value
                Me.RaisePropertyChanged("EstHrsRemaining")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
        Public Property ActualResults() As String
            Get
                Return Me.actualResultsField
            End Get
            Set
                Me.actualResultsField = value
                Me.RaisePropertyChanged("ActualResults")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property DateOpened() As Date
            Get
                Return Me.dateOpenedField
            End Get
            Set
                Me.dateOpenedField = value
                Me.RaisePropertyChanged("DateOpened")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property DateResolved() As Date
            Get
                Return Me.dateResolvedField
            End Get
            Set
                Me.dateResolvedField = value
                Me.RaisePropertyChanged("DateResolved")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property DateClosed() As Date
            Get
                Return Me.dateClosedField
            End Get
            Set
                Me.dateClosedField = value
                Me.RaisePropertyChanged("DateClosed")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                ' Assigning DateUpdated raises a notification for DateUpdated only. No other
                ' property is marked as changed.
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                ' Changing ProjId leaves FolderId, FolderName and every other field as they were.
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>  _
        Public Property OriginalId() As Integer
            Get
                Return Me.originalIdField
            End Get
            Set
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=41)>  _
        Public Property ImportId() As Integer
            Get
                Return Me.importIdField
            End Get
            Set
                Me.importIdField = value
                Me.RaisePropertyChanged("ImportId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=42)>  _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set
                ' Assigning the name neither looks up nor changes AssigneeUserId.
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=43)>  _
        Public Property OpenedByName() As String
            Get
                Return Me.openedByNameField
            End Get
            Set
                Me.openedByNameField = value
                Me.RaisePropertyChanged("OpenedByName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=44)>  _
        Public Property OpenedByEmail() As String
            Get
                Return Me.openedByEmailField
            End Get
            Set
                ' The email text is stored with no trimming or lower-casing. Two addresses that
                ' differ only in case are different values here.
                Me.openedByEmailField = value
                Me.RaisePropertyChanged("OpenedByEmail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=45)>  _
        Public Property OpenedByCompany() As String
            Get
                Return Me.openedByCompanyField
            End Get
            Set
                Me.openedByCompanyField = value
                Me.RaisePropertyChanged("OpenedByCompany")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=46)>  _
        Public Property ClosedByName() As String
            Get
                Return Me.closedByNameField
            End Get
            Set
                Me.closedByNameField = value
                Me.RaisePropertyChanged("ClosedByName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=47)>  _
        Public Property ResolvedByName() As String
            Get
                Return Me.resolvedByNameField
            End Get
            Set
                Me.resolvedByNameField = value
                Me.RaisePropertyChanged("ResolvedByName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=48)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=49)>  _
        Public Property OwnerName() As String
            Get
                Return Me.ownerNameField
            End Get
            Set
                Me.ownerNameField = value
                Me.RaisePropertyChanged("OwnerName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=50)>  _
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
        ''' NbrFiles through NbrTasks take Orders 51 to 54, one after another. Placing a new count
        ''' among them would push FolderName past 55.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=51)>  _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set
                ' After reading, a count of 0 cannot be told apart from a missing NbrFiles
                ' element.
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=54)>  _
        Public Property NbrTasks() As Integer
            Get
                Return Me.nbrTasksField
            End Get
            Set
                Me.nbrTasksField = value
                Me.RaisePropertyChanged("NbrTasks")
            End Set
        End Property
        
        ''' <summary>
        ''' FolderName is the last element, at Order 55. A property added after it takes Order 56
        ''' and leaves every earlier number unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=55)>  _
        Public Property FolderName() As String
            Get
                Return Me.folderNameField
            End Get
            Set
                ' Setting FolderName does not change FolderId. The pair agrees only if the caller
                ' sets both.
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' TestCase follows the same pattern as Bug: XML element properties in the same namespace, each
    ''' setter storing the value and then raising a notification, with no validation. Order numbers
    ''' belong to each type separately. FolderId is Order 23 in Bug but 11 here. A property copied
    ''' from one class to the other must be renumbered to fit this type's sequence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.pragmaticsw.com/")>  _
    Public Class TestCase
        Inherits brateRo.ZALNETIA.psWS.Custom
        
        ''' <summary>
        ''' A new TestCase has TestCaseId 0. That is the same value produced by a response without
        ''' this element.
        ''' </summary>
        Private testCaseIdField As Integer
        
        ''' <summary>
        ''' Title, StatusCode and the other names shared with Bug are separate members of a separate
        ''' type. Setting a Bug's Title has no effect on any TestCase.
        ''' </summary>
        Private titleField As String
        
        ''' <summary>
        ''' StatusCode is free text here too, with no list of allowed values. This class does not
        ''' compare the codes used by a TestCase with those used by a Bug.
        ''' </summary>
        Private statusCodeField As String
        
        ''' <summary>
        ''' FunctSpecId and FunctSpecTitle form an id and text pair that nothing keeps in step.
        ''' Changing the id leaves the title as it was.
        ''' </summary>
        Private functSpecIdField As Integer
        
        ''' <summary>
        ''' Grouping and SubGrouping are independent strings. Nothing checks that a SubGrouping
        ''' belongs under its Grouping, and either one may be Nothing while the other is set.
        ''' </summary>
        Private groupingField As String
        
        Private subGroupingField As String
        
        ''' <summary>
        ''' Keywords is a single string. Nothing here splits it on commas or spaces, so "a,b" and
        ''' "a, b" are different values.
        ''' </summary>
        Private keywordsField As String
        
        ''' <summary>
        ''' Steps has a different name from Bug's StepsToRepro, so its element name differs too.
        ''' Moving text between a Bug and a TestCase needs an explicit assignment.
        ''' </summary>
        Private stepsField As String
        
        ''' <summary>
        ''' ExpectedResults is compared with nothing here. ActualResults, at Order 21, is stored
        ''' separately.
        ''' </summary>
        Private expectedResultsField As String
        
        ''' <summary>
        ''' OwnerUserId and AssigneeUserId are separate Integers, and both default to 0.
        ''' </summary>
        Private ownerUserIdField As Integer
        
        Private assigneeUserIdField As Integer
        
        ''' <summary>
        ''' FolderId and FolderName are not kept in step. Changing the id leaves the old name in
        ''' place until the name is set too.
        ''' </summary>
        Private folderIdField As Integer
        
        ''' <summary>
        ''' As in Bug, EstHrs, ActHrs and EstHrsRemaining are independent Decimals. Setting one
        ''' never changes the others.
        ''' </summary>
        Private estHrsField As Decimal
        
        ''' <summary>
        ''' No check keeps EstFinish on or after EstStart.
        ''' </summary>
        Private estStartField As Date
        
        Private estFinishField As Date
        
        ''' <summary>
        ''' No 0 to 100 bound is applied. Any Integer is stored.
        ''' </summary>
        Private pctCompleteField As Integer
        
        ''' <summary>
        ''' Each assignment replaces ActHrs rather than adding to it. Logging 2 more hours after 3
        ''' means setting ActHrs to 5.
        ''' </summary>
        Private actHrsField As Decimal
        
        ''' <summary>
        ''' ActStart and ActFinish have no ordering rule between them.
        ''' </summary>
        Private actStartField As Date
        
        Private actFinishField As Date
        
        Private estHrsRemainingField As Decimal
        
        ''' <summary>
        ''' This is stored as plain text. No path format is checked here, and Nothing leaves the
        ''' element out of the XML.
        ''' </summary>
        Private automationScriptUNCField As String
        
        ''' <summary>
        ''' Storing text here changes neither StatusCode nor PctComplete.
        ''' </summary>
        Private actualResultsField As String
        
        ''' <summary>
        ''' This is not kept in step with AssigneeUserId, and OwnerName is not kept in step with
        ''' OwnerUserId. Each is changed only by its own setter.
        ''' </summary>
        Private assignedToNameField As String
        
        ''' <summary>
        ''' Unset dates are Date.MinValue and are still serialized. The Kind of each value decides
        ''' whether an offset is written.
        ''' </summary>
        Private dateCreatedField As Date
        
        ''' <summary>
        ''' No setter in this class stamps DateUpdated. It changes only when it is assigned.
        ''' </summary>
        Private dateUpdatedField As Date
        
        Private folderNameField As String
        
        ''' <summary>
        ''' FunctSpecTitle is not read from FunctSpecId. Each holds whatever was last assigned to
        ''' it.
        ''' </summary>
        Private functSpecTitleField As String
        
        ''' <summary>
        ''' ImportId and OriginalId are plain Integers with no link to TestCaseId.
        ''' </summary>
        Private importIdField As Integer
        
        ''' <summary>
        ''' These counts are plain stored values. Nothing in this class recomputes them.
        ''' </summary>
        Private nbrEventsField As Integer
        
        ''' <summary>
        ''' Here the counts run NbrEvents, NbrFiles, NbrNotes, NbrTasks at Orders 28 to 31. Bug puts
        ''' NbrFiles first and NbrEvents third, so the two types write their counts in different
        ''' element sequences.
        ''' </summary>
        Private nbrFilesField As Integer
        
        Private nbrNotesField As Integer
        
        Private nbrTasksField As Integer
        
        ''' <summary>
        ''' NotesDescription is independent of NbrNotes. Text may be present while the count is 0.
        ''' </summary>
        Private notesDescriptionField As String
        
        Private originalIdField As Integer
        
        Private ownerNameField As String
        
        ''' <summary>
        ''' ProjId is not checked against FolderId or FunctSpecId.
        ''' </summary>
        Private projIdField As Integer
        
        ''' <summary>
        ''' UpdateUserId is filled only by assignment. The setters do not record who made a change.
        ''' </summary>
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' UserName has no tie to UpdateUserId or OwnerUserId.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' As in Bug, every serialized member must carry a unique Order, here 0 to 37. Those
        ''' numbers, not the order of declarations, decide the element sequence the serializer
        ''' writes and expects.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TestCaseId() As Integer
            Get
                Return Me.testCaseIdField
            End Get
            Set
                Me.testCaseIdField = value
                ' The field is assigned before the notification, so handlers read the new
                ' TestCaseId. The notification fires even when the value is unchanged.
                Me.RaisePropertyChanged("TestCaseId")
            End Set
        End Property
        
        ''' <summary>
        ''' Title is Order 1 here, as it is in Bug, and StatusCode is Order 2 in both. From Order 3
        ''' onward the two element sequences diverge.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                ' Nothing drops the element. An empty string writes an empty element, which reads
                ' back as an empty string.
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' FunctSpecId is a bare Integer. 0 stands for both unset and absent, and the spec is not
        ''' looked up here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property FunctSpecId() As Integer
            Get
                Return Me.functSpecIdField
            End Get
            Set
                Me.functSpecIdField = value
                Me.RaisePropertyChanged("FunctSpecId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Grouping() As String
            Get
                Return Me.groupingField
            End Get
            Set
                Me.groupingField = value
                Me.RaisePropertyChanged("Grouping")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property SubGrouping() As String
            Get
                Return Me.subGroupingField
            End Get
            Set
                Me.subGroupingField = value
                Me.RaisePropertyChanged("SubGrouping")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Keywords() As String
            Get
                Return Me.keywordsField
            End Get
            Set
                Me.keywordsField = value
                Me.RaisePropertyChanged("Keywords")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Steps() As String
            Get
                Return Me.stepsField
            End Get
            Set
                ' The steps text is stored whole. No trimming, splitting or renumbering is done
                ' before the notification.
                Me.stepsField = value
                Me.RaisePropertyChanged("Steps")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ExpectedResults() As String
            Get
                Return Me.expectedResultsField
            End Get
            Set
                Me.expectedResultsField = value
                Me.RaisePropertyChanged("ExpectedResults")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property FolderId() As Integer
            Get
                Return Me.folderIdField
            End Get
            Set
                Me.folderIdField = value
                Me.RaisePropertyChanged("FolderId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property EstHrs() As Decimal
            Get
                Return Me.estHrsField
            End Get
            Set
                ' Zero or negative estimates are stored as given.
                Me.estHrsField = value
                Me.RaisePropertyChanged("EstHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property EstStart() As Date
            Get
                Return Me.estStartField
            End Get
            Set
                ' The assigned Date keeps its Kind. No conversion to Utc or Local is applied here.
                Me.estStartField = value
                Me.RaisePropertyChanged("EstStart")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property EstFinish() As Date
            Get
                Return Me.estFinishField
            End Get
            Set
                Me.estFinishField = value
                Me.RaisePropertyChanged("EstFinish")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property PctComplete() As Integer
            Get
                Return Me.pctCompleteField
            End Get
            Set
                ' A PctComplete of 100 does not set ActFinish or change StatusCode. The values
                ' move independently.
                Me.pctCompleteField = value
                Me.RaisePropertyChanged("PctComplete")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ActHrs() As Decimal
            Get
                Return Me.actHrsField
            End Get
            Set
                Me.actHrsField = value
                Me.RaisePropertyChanged("ActHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ActStart() As Date
            Get
                Return Me.actStartField
            End Get
            Set
                Me.actStartField = value
                Me.RaisePropertyChanged("ActStart")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property ActFinish() As Date
            Get
                Return Me.actFinishField
            End Get
            Set
                Me.actFinishField = value
                Me.RaisePropertyChanged("ActFinish")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property EstHrsRemaining() As Decimal
            Get
                Return Me.estHrsRemainingField
            End Get
            Set
                Me.estHrsRemainingField = value
                Me.RaisePropertyChanged("EstHrsRemaining")
            End Set
        End Property
        
        ''' <summary>
        ''' AutomationScriptUNC is written as plain text. Nothing here opens, resolves or tests the
        ''' path.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property AutomationScriptUNC() As String
            Get
                Return Me.automationScriptUNCField
            End Get
            Set
                ' Backslashes are ordinary characters in both XML and VB strings, so a path full
                ' of them is written unchanged, with no escaping.
                Me.automationScriptUNCField = value
                Me.RaisePropertyChanged("AutomationScriptUNC")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property ActualResults() As String
            Get
                Return Me.actualResultsField
            End Get
            Set
                Me.actualResultsField = value
                Me.RaisePropertyChanged("ActualResults")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set
                ' Assigning the name leaves AssigneeUserId untouched.
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                ' DateCreated is not stamped when a TestCase is constructed. A new instance holds
                ' Date.MinValue until a value is set.
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property FolderName() As String
            Get
                Return Me.folderNameField
            End Get
            Set
                ' FolderName changes without touching FolderId.
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property FunctSpecTitle() As String
            Get
                Return Me.functSpecTitleField
            End Get
            Set
                ' FunctSpecTitle changes without touching FunctSpecId.
                Me.functSpecTitleField = value
                Me.RaisePropertyChanged("FunctSpecTitle")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property ImportId() As Integer
            Get
                Return Me.importIdField
            End Get
            Set
                Me.importIdField = value
                Me.RaisePropertyChanged("ImportId")
            End Set
        End Property
        
        ''' <summary>
        ''' NbrEvents, at Order 28, is the first of the four counts here. In Bug it comes third, at
        ''' Order 53.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property NbrEvents() As Integer
            Get
                Return Me.nbrEventsField
            End Get
            Set
                Me.nbrEventsField = value
                Me.RaisePropertyChanged("NbrEvents")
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
        Public Property NbrNotes() As Integer
            Get
                Return Me.nbrNotesField
            End Get
            Set
                Me.nbrNotesField = value
                Me.RaisePropertyChanged("NbrNotes")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property NbrTasks() As Integer
            Get
                Return Me.nbrTasksField
            End Get
            Set
                Me.nbrTasksField = value
                Me.RaisePropertyChanged("NbrTasks")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property OriginalId() As Integer
            Get
                Return Me.originalIdField
            End Get
            Set
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property OwnerName() As String
            Get
                Return Me.ownerNameField
            End Get
            Set
                ' OwnerName does not follow OwnerUserId. The two agree only if both are assigned.
                Me.ownerNameField = value
                Me.RaisePropertyChanged("OwnerName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>  _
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
        ''' UserName is the last element, at Order 37. A property appended after it takes Order 38
        ''' and leaves the rest unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' TestConfiguration follows the same pattern: XML element properties in the service namespace,
    ''' Order 0 to 19, and setters that store the value and then raise a notification without
    ''' comparing or validating.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.pragmaticsw.com/")>  _
    Public Class TestConfiguration
        Inherits brateRo.ZALNETIA.psWS.Custom
        
        ''' <summary>
        ''' ConfigId is the first element, at Order 0. A new instance holds 0, the same value a
        ''' missing element gives.
        ''' </summary>
        Private configIdField As Integer
        
        ''' <summary>
        ''' ProjId and FolderId are not checked against each other.
        ''' </summary>
        Private projIdField As Integer
        
        Private folderIdField As Integer
        
        ''' <summary>
        ''' ConfigurationName is this type's name text. There is no Title property here, so code
        ''' written against the Title of Bug or TestCase does not carry over.
        ''' </summary>
        Private configurationNameField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Because IsActive is a String, values such as "Y", "true" and "1" all stay distinct, and
        ''' none of them is treated as equal to another.
        ''' </summary>
        Private isActiveField As String
        
        ''' <summary>
        ''' CreateUserId and UpdateUserId are independent Integers, with 0 for both unset and
        ''' absent. Nothing here fills them from OwnerUserId or UserName.
        ''' </summary>
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' An unset DateCreated or DateUpdated is Date.MinValue and is still written as an element,
        ''' so it cannot be told apart from a real earliest date.
        ''' </summary>
        Private dateCreatedField As Date
        
        ''' <summary>
        ''' DateUpdated is not refreshed when other properties change.
        ''' </summary>
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' OwnerUserId is separate from CreateUserId. Creator and owner may differ, and neither
        ''' value is copied to the other.
        ''' </summary>
        Private ownerUserIdField As Integer
        
        ''' <summary>
        ''' OriginalId and ImportId are plain Integers with no link to ConfigId.
        ''' </summary>
        Private originalIdField As Integer
        
        Private importIdField As Integer
        
        ''' <summary>
        ''' This is not tied to OwnerUserId. Changing the id leaves the name as it was.
        ''' </summary>
        Private ownerNameField As String
        
        ''' <summary>
        ''' This is a separate count from NbrFiles. Setting one leaves the other unchanged, and
        ''' nothing here checks that this count does not exceed NbrFiles.
        ''' </summary>
        Private nbrFilesNotSecuredField As Integer
        
        ''' <summary>
        ''' FolderName is not kept in step with FolderId.
        ''' </summary>
        Private folderNameField As String
        
        ''' <summary>
        ''' UserName has no tie to any id field in this class.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' TestConfiguration has NbrFiles and NbrNotes but, unlike Bug and TestCase, no NbrEvents
        ''' or NbrTasks. Code that handles all three types cannot read those two counts from this
        ''' one.
        ''' </summary>
        Private nbrFilesField As Integer
        
        Private nbrNotesField As Integer
        
        ''' <summary>
        ''' NotesDescription is independent of NbrNotes.
        ''' </summary>
        Private notesDescriptionField As String
        
        ''' <summary>
        ''' ConfigId is Order 0 and FolderId Order 2, so the element positions here match neither
        ''' Bug nor TestCase.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ConfigId() As Integer
            Get
                Return Me.configIdField
            End Get
            Set
                Me.configIdField = value
                ' The store comes before the notification, and no equality check is made, so
                ' reassigning the same ConfigId still notifies listeners.
                Me.RaisePropertyChanged("ConfigId")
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
        Public Property ConfigurationName() As String
            Get
                Return Me.configurationNameField
            End Get
            Set
                ' No uniqueness check is made, so two configurations may carry the same name.
                Me.configurationNameField = value
                Me.RaisePropertyChanged("ConfigurationName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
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
        ''' IsActive is a String, not a Boolean. Whatever text the service sends round-trips
        ''' unchanged, and no parsing into a flag happens here. A value of Nothing drops the element
        ''' from the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property IsActive() As String
            Get
                Return Me.isActiveField
            End Get
            Set
                ' The text is stored exactly as given, so "True" and "true" are still different
                ' values after a round trip.
                Me.isActiveField = value
                Me.RaisePropertyChanged("IsActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property CreateUserId() As Integer
            Get
                Return Me.createUserIdField
            End Get
            Set
                ' CreateUserId keeps its value when UpdateUserId is assigned, and the reverse is
                ' also true.
                Me.createUserIdField = value
                Me.RaisePropertyChanged("CreateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                ' Changing OwnerUserId leaves OwnerName as it was.
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property OriginalId() As Integer
            Get
                Return Me.originalIdField
            End Get
            Set
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property ImportId() As Integer
            Get
                Return Me.importIdField
            End Get
            Set
                Me.importIdField = value
                Me.RaisePropertyChanged("ImportId")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property NbrFilesNotSecured() As Integer
            Get
                Return Me.nbrFilesNotSecuredField
            End Get
            Set
                Me.nbrFilesNotSecuredField = value
                Me.RaisePropertyChanged("NbrFilesNotSecured")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property FolderName() As String
            Get
                Return Me.folderNameField
            End Get
            Set
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property NbrNotes() As Integer
            Get
                Return Me.nbrNotesField
            End Get
            Set
                Me.nbrNotesField = value
                Me.RaisePropertyChanged("NbrNotes")
            End Set
        End Property
        
        ''' <summary>
        ''' NotesDescription is the last element, at Order 19. A property added after it would take
        ''' Order 20.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set
                ' The text is stored whole, with no trimming, before the notification.
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property
    End Class
    
End Namespace
