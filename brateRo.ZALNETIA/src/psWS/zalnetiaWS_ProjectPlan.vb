Imports brateRo.Common


Namespace psWS

#Region " Class: ProjectPlanTask "

    ''' <summary>
    ''' Record for one task row of a project plan, sent to and read from the web service as XML. The
    ''' XmlType namespace must match the one the service uses for this type. If it differs, the
    ''' XmlSerializer stops matching incoming elements and every property keeps its default.
    ''' DebuggerStepThrough makes Step Into pass over these accessors. Serializable allows binary
    ''' serialization of the private fields, so renaming a field changes that form even when the XML
    ''' stays the same.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class ProjectPlanTask
        Inherits Custom

        ''' <summary>
        ''' Fields hold raw values with no validation. Value-type fields start at their defaults (0,
        ''' 0D, Date.MinValue) and keep them when the service's XML leaves an element out.
        ''' </summary>
        Private taskIdField As Integer
        ''' <summary>
        ''' A String left as Nothing is omitted from the XML output, because these elements do not
        ''' set IsNullable. A zero-length string is written as an empty element instead.
        ''' </summary>
        Private taskNameField As String
        ''' <summary>
        ''' ProjPlanId is a plain number with no link to any plan object here. A response that omits
        ''' it leaves 0, which cannot be told apart from a plan sent as 0.
        ''' </summary>
        Private projPlanIdField As Integer
        ''' <summary>
        ''' Backs Indent. If the element's text is not a whole number, or lies outside the Int32
        ''' range, the XmlSerializer fails the whole read rather than storing a default here.
        ''' </summary>
        Private indentField As Integer
        ''' <summary>
        ''' Flags such as IsParent, IsExpanded, IsBillable, IsActive and IsEstFinishOverriden are
        ''' kept as String, not Boolean. Whatever text the service sends is stored and returned
        ''' unchanged, with no conversion or check.
        ''' </summary>
        Private isParentField As String
        ''' <summary>
        ''' Like isParentField, this holds raw text. An empty element in the response reads as a
        ''' zero-length string, while a missing element leaves Nothing. Code that tests the flag has
        ''' to allow for both.
        ''' </summary>
        Private isExpandedField As String
        ''' <summary>
        ''' Holds the sequence number exactly as received. This object sees only its own row, so
        ''' nothing stops two tasks in a list from carrying the same SeqNum.
        ''' </summary>
        Private seqNumField As Integer
        ''' <summary>
        ''' Kept as text, so whatever form the service sends survives a round trip unchanged.
        ''' Setting it to Nothing drops the PredNum element from the next request.
        ''' </summary>
        Private predNumField As String
        ''' <summary>
        ''' Dates in this class are plain Date, not Nullable. A date the service leaves out reads
        ''' back as Date.MinValue and is written back as that value rather than omitted. A caller
        ''' cannot tell an absent date from Date.MinValue.
        ''' </summary>
        Private estStartField As Date
        ''' <summary>
        ''' No rule keeps EstFinish on or after EstStart. A finish earlier than the start is stored
        ''' and sent back as given.
        ''' </summary>
        Private estFinishField As Date
        ''' <summary>
        ''' Hours and costs are Decimal, which the XmlSerializer writes in invariant culture. For
        ''' example, 7.5 hours goes out as 7.5 regardless of the machine's regional settings.
        ''' </summary>
        Private estHrsField As Decimal
        ''' <summary>
        ''' Internal and external cost are separate elements. Nothing here sums them or keeps either
        ''' in step with the hours.
        ''' </summary>
        Private estCostIntField As Decimal
        Private estCostExtField As Decimal
        ''' <summary>
        ''' The actual dates, hours and costs mirror the estimate fields one for one, with no link
        ''' between them. Setting ActHrs to 12 while EstHrs is 8 changes neither EstHrs nor
        ''' EstHrsRemaining.
        ''' </summary>
        Private actStartField As Date
        Private actFinishField As Date
        Private actHrsField As Decimal
        Private actCostIntField As Decimal
        Private actCostExtField As Decimal
        ''' <summary>
        ''' RequestedBy is text, while AssigneeUserId and OwnerUserId are numbers. The same person
        ''' can therefore appear in different forms, and nothing in this class reconciles them.
        ''' </summary>
        Private requestedByField As String
        Private assigneeUserIdField As Integer
        ''' <summary>
        ''' Codes such as PriorityCode are stored without a lookup or a list of allowed values.
        ''' Whatever text arrives is passed back on the next send.
        ''' </summary>
        Private priorityCodeField As String
        Private pctCompleteField As Integer
        Private descriptionField As String
        ''' <summary>
        ''' Reference numbers such as FunctSpecId, ImportId and OriginalId hold 0 when their element
        ''' is missing. Nothing here checks that the referenced record exists.
        ''' </summary>
        Private functSpecIdField As Integer
        Private isBillableField As String
        Private estHrsRemainingField As Decimal
        Private linkedItemCodeField As String
        Private linkedItemIdField As Integer
        ''' <summary>
        ''' AssignedToName is its own element beside AssigneeUserId. Changing AssigneeUserId does
        ''' not refresh this name, so the two can disagree until a new row is read.
        ''' </summary>
        Private assignedToNameField As String
        ''' <summary>
        ''' DateCreated and DateUpdated are ordinary writable properties, and a caller's new values
        ''' go out in the next request. The XmlSerializer writes each Date according to its Kind: a
        ''' Utc value gets a Z suffix, a Local value an offset, and an Unspecified value neither.
        ''' </summary>
        Private dateCreatedField As Date
        Private dateUpdatedField As Date
        Private importIdField As Integer
        ''' <summary>
        ''' Another text flag. When IsActive is left as Nothing, the request carries no IsActive
        ''' element at all, not an empty one.
        ''' </summary>
        Private isActiveField As String
        ''' <summary>
        ''' The spelling stands as written and also forms the XML element name, because no
        ''' ElementName is given. Changing the spelling would stop this field matching the element
        ''' the service sends.
        ''' </summary>
        Private isEstFinishOverridenField As String
        Private linkedItemField As String
        Private linkedItemTitleField As String
        ''' <summary>
        ''' Counts are signed Integers, so a negative value from the service is stored as is.
        ''' </summary>
        Private nbrEventsField As Integer
        Private nbrFilesField As Integer
        Private nbrNotesField As Integer
        ''' <summary>
        ''' NotesDescription and Description are separate elements. Setting one leaves the other
        ''' unchanged.
        ''' </summary>
        Private notesDescriptionField As String
        Private originalIdField As Integer
        ''' <summary>
        ''' OwnerName and OwnerUserId follow the same pattern as AssignedToName and AssigneeUserId:
        ''' the name and the number are kept apart and never synchronized here.
        ''' </summary>
        Private ownerNameField As String
        Private ownerUserIdField As Integer
        ''' <summary>
        ''' ProjId and ProjPlanId are both present, and this class does not check that the plan
        ''' belongs to the project.
        ''' </summary>
        Private projIdField As Integer
        Private projPlanNameField As String
        ''' <summary>
        ''' UpdateUserId holds whatever the caller or the service supplies. No code here stamps it,
        ''' or DateUpdated, when another property changes.
        ''' </summary>
        Private updateUserIdField As Integer
        ''' <summary>
        ''' UserName is separate from OwnerName and AssignedToName, and none of the three is derived
        ''' from another.
        ''' </summary>
        Private userNameField As String

        ''' <summary>
        ''' The XmlSerializer needs this public parameterless constructor to create instances while
        ''' reading a response. Removing it, or leaving only constructors with parameters, breaks
        ''' deserialization of this type.
        ''' </summary>
        Public Sub New()
            ' Runs the Custom base constructor before anything else. There are no field
            ' initializers, so every field stays at its default until the XmlSerializer or a
            ' caller assigns the properties, and each of those assignments goes through
            ' RaisePropertyChanged from Custom.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Every property carries an explicit Order. Once one serialized member of a type uses
        ''' Order, the XmlSerializer requires it on all of them. It writes and expects the elements
        ''' in this numeric sequence. A new property needs a number that fits the service's element
        ''' sequence, and no two may share a number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property TaskId() As Integer
            Get
                ' Getters only return the stored field. Nothing is computed or cached, and reading
                ' a property neither changes state nor calls RaisePropertyChanged.
                Return Me.taskIdField
            End Get
            Set(ByVal value As Integer)
                ' The field is written before RaisePropertyChanged is called, so anything that
                ' call triggers and that reads TaskId already sees the new value. Swapping the two
                ' lines would expose the old value during the notification.
                Me.taskIdField = value
                ' The notification is raised on every assignment, even when the new value equals
                ' the old one. It also fires for each element the XmlSerializer reads, because
                ' deserialization goes through these setters.
                Me.RaisePropertyChanged("TaskId")
            End Set
        End Property

        ''' <summary>
        ''' No ElementName is given, so the element is named TaskName, exactly as the property is
        ''' spelled, and matching is case-sensitive. Renaming the property renames the element, and
        ''' the service's TaskName element would then be skipped as unknown when reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property TaskName() As String
            Get
                Return Me.taskNameField
            End Get
            Set(ByVal value As String)
                Me.taskNameField = value
                ' The name passed here is a string literal and must stay identical to the property
                ' name. Renaming the property does not update it, and listeners would then receive
                ' the old name.
                Me.RaisePropertyChanged("TaskName")
            End Set
        End Property

        ''' <summary>
        ''' Value types have no companion Specified member here, so ProjPlanId is always written, as
        ''' 0 if never set. Unlike a Nothing string, it cannot be left out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property ProjPlanId() As Integer
            Get
                Return Me.projPlanIdField
            End Get
            Set(ByVal value As Integer)
                Me.projPlanIdField = value
                Me.RaisePropertyChanged("ProjPlanId")
            End Set
        End Property

        ''' <summary>
        ''' Indent is stored as given, with no lower or upper bound and no check against IsParent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
        Public Property Indent() As Integer
            Get
                Return Me.indentField
            End Get
            Set(ByVal value As Integer)
                Me.indentField = value
                Me.RaisePropertyChanged("Indent")
            End Set
        End Property

        ''' <summary>
        ''' The flag text is never compared anywhere in this class. What its values mean is decided
        ''' outside this record.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
        Public Property IsParent() As String
            Get
                Return Me.isParentField
            End Get
            Set(ByVal value As String)
                Me.isParentField = value
                Me.RaisePropertyChanged("IsParent")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)> _
        Public Property IsExpanded() As String
            Get
                Return Me.isExpandedField
            End Get
            Set(ByVal value As String)
                Me.isExpandedField = value
                Me.RaisePropertyChanged("IsExpanded")
            End Set
        End Property

        ''' <summary>
        ''' SeqNum and PredNum are independent. PredNum is a String, so its content is passed
        ''' through without parsing or checking against other tasks' SeqNum.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)> _
        Public Property SeqNum() As Integer
            Get
                Return Me.seqNumField
            End Get
            Set(ByVal value As Integer)
                Me.seqNumField = value
                Me.RaisePropertyChanged("SeqNum")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)> _
        Public Property PredNum() As String
            Get
                Return Me.predNumField
            End Get
            Set(ByVal value As String)
                Me.predNumField = value
                Me.RaisePropertyChanged("PredNum")
            End Set
        End Property

        ''' <summary>
        ''' An unset EstStart is still sent, as 0001-01-01T00:00:00, which is how Date.MinValue with
        ''' Unspecified Kind is written. The element is present even when no start was ever
        ''' assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)> _
        Public Property EstStart() As Date
            Get
                Return Me.estStartField
            End Get
            Set(ByVal value As Date)
                Me.estStartField = value
                Me.RaisePropertyChanged("EstStart")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)> _
        Public Property EstFinish() As Date
            Get
                Return Me.estFinishField
            End Get
            Set(ByVal value As Date)
                Me.estFinishField = value
                Me.RaisePropertyChanged("EstFinish")
            End Set
        End Property

        ''' <summary>
        ''' Decimal keeps the scale it was given. 7.50 assigned here is written as 7.50, and 7.5 as
        ''' 7.5. Both read back as equal Decimal values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)> _
        Public Property EstHrs() As Decimal
            Get
                Return Me.estHrsField
            End Get
            Set(ByVal value As Decimal)
                Me.estHrsField = value
                Me.RaisePropertyChanged("EstHrs")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)> _
        Public Property EstCostInt() As Decimal
            Get
                Return Me.estCostIntField
            End Get
            Set(ByVal value As Decimal)
                Me.estCostIntField = value
                Me.RaisePropertyChanged("EstCostInt")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)> _
        Public Property EstCostExt() As Decimal
            Get
                Return Me.estCostExtField
            End Get
            Set(ByVal value As Decimal)
                Me.estCostExtField = value
                Me.RaisePropertyChanged("EstCostExt")
            End Set
        End Property

        ''' <summary>
        ''' An actual start that was never set reads as Date.MinValue. Because this is not Nullable,
        ''' code checking whether work has started cannot test for Nothing and has to compare
        ''' against that value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)> _
        Public Property ActStart() As Date
            Get
                Return Me.actStartField
            End Get
            Set(ByVal value As Date)
                Me.actStartField = value
                Me.RaisePropertyChanged("ActStart")
            End Set
        End Property

        ''' <summary>
        ''' Nothing requires ActFinish to fall after ActStart, and no duration or hours are derived
        ''' from the two dates.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)> _
        Public Property ActFinish() As Date
            Get
                Return Me.actFinishField
            End Get
            Set(ByVal value As Date)
                Me.actFinishField = value
                Me.RaisePropertyChanged("ActFinish")
            End Set
        End Property

        ''' <summary>
        ''' ActHrs is independent of ActStart and ActFinish. Only the assigned number is kept; no
        ''' hours are worked out from the dates.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)> _
        Public Property ActHrs() As Decimal
            Get
                Return Me.actHrsField
            End Get
            Set(ByVal value As Decimal)
                Me.actHrsField = value
                Me.RaisePropertyChanged("ActHrs")
            End Set
        End Property

        ''' <summary>
        ''' Costs accept negative and fractional values within Decimal's 28 to 29 significant
        ''' digits. An XML number beyond Decimal's range makes the read fail instead of being
        ''' clipped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)> _
        Public Property ActCostInt() As Decimal
            Get
                Return Me.actCostIntField
            End Get
            Set(ByVal value As Decimal)
                Me.actCostIntField = value
                Me.RaisePropertyChanged("ActCostInt")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=17)> _
        Public Property ActCostExt() As Decimal
            Get
                Return Me.actCostExtField
            End Get
            Set(ByVal value As Decimal)
                Me.actCostExtField = value
                Me.RaisePropertyChanged("ActCostExt")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)> _
        Public Property RequestedBy() As String
            Get
                Return Me.requestedByField
            End Get
            Set(ByVal value As String)
                Me.requestedByField = value
                Me.RaisePropertyChanged("RequestedBy")
            End Set
        End Property

        ''' <summary>
        ''' A missing assignee reads as 0. Since the Integer element is always written, this class
        ''' can only express "no assignee" as a number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)> _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=20)> _
        Public Property PriorityCode() As String
            Get
                Return Me.priorityCodeField
            End Get
            Set(ByVal value As String)
                Me.priorityCodeField = value
                Me.RaisePropertyChanged("PriorityCode")
            End Set
        End Property

        ''' <summary>
        ''' PctComplete is an Integer with no range check. Values outside 0 to 100 are stored and
        ''' sent as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)> _
        Public Property PctComplete() As Integer
            Get
                Return Me.pctCompleteField
            End Get
            Set(ByVal value As Integer)
                Me.pctCompleteField = value
                Me.RaisePropertyChanged("PctComplete")
            End Set
        End Property

        ''' <summary>
        ''' The XmlSerializer escapes characters such as &lt; and &amp; when writing and restores
        ''' them when reading, so the property holds and returns the plain text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=23)> _
        Public Property FunctSpecId() As Integer
            Get
                Return Me.functSpecIdField
            End Get
            Set(ByVal value As Integer)
                Me.functSpecIdField = value
                Me.RaisePropertyChanged("FunctSpecId")
            End Set
        End Property

        ''' <summary>
        ''' Billing is flagged only through this text. Nothing here links it to the cost or hour
        ''' fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)> _
        Public Property IsBillable() As String
            Get
                Return Me.isBillableField
            End Get
            Set(ByVal value As String)
                Me.isBillableField = value
                Me.RaisePropertyChanged("IsBillable")
            End Set
        End Property

        ''' <summary>
        ''' EstHrsRemaining is stored independently, and nothing here derives it from EstHrs and
        ''' ActHrs. With EstHrs 10 and ActHrs 4, EstHrsRemaining keeps whatever was last assigned,
        ''' not 6.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)> _
        Public Property EstHrsRemaining() As Decimal
            Get
                Return Me.estHrsRemainingField
            End Get
            Set(ByVal value As Decimal)
                Me.estHrsRemainingField = value
                Me.RaisePropertyChanged("EstHrsRemaining")
            End Set
        End Property

        ''' <summary>
        ''' LinkedItemCode, LinkedItemId, LinkedItem and LinkedItemTitle are separate elements. This
        ''' class keeps no consistency between them, so changing one leaves the others as they were.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)> _
        Public Property LinkedItemCode() As String
            Get
                Return Me.linkedItemCodeField
            End Get
            Set(ByVal value As String)
                Me.linkedItemCodeField = value
                Me.RaisePropertyChanged("LinkedItemCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=27)> _
        Public Property LinkedItemId() As Integer
            Get
                Return Me.linkedItemIdField
            End Get
            Set(ByVal value As Integer)
                Me.linkedItemIdField = value
                Me.RaisePropertyChanged("LinkedItemId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=28)> _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set(ByVal value As String)
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property

        ''' <summary>
        ''' Written on every send, including as Date.MinValue on a new object where it was never
        ''' set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)> _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set(ByVal value As Date)
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property

        ''' <summary>
        ''' Assigning DateUpdated does not touch DateCreated. Each changes only when it is set
        ''' directly.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)> _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set(ByVal value As Date)
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=31)> _
        Public Property ImportId() As Integer
            Get
                Return Me.importIdField
            End Get
            Set(ByVal value As Integer)
                Me.importIdField = value
                Me.RaisePropertyChanged("ImportId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=32)> _
        Public Property IsActive() As String
            Get
                Return Me.isActiveField
            End Get
            Set(ByVal value As String)
                Me.isActiveField = value
                Me.RaisePropertyChanged("IsActive")
            End Set
        End Property

        ''' <summary>
        ''' This flag sits beside EstFinish but does not guard it. EstFinish can be assigned
        ''' whatever the flag holds.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)> _
        Public Property IsEstFinishOverriden() As String
            Get
                Return Me.isEstFinishOverridenField
            End Get
            Set(ByVal value As String)
                Me.isEstFinishOverridenField = value
                Me.RaisePropertyChanged("IsEstFinishOverriden")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=34)> _
        Public Property LinkedItem() As String
            Get
                Return Me.linkedItemField
            End Get
            Set(ByVal value As String)
                Me.linkedItemField = value
                Me.RaisePropertyChanged("LinkedItem")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=35)> _
        Public Property LinkedItemTitle() As String
            Get
                Return Me.linkedItemTitleField
            End Get
            Set(ByVal value As String)
                Me.linkedItemTitleField = value
                Me.RaisePropertyChanged("LinkedItemTitle")
            End Set
        End Property

        ''' <summary>
        ''' The counts NbrEvents, NbrFiles and NbrNotes are stored as received. Nothing in this
        ''' class recounts them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)> _
        Public Property NbrEvents() As Integer
            Get
                Return Me.nbrEventsField
            End Get
            Set(ByVal value As Integer)
                Me.nbrEventsField = value
                Me.RaisePropertyChanged("NbrEvents")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=37)> _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set(ByVal value As Integer)
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=38)> _
        Public Property NbrNotes() As Integer
            Get
                Return Me.nbrNotesField
            End Get
            Set(ByVal value As Integer)
                Me.nbrNotesField = value
                Me.RaisePropertyChanged("NbrNotes")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=39)> _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set(ByVal value As String)
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=40)> _
        Public Property OriginalId() As Integer
            Get
                Return Me.originalIdField
            End Get
            Set(ByVal value As Integer)
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=41)> _
        Public Property OwnerName() As String
            Get
                Return Me.ownerNameField
            End Get
            Set(ByVal value As String)
                Me.ownerNameField = value
                Me.RaisePropertyChanged("OwnerName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=42)> _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=43)> _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set(ByVal value As Integer)
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=44)> _
        Public Property ProjPlanName() As String
            Get
                Return Me.projPlanNameField
            End Get
            Set(ByVal value As String)
                Me.projPlanNameField = value
                Me.RaisePropertyChanged("ProjPlanName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=45)> _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property

        ''' <summary>
        ''' This is the last element of the sequence. A property meant to follow it needs Order 47.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=46)> _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set(ByVal value As String)
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property

    End Class

#End Region

#Region " Class: ProjectTask "

    ''' <summary>
    ''' Record for one standalone project task. It shares many property names with ProjectPlanTask,
    ''' but at different Order positions: for example, ActStart is element 53 here and 13 there. XML
    ''' from one class therefore does not fit the other. Values must be copied property by property.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230")> _
    Public Class ProjectTask
        Inherits Custom

        ''' <summary>
        ''' As in ProjectPlanTask, value-type fields fall back to 0, 0D or Date.MinValue when an
        ''' element is missing, and Strings left as Nothing are left out of the output.
        ''' </summary>
        Private taskIdField As Integer
        ''' <summary>
        ''' TaskTypeCode is a free code string. Nothing in this class changes behaviour based on it,
        ''' so every kind of task has the same shape here.
        ''' </summary>
        Private taskTypeCodeField As String
        Private titleField As String
        ''' <summary>
        ''' Backs MLSId. The element name is the property name with its capitals as written, so the
        ''' service's element must match that spelling exactly.
        ''' </summary>
        Private mLSIdField As Integer
        ''' <summary>
        ''' Unlike ProjectPlanTask, these four dates are Nullable(Of Date). An absent or nil date
        ''' stays Nothing instead of becoming Date.MinValue.
        ''' </summary>
        Private dateBeginField As Nullable(Of Date)
        Private dateEndField As Nullable(Of Date)
        Private dateDueField As Nullable(Of Date)
        Private pctCompleteField As Integer
        ''' <summary>
        ''' EstHrs, ActualHrs, EstCost and ActualCost occupy elements 8 to 11, ahead of the many
        ''' reference fields. ActHrs and EstHrsRemaining come only at the very end, as 57 and 58.
        ''' </summary>
        Private estHrsField As Decimal
        Private actualHrsField As Decimal
        Private estCostField As Decimal
        Private actualCostField As Decimal
        Private requestedByField As String
        ''' <summary>
        ''' OwnerUserId comes before AssigneeUserId here, at 13 and 14. In ProjectPlanTask their
        ''' relative order is reversed, with AssigneeUserId at 19 and OwnerUserId at 42.
        ''' </summary>
        Private ownerUserIdField As Integer
        Private assigneeUserIdField As Integer
        Private priorityCodeField As String
        ''' <summary>
        ''' StatusCode has no counterpart in ProjectPlanTask, so a property-by-property copy into a
        ''' plan row has nowhere to put it.
        ''' </summary>
        Private statusCodeField As String
        ''' <summary>
        ''' Grouping and SubGrouping are independent strings. A SubGrouping can be set while
        ''' Grouping is Nothing.
        ''' </summary>
        Private groupingField As String
        Private subGroupingField As String
        ''' <summary>
        ''' Keywords is one string that is neither split nor checked, like OtherReminderEmails.
        ''' </summary>
        Private keywordsField As String
        ''' <summary>
        ''' SortOrder is only stored. Nothing in this class sorts by it, and equal values on
        ''' different tasks are allowed.
        ''' </summary>
        Private sortOrderField As Integer
        Private otherReminderEmailsField As String
        Private dateOtherReminderField As Nullable(Of Date)
        Private descriptionField As String
        Private isOnActivityRptField As String
        ''' <summary>
        ''' TaskUnits is a number and TaskDuration is text. They are separate elements, and neither
        ''' is computed from the other or from the dates.
        ''' </summary>
        Private taskUnitsField As Integer
        Private taskDurationField As String
        Private showTimeAsField As String
        Private isRecurringField As String
        Private isMeetingField As String
        Private firstRecurTaskIdField As Integer
        Private firstMeetingTaskIdField As Integer
        ''' <summary>
        ''' FolderId and FolderName are separate elements. Changing FolderId leaves FolderName as it
        ''' was.
        ''' </summary>
        Private folderIdField As Integer
        ''' <summary>
        ''' An external identifier kept as text. This class never parses or compares it.
        ''' </summary>
        Private outlookIdField As String
        Private assignedToNameField As String
        ''' <summary>
        ''' Unlike DateBegin and the other Nullable dates, DateCreated and DateUpdated are plain
        ''' Date values and always appear in the XML.
        ''' </summary>
        Private dateCreatedField As Date
        Private dateUpdatedField As Date
        ''' <summary>
        ''' EntityCode and FKId are separate elements, and this class keeps no rule between them.
        ''' </summary>
        Private entityCodeField As String
        Private eventTypeField As String
        Private fKIdField As Integer
        Private folderNameField As String
        Private importIdField As Integer
        Private nbrEventsField As Integer
        Private nbrFilesField As Integer
        Private nbrNotesField As Integer
        ''' <summary>
        ''' NbrTasks exists only in ProjectTask. Like the other counts, it is stored as received and
        ''' never recounted here.
        ''' </summary>
        Private nbrTasksField As Integer
        Private notesDescriptionField As String
        Private originalIdField As Integer
        Private ownerNameField As String
        Private projIdField As Integer
        Private scheduledEventIdField As Integer
        Private updateUserIdField As Integer
        Private userNameField As String
        ''' <summary>
        ''' These four dates are plain Date, unlike DateBegin, DateEnd, DateDue and
        ''' DateOtherReminder. They read as Date.MinValue when missing and are always written.
        ''' </summary>
        Private actStartField As Date
        Private actFinishField As Date
        Private estStartField As Date
        Private estFinishField As Date
        Private actHrsField As Decimal
        ''' <summary>
        ''' As in ProjectPlanTask, EstHrsRemaining is not derived from anything. EstHrs, ActualHrs
        ''' and ActHrs all leave it unchanged.
        ''' </summary>
        Private estHrsRemainingField As Decimal

        ''' <summary>
        ''' Required by the XmlSerializer, for the same reason as the constructor of
        ''' ProjectPlanTask.
        ''' </summary>
        Public Sub New()
            ' Calls the Custom base constructor. Before any property is set, the four Nullable
            ' date fields start as Nothing and the plain Date fields as Date.MinValue.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Order numbers run without gaps from 0 to 58 and define the element sequence the
        ''' serializer writes and expects. Reordering them changes the XML layout sent to the
        ''' service.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
        Public Property TaskId() As Integer
            Get
                Return Me.taskIdField
            End Get
            Set(ByVal value As Integer)
                Me.taskIdField = value
                Me.RaisePropertyChanged("TaskId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
        Public Property TaskTypeCode() As String
            Get
                Return Me.taskTypeCodeField
            End Get
            Set(ByVal value As String)
                Me.taskTypeCodeField = value
                Me.RaisePropertyChanged("TaskTypeCode")
            End Set
        End Property

        ''' <summary>
        ''' Title is element 2. With Order set, the serializer reads elements in this sequence, so a
        ''' Title arriving after later elements is not read into this property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
        Public Property MLSId() As Integer
            Get
                Return Me.mLSIdField
            End Get
            Set(ByVal value As Integer)
                Me.mLSIdField = value
                Me.RaisePropertyChanged("MLSId")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable:=True makes the XmlSerializer write Nothing as an element marked
        ''' xsi:nil="true" instead of leaving it out, and read xsi:nil back as Nothing. Removing it
        ''' changes the XML the service receives for empty dates.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)> _
        Public Property DateBegin() As Nullable(Of Date)
            Get
                ' Returns the Nullable exactly as stored. Callers need to check HasValue first,
                ' because reading Value on an empty Nullable throws InvalidOperationException.
                Return Me.dateBeginField
            End Get
            Set(ByVal value As Nullable(Of Date))
                ' A Date assigned here is widened to Nullable without a cast. Assigning Nothing
                ' clears the field, which is not the same as assigning Date.MinValue: that is a
                ' real value, written as 0001-01-01T00:00:00 rather than as nil.
                Me.dateBeginField = value
                Me.RaisePropertyChanged("DateBegin")
            End Set
        End Property

        ''' <summary>
        ''' No check keeps DateEnd on or after DateBegin, and either may be Nothing while the other
        ''' has a value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=5)> _
        Public Property DateEnd() As Nullable(Of Date)
            Get
                Return Me.dateEndField
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me.dateEndField = value
                Me.RaisePropertyChanged("DateEnd")
            End Set
        End Property

        ''' <summary>
        ''' DateDue is independent of DateEnd and of the estimate dates. A due date earlier than
        ''' DateBegin is kept as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)> _
        Public Property DateDue() As Nullable(Of Date)
            Get
                Return Me.dateDueField
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me.dateDueField = value
                Me.RaisePropertyChanged("DateDue")
            End Set
        End Property

        ''' <summary>
        ''' PctComplete is an Integer with no range check here either.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)> _
        Public Property PctComplete() As Integer
            Get
                Return Me.pctCompleteField
            End Get
            Set(ByVal value As Integer)
                Me.pctCompleteField = value
                Me.RaisePropertyChanged("PctComplete")
            End Set
        End Property

        ''' <summary>
        ''' EstHrs is element 8 here but element 10 in ProjectPlanTask. The element name is the
        ''' same; only its place in the sequence differs.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)> _
        Public Property EstHrs() As Decimal
            Get
                Return Me.estHrsField
            End Get
            Set(ByVal value As Decimal)
                Me.estHrsField = value
                Me.RaisePropertyChanged("EstHrs")
            End Set
        End Property

        ''' <summary>
        ''' ActualHrs (element 9) and ActHrs (element 57) are distinct elements with distinct
        ''' fields. Assigning one leaves the other unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)> _
        Public Property ActualHrs() As Decimal
            Get
                Return Me.actualHrsField
            End Get
            Set(ByVal value As Decimal)
                Me.actualHrsField = value
                Me.RaisePropertyChanged("ActualHrs")
            End Set
        End Property

        ''' <summary>
        ''' EstCost and ActualCost are single Decimal values, unlike the internal and external split
        ''' in ProjectPlanTask.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)> _
        Public Property EstCost() As Decimal
            Get
                Return Me.estCostField
            End Get
            Set(ByVal value As Decimal)
                Me.estCostField = value
                Me.RaisePropertyChanged("EstCost")
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class combines ProjectPlanTask's ActCostInt and ActCostExt into this
        ''' single value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)> _
        Public Property ActualCost() As Decimal
            Get
                Return Me.actualCostField
            End Get
            Set(ByVal value As Decimal)
                Me.actualCostField = value
                Me.RaisePropertyChanged("ActualCost")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)> _
        Public Property RequestedBy() As String
            Get
                Return Me.requestedByField
            End Get
            Set(ByVal value As String)
                Me.requestedByField = value
                Me.RaisePropertyChanged("RequestedBy")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=13)> _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=14)> _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)> _
        Public Property PriorityCode() As String
            Get
                Return Me.priorityCodeField
            End Get
            Set(ByVal value As String)
                Me.priorityCodeField = value
                Me.RaisePropertyChanged("PriorityCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=16)> _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set(ByVal value As String)
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=17)> _
        Public Property Grouping() As String
            Get
                Return Me.groupingField
            End Get
            Set(ByVal value As String)
                Me.groupingField = value
                Me.RaisePropertyChanged("Grouping")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)> _
        Public Property SubGrouping() As String
            Get
                Return Me.subGroupingField
            End Get
            Set(ByVal value As String)
                Me.subGroupingField = value
                Me.RaisePropertyChanged("SubGrouping")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=19)> _
        Public Property Keywords() As String
            Get
                Return Me.keywordsField
            End Get
            Set(ByVal value As String)
                Me.keywordsField = value
                Me.RaisePropertyChanged("Keywords")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=20)> _
        Public Property SortOrder() As Integer
            Get
                Return Me.sortOrderField
            End Get
            Set(ByVal value As Integer)
                Me.sortOrderField = value
                Me.RaisePropertyChanged("SortOrder")
            End Set
        End Property

        ''' <summary>
        ''' OtherReminderEmails is one String. Any list inside it is neither split nor checked here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)> _
        Public Property OtherReminderEmails() As String
            Get
                Return Me.otherReminderEmailsField
            End Get
            Set(ByVal value As String)
                Me.otherReminderEmailsField = value
                Me.RaisePropertyChanged("OtherReminderEmails")
            End Set
        End Property

        ''' <summary>
        ''' Nullable for the same reason as DateBegin: Nothing is written as a nil element, not
        ''' omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=22)> _
        Public Property DateOtherReminder() As Nullable(Of Date)
            Get
                Return Me.dateOtherReminderField
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me.dateOtherReminderField = value
                Me.RaisePropertyChanged("DateOtherReminder")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=23)> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property

        ''' <summary>
        ''' IsOnActivityRpt, IsRecurring and IsMeeting are String flags, passed through without
        ''' conversion to Boolean.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)> _
        Public Property IsOnActivityRpt() As String
            Get
                Return Me.isOnActivityRptField
            End Get
            Set(ByVal value As String)
                Me.isOnActivityRptField = value
                Me.RaisePropertyChanged("IsOnActivityRpt")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=25)> _
        Public Property TaskUnits() As Integer
            Get
                Return Me.taskUnitsField
            End Get
            Set(ByVal value As Integer)
                Me.taskUnitsField = value
                Me.RaisePropertyChanged("TaskUnits")
            End Set
        End Property

        ''' <summary>
        ''' Stored as text, so no unit or format is enforced. The value goes back exactly as
        ''' assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)> _
        Public Property TaskDuration() As String
            Get
                Return Me.taskDurationField
            End Get
            Set(ByVal value As String)
                Me.taskDurationField = value
                Me.RaisePropertyChanged("TaskDuration")
            End Set
        End Property

        ''' <summary>
        ''' Text passed through unchanged, with no list of allowed values applied here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)> _
        Public Property ShowTimeAs() As String
            Get
                Return Me.showTimeAsField
            End Get
            Set(ByVal value As String)
                Me.showTimeAsField = value
                Me.RaisePropertyChanged("ShowTimeAs")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=28)> _
        Public Property IsRecurring() As String
            Get
                Return Me.isRecurringField
            End Get
            Set(ByVal value As String)
                Me.isRecurringField = value
                Me.RaisePropertyChanged("IsRecurring")
            End Set
        End Property

        ''' <summary>
        ''' IsMeeting and IsRecurring can both be set at the same time, and no rule in this class
        ''' excludes any combination.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)> _
        Public Property IsMeeting() As String
            Get
                Return Me.isMeetingField
            End Get
            Set(ByVal value As String)
                Me.isMeetingField = value
                Me.RaisePropertyChanged("IsMeeting")
            End Set
        End Property

        ''' <summary>
        ''' FirstRecurTaskId and FirstMeetingTaskId are plain Integers. A missing element reads as
        ''' 0, and nothing here checks that the referenced task exists.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)> _
        Public Property FirstRecurTaskId() As Integer
            Get
                Return Me.firstRecurTaskIdField
            End Get
            Set(ByVal value As Integer)
                Me.firstRecurTaskIdField = value
                Me.RaisePropertyChanged("FirstRecurTaskId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=31)> _
        Public Property FirstMeetingTaskId() As Integer
            Get
                Return Me.firstMeetingTaskIdField
            End Get
            Set(ByVal value As Integer)
                Me.firstMeetingTaskIdField = value
                Me.RaisePropertyChanged("FirstMeetingTaskId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=32)> _
        Public Property FolderId() As Integer
            Get
                Return Me.folderIdField
            End Get
            Set(ByVal value As Integer)
                Me.folderIdField = value
                Me.RaisePropertyChanged("FolderId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=33)> _
        Public Property OutlookId() As String
            Get
                Return Me.outlookIdField
            End Get
            Set(ByVal value As String)
                Me.outlookIdField = value
                Me.RaisePropertyChanged("OutlookId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=34)> _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set(ByVal value As String)
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property

        ''' <summary>
        ''' Reads as Date.MinValue when absent, unlike DateBegin, which reads as Nothing. Code
        ''' treating missing dates uniformly has to check these two kinds in different ways.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)> _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set(ByVal value As Date)
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=36)> _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set(ByVal value As Date)
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=37)> _
        Public Property EntityCode() As String
            Get
                Return Me.entityCodeField
            End Get
            Set(ByVal value As String)
                Me.entityCodeField = value
                Me.RaisePropertyChanged("EntityCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=38)> _
        Public Property EventType() As String
            Get
                Return Me.eventTypeField
            End Get
            Set(ByVal value As String)
                Me.eventTypeField = value
                Me.RaisePropertyChanged("EventType")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=39)> _
        Public Property FKId() As Integer
            Get
                Return Me.fKIdField
            End Get
            Set(ByVal value As Integer)
                Me.fKIdField = value
                Me.RaisePropertyChanged("FKId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=40)> _
        Public Property FolderName() As String
            Get
                Return Me.folderNameField
            End Get
            Set(ByVal value As String)
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=41)> _
        Public Property ImportId() As Integer
            Get
                Return Me.importIdField
            End Get
            Set(ByVal value As Integer)
                Me.importIdField = value
                Me.RaisePropertyChanged("ImportId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=42)> _
        Public Property NbrEvents() As Integer
            Get
                Return Me.nbrEventsField
            End Get
            Set(ByVal value As Integer)
                Me.nbrEventsField = value
                Me.RaisePropertyChanged("NbrEvents")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=43)> _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set(ByVal value As Integer)
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=44)> _
        Public Property NbrNotes() As Integer
            Get
                Return Me.nbrNotesField
            End Get
            Set(ByVal value As Integer)
                Me.nbrNotesField = value
                Me.RaisePropertyChanged("NbrNotes")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=45)> _
        Public Property NbrTasks() As Integer
            Get
                Return Me.nbrTasksField
            End Get
            Set(ByVal value As Integer)
                Me.nbrTasksField = value
                Me.RaisePropertyChanged("NbrTasks")
            End Set
        End Property

        ''' <summary>
        ''' NotesDescription sits beside NbrNotes but is not built from any notes. It holds whatever
        ''' text was last assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=46)> _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set(ByVal value As String)
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=47)> _
        Public Property OriginalId() As Integer
            Get
                Return Me.originalIdField
            End Get
            Set(ByVal value As Integer)
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=48)> _
        Public Property OwnerName() As String
            Get
                Return Me.ownerNameField
            End Get
            Set(ByVal value As String)
                Me.ownerNameField = value
                Me.RaisePropertyChanged("OwnerName")
            End Set
        End Property

        ''' <summary>
        ''' ProjectTask carries ProjId but no ProjPlanId, so this record holds no plan reference for
        ''' a standalone task.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=49)> _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set(ByVal value As Integer)
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property

        ''' <summary>
        ''' Like the other reference numbers, ScheduledEventId reads as 0 when missing and is always
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=50)> _
        Public Property ScheduledEventId() As Integer
            Get
                Return Me.scheduledEventIdField
            End Get
            Set(ByVal value As Integer)
                Me.scheduledEventIdField = value
                Me.RaisePropertyChanged("ScheduledEventId")
            End Set
        End Property

        ''' <summary>
        ''' No setter here stamps UpdateUserId or DateUpdated. Both keep whatever was last assigned,
        ''' whichever other properties change.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=51)> _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=52)> _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set(ByVal value As String)
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=53)> _
        Public Property ActStart() As Date
            Get
                Return Me.actStartField
            End Get
            Set(ByVal value As Date)
                Me.actStartField = value
                Me.RaisePropertyChanged("ActStart")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=54)> _
        Public Property ActFinish() As Date
            Get
                Return Me.actFinishField
            End Get
            Set(ByVal value As Date)
                Me.actFinishField = value
                Me.RaisePropertyChanged("ActFinish")
            End Set
        End Property

        ''' <summary>
        ''' EstStart and EstFinish are plain Date elements, separate from the Nullable DateBegin and
        ''' DateEnd. The same task can carry both pairs with different values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=55)> _
        Public Property EstStart() As Date
            Get
                Return Me.estStartField
            End Get
            Set(ByVal value As Date)
                Me.estStartField = value
                Me.RaisePropertyChanged("EstStart")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=56)> _
        Public Property EstFinish() As Date
            Get
                Return Me.estFinishField
            End Get
            Set(ByVal value As Date)
                Me.estFinishField = value
                Me.RaisePropertyChanged("EstFinish")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=57)> _
        Public Property ActHrs() As Decimal
            Get
                Return Me.actHrsField
            End Get
            Set(ByVal value As Decimal)
                Me.actHrsField = value
                Me.RaisePropertyChanged("ActHrs")
            End Set
        End Property

        ''' <summary>
        ''' This is the last element of the sequence. A property meant to follow it needs Order 59.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=58)> _
        Public Property EstHrsRemaining() As Decimal
            Get
                Return Me.estHrsRemainingField
            End Get
            Set(ByVal value As Decimal)
                Me.estHrsRemainingField = value
                Me.RaisePropertyChanged("EstHrsRemaining")
            End Set
        End Property

    End Class

#End Region


End Namespace
