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
    Partial Public Class FunctionalSpec
        Inherits Custom
        
        ''' <summary>
        ''' Holds one functional specification as exchanged with the service. As declared here, the
        ''' Integer, Decimal and Date members have no companion flag marking them optional, so
        ''' XmlSerializer writes them on every send. An unset number goes out as 0 and an unset date
        ''' as 0001-01-01T00:00:00. On reading, a missing element leaves those same defaults, so
        ''' "not sent" and "sent as zero" cannot be told apart.
        ''' </summary>
        Private functSpecIdField As Integer
        
        ''' <summary>
        ''' A Nothing string is omitted from the XML rather than written as an empty element. After
        ''' reading, an absent element leaves the property Nothing, so callers must handle Nothing
        ''' as well as "".
        ''' </summary>
        Private titleField As String
        
        ''' <summary>
        ''' StatusCode is free text on this side. No list of allowed codes is checked, so any
        ''' string, including "", is stored and sent exactly as given.
        ''' </summary>
        Private statusCodeField As String
        
        ''' <summary>
        ''' Keywords is kept as one string. Nothing here splits or rearranges it, so "a, b" goes out
        ''' as that single element text and reads back as the same single value.
        ''' </summary>
        Private keywordsField As String
        
        ''' <summary>
        ''' Grouping and SubGrouping are independent fields. Setting Grouping to a new value leaves
        ''' SubGrouping as it was, so a subgroup left over from the old group is kept and sent
        ''' alongside the new one.
        ''' </summary>
        Private groupingField As String
        
        Private subGroupingField As String
        
        ''' <summary>
        ''' Description and BusinessRule hold plain text. XmlSerializer escapes markup on write, so
        ''' a value such as "&lt;b&gt;x&lt;/b&gt;" travels as escaped text and reads back as that
        ''' same string, not as child elements.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' BusinessRule is not checked against Description or any other member. Either may be
        ''' Nothing while the other is set, and each Nothing one is simply absent from the XML.
        ''' </summary>
        Private businessRuleField As String
        
        ''' <summary>
        ''' Decimal keeps fractional hours exactly, so 1.5 round-trips as 1.5 through the XML.
        ''' </summary>
        Private estHrsField As Decimal
        
        ''' <summary>
        ''' ActHrs has no unset state. A value never assigned goes out as 0, which in the XML looks
        ''' exactly like an explicit report of zero hours worked.
        ''' </summary>
        Private actHrsField As Decimal
        
        ''' <summary>
        ''' A Date cannot be Nothing, so an unfinished item can only hold Date.MinValue here. That
        ''' is also what a record read without this element gets, so "not finished" and "not sent"
        ''' look alike.
        ''' </summary>
        Private estFinishField As Date
        
        ''' <summary>
        ''' ActFinish changes only by assignment. Nothing here fills it when PctComplete reaches
        ''' 100, so an item at 100 percent can still send Date.MinValue as its actual finish.
        ''' </summary>
        Private actFinishField As Date
        
        ''' <summary>
        ''' Comments has no length limit here, so a long value is written in full on every send.
        ''' </summary>
        Private commentsField As String
        
        ''' <summary>
        ''' OwnerUserId and OwnerName are separate members. Setting OwnerUserId to 12 leaves
        ''' OwnerName unchanged, so both must be assigned to keep them in step.
        ''' </summary>
        Private ownerUserIdField As Integer
        
        ''' <summary>
        ''' AssigneeUserId and AssignedToName have the same split. Changing the id to 5 leaves the
        ''' name pointing at the previous assignee until the name is set as well.
        ''' </summary>
        Private assigneeUserIdField As Integer
        
        ''' <summary>
        ''' FolderId and FolderName are likewise unlinked. Setting FolderId to 7 leaves FolderName
        ''' as it was, so a record can carry the new id beside the old folder name.
        ''' </summary>
        Private folderIdField As Integer
        
        ''' <summary>
        ''' EstStart is Order 16, placed after FolderId rather than next to EstFinish at 10. The XML
        ''' therefore does not group the start and finish dates together.
        ''' </summary>
        Private estStartField As Date
        
        ''' <summary>
        ''' ActStart is written on every send, even before work begins. An unassigned value is
        ''' Date.MinValue, which is also what comparing with Nothing tests in VB, so ActStart =
        ''' Nothing is True exactly when it still holds Date.MinValue.
        ''' </summary>
        Private actStartField As Date
        
        ''' <summary>
        ''' With Option Strict Off, a Double can be assigned to PctComplete. VB converts it with
        ''' banker's rounding, so 12.5 is stored as 12 and 13.5 as 14.
        ''' </summary>
        Private pctCompleteField As Integer
        
        ''' <summary>
        ''' Under Option Strict Off, a Double assigned to EstHrsRemaining is converted to Decimal at
        ''' the assignment, and only that Decimal is serialized. A Double too large for Decimal,
        ''' such as 1E30, throws OverflowException at the assignment, before the setter runs.
        ''' </summary>
        Private estHrsRemainingField As Decimal
        
        Private assignedToNameField As String
        
        ''' <summary>
        ''' DateCreated and DateUpdated change only by assignment. No rule here keeps DateUpdated at
        ''' or after DateCreated, so a creation date later than the update date is stored and sent
        ''' unchanged.
        ''' </summary>
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' A Nothing FolderName is left out of the XML even while FolderId is set, so the id can
        ''' travel without any name.
        ''' </summary>
        Private folderNameField As String
        
        ''' <summary>
        ''' Both id members start at 0. A record that assigns only FunctSpecId still sends a
        ''' FunctionalSpecId element holding 0.
        ''' </summary>
        Private functionalSpecIdField As Integer
        
        ''' <summary>
        ''' ImportId and OriginalId are independent Integers. Nothing here links either of them to
        ''' the two spec id members or derives one from another.
        ''' </summary>
        Private importIdField As Integer
        
        ''' <summary>
        ''' On reading, an element whose text is not a whole number in Integer range, such as 2.5 or
        ''' 3000000000, makes XmlSerializer fail the whole read with InvalidOperationException
        ''' rather than store a partial value.
        ''' </summary>
        Private nbrEventsField As Integer
        
        Private nbrFilesField As Integer
        
        Private nbrNotesField As Integer
        
        Private nbrTasksField As Integer
        
        ''' <summary>
        ''' NotesDescription is text held beside NbrNotes. Setting it does not change the NbrNotes
        ''' count, and setting the count leaves the text unchanged.
        ''' </summary>
        Private notesDescriptionField As String
        
        ''' <summary>
        ''' OriginalId defaults to 0 and is always written, so a record with no original still sends
        ''' an OriginalId element holding 0.
        ''' </summary>
        Private originalIdField As Integer
        
        ''' <summary>
        ''' OwnerName and UserName are distinct members with distinct elements. Neither is filled
        ''' from the other.
        ''' </summary>
        Private ownerNameField As String
        
        ''' <summary>
        ''' ProjId is not derived from FolderId or any other member. An unassigned ProjId goes out
        ''' as 0.
        ''' </summary>
        Private projIdField As Integer
        
        ''' <summary>
        ''' Like DateUpdated, UpdateUserId is never stamped by a setter here. Changing another
        ''' property leaves both at their previous values.
        ''' </summary>
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' userNameField is the last field, and UserName carries Order 35, the highest number in
        ''' this class. A member added after it needs 36 or another unused value.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' Order fixes the element sequence the service expects. Once any member of a class carries
        ''' Order, XmlSerializer requires every serialized member of that class to carry one. A new
        ''' property therefore needs its own number, and renumbering reorders the XML. Members
        ''' inherited from Custom are written before these.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FunctSpecId() As Integer
            Get
                ' The getter returns the field directly, with no check or default. An Integer
                ' never set reads 0.
                Return Me.functSpecIdField
            End Get
            Set
                Me.functSpecIdField = value
                ' The field is stored before the notification, so handlers that read FunctSpecId
                ' back see the new value. The call runs on every set, even when the value is
                ' unchanged. XmlSerializer fills objects through these setters, so reading a
                ' record raises one notification per element present.
                Me.RaisePropertyChanged("FunctSpecId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Title() As String
            Get
                ' Setting Title to "" writes an empty Title element, which reads back as "".
                ' Nothing writes no element and reads back as Nothing, so the two values stay
                ' distinct through a round trip.
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                ' The string must match the property name exactly. If a rename misses it, bound
                ' views keep listening for the old name and stop refreshing.
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StatusCode() As String
            Get
                ' Only the setter raises a notification; a getter call never does. Reading
                ' properties in a loop therefore has no side effect here.
                Return Me.statusCodeField
            End Get
            Set
                Me.statusCodeField = value
                ' Setting StatusCode changes no other member and raises only the notification
                ' named "StatusCode".
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Keywords() As String
            Get
                Return Me.keywordsField
            End Get
            Set
                Me.keywordsField = value
                Me.RaisePropertyChanged("Keywords")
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
                ' SubGrouping's setter raises only "SubGrouping". A handler watching Grouping is
                ' not told when the subgroup changes.
                Me.subGroupingField = value
                Me.RaisePropertyChanged("SubGrouping")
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
        Public Property BusinessRule() As String
            Get
                Return Me.businessRuleField
            End Get
            Set
                Me.businessRuleField = value
                Me.RaisePropertyChanged("BusinessRule")
            End Set
        End Property
        
        ''' <summary>
        ''' None of EstHrs, ActHrs and EstHrsRemaining is computed from the others. Setting EstHrs
        ''' to 10 and ActHrs to 4 leaves EstHrsRemaining at whatever it last held, not 6.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property EstHrs() As Decimal
            Get
                Return Me.estHrsField
            End Get
            Set
                ' EstHrs accepts negative values such as -2 unchanged. Nothing in the setter
                ' checks the sign or the number of decimal places.
                Me.estHrsField = value
                Me.RaisePropertyChanged("EstHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ActHrs() As Decimal
            Get
                Return Me.actHrsField
            End Get
            Set
                ' ActHrs may exceed EstHrs. An actual of 12 against an estimate of 8 is stored as
                ' given, with no warning.
                Me.actHrsField = value
                Me.RaisePropertyChanged("ActHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property EstFinish() As Date
            Get
                Return Me.estFinishField
            End Get
            Set
                Me.estFinishField = value
                Me.RaisePropertyChanged("EstFinish")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ActFinish() As Date
            Get
                Return Me.actFinishField
            End Get
            Set
                Me.actFinishField = value
                Me.RaisePropertyChanged("ActFinish")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
                Me.RaisePropertyChanged("Comments")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set
                ' Assigning 0 is accepted. In the XML it cannot be told apart from never having
                ' assigned an assignee.
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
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
        ''' No check ties EstStart to EstFinish or ActStart to ActFinish. A start later than its
        ''' finish is stored and sent unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property EstStart() As Date
            Get
                Return Me.estStartField
            End Get
            Set
                Me.estStartField = value
                Me.RaisePropertyChanged("EstStart")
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
        
        ''' <summary>
        ''' Any Integer is accepted. Nothing here clamps the value, so -5 or 150 is stored and sent
        ''' as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property PctComplete() As Integer
            Get
                Return Me.pctCompleteField
            End Get
            Set
                Me.pctCompleteField = value
                Me.RaisePropertyChanged("PctComplete")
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set
                ' AssignedToName accepts any string, including one that names no user matching
                ' AssigneeUserId. Nothing here looks the name up.
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here stamps DateCreated or DateUpdated. Changing Title leaves DateUpdated as it
        ''' was. The Date's Kind decides how it is written: Utc values get a Z suffix, Local values
        ''' an offset, and Unspecified values neither.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                ' A Date assigned here keeps its Kind, which later decides how it is written.
                ' Assigning Date.Now stores a Local value, and assigning Date.UtcNow stores a Utc
                ' one.
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property FolderName() As String
            Get
                Return Me.folderNameField
            End Get
            Set
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
        
        ''' <summary>
        ''' This is a separate field and element from FunctSpecId (Order 0). Setting one never
        ''' changes the other, so each must be assigned on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property FunctionalSpecId() As Integer
            Get
                Return Me.functionalSpecIdField
            End Get
            Set
                Me.functionalSpecIdField = value
                Me.RaisePropertyChanged("FunctionalSpecId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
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
        ''' The counters are plain settable integers. Nothing here ties them to any collection or
        ''' rejects negative values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property NbrEvents() As Integer
            Get
                Return Me.nbrEventsField
            End Get
            Set
                Me.nbrEventsField = value
                Me.RaisePropertyChanged("NbrEvents")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set
                ' NbrFiles accepts any Integer, including a negative one. Setting it does not
                ' count anything.
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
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
        Public Property NbrTasks() As Integer
            Get
                Return Me.nbrTasksField
            End Get
            Set
                Me.nbrTasksField = value
                Me.RaisePropertyChanged("NbrTasks")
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
        Public Property OriginalId() As Integer
            Get
                Return Me.originalIdField
            End Get
            Set
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
        Public Property OwnerName() As String
            Get
                Return Me.ownerNameField
            End Get
            Set
                Me.ownerNameField = value
                Me.RaisePropertyChanged("OwnerName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                ' Assigning UpdateUserId raises only "UpdateUserId". UserName and DateUpdated are
                ' not touched.
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                ' UserName is the last element written for this class's own members, after
                ' UpdateUserId at Order 34.
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Partial Public Class Contact
        Inherits Custom
        
        ''' <summary>
        ''' Holds one contact entry. The same rules apply as for FunctionalSpec: value-type members
        ''' always serialize and default to 0 or Date.MinValue when absent, and Nothing strings are
        ''' left out. Contact has no OriginalId or NbrTasks, so its Order numbers drift from
        ''' FunctionalSpec's: ImportId is 26 here against 25 there, and UserName is 34 against 35.
        ''' </summary>
        Private contactIdField As Integer
        
        ''' <summary>
        ''' ContactPerson and CompanyName are separate strings. Either may be Nothing while the
        ''' other is set, and each Nothing one is left out of the XML.
        ''' </summary>
        Private contactPersonField As String
        
        Private companyNameField As String
        
        ''' <summary>
        ''' Email holds a single string. A value listing several addresses is kept and sent as one
        ''' text.
        ''' </summary>
        Private emailField As String
        
        ''' <summary>
        ''' This titleField belongs to Contact and is written as element 4, while FunctionalSpec's
        ''' Title is element 1. The two classes share the name but neither the position nor the
        ''' storage.
        ''' </summary>
        Private titleField As String
        
        ''' <summary>
        ''' The phone fields, Pager and Fax are plain strings with no shared formatting. "555-0100"
        ''' and "(555) 0100" are both kept exactly as given.
        ''' </summary>
        Private workPhoneField As String
        
        Private homePhoneField As String
        
        Private cellPhoneField As String
        
        Private otherPhoneField As String
        
        Private pagerField As String
        
        Private faxField As String
        
        Private websiteField As String
        
        ''' <summary>
        ''' Status here is a different element name from FunctionalSpec's StatusCode. A status value
        ''' therefore cannot be matched between the two classes' XML by element name alone.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' ContactType is free text. No list of allowed values is checked here.
        ''' </summary>
        Private contactTypeField As String
        
        ''' <summary>
        ''' Description sits at element 14 here, against 6 in FunctionalSpec.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Defaults to Date.MinValue when never set or absent from the XML. No check orders it
        ''' against DateCallBack.
        ''' </summary>
        Private date1stContactField As Date
        
        ''' <summary>
        ''' DateCallBack has no unset state other than Date.MinValue. A contact that needs no call
        ''' back still sends that value.
        ''' </summary>
        Private dateCallBackField As Date
        
        Private assigneeUserIdField As Integer
        
        ''' <summary>
        ''' OwnerUserId and OwnerName are unlinked here too. Setting OwnerUserId to 12 leaves
        ''' OwnerName as it was.
        ''' </summary>
        Private ownerUserIdField As Integer
        
        ''' <summary>
        ''' PrimaryAddress is one string. Nothing here splits it into parts, so it is stored and
        ''' sent exactly as given.
        ''' </summary>
        Private primaryAddressField As String
        
        ''' <summary>
        ''' FolderId and FolderName are separate here as in FunctionalSpec, at elements 20 and 25.
        ''' </summary>
        Private folderIdField As Integer
        
        ''' <summary>
        ''' OutlookId is a String, unlike the Integer id members, so both "" and Nothing are
        ''' possible, and Nothing is left out of the XML.
        ''' </summary>
        Private outlookIdField As String
        
        Private assignedToNameField As String
        
        Private dateCreatedField As Date
        
        ''' <summary>
        ''' Nothing here stamps DateCreated or DateUpdated for a Contact either. Editing Email
        ''' leaves DateUpdated unchanged.
        ''' </summary>
        Private dateUpdatedField As Date
        
        Private folderNameField As String
        
        Private importIdField As Integer
        
        ''' <summary>
        ''' NbrEvents, NbrFiles and NbrNotes are plain Integers here too. Contact has no NbrTasks,
        ''' so its counters occupy elements 27 to 29.
        ''' </summary>
        Private nbrEventsField As Integer
        
        Private nbrFilesField As Integer
        
        Private nbrNotesField As Integer
        
        Private notesDescriptionField As String
        
        Private ownerNameField As String
        
        Private projIdField As Integer
        
        ''' <summary>
        ''' No setter in this class assigns UpdateUserId. It holds whatever was last assigned or
        ''' read.
        ''' </summary>
        Private updateUserIdField As Integer
        
        ''' <summary>
        ''' userNameField is the last field, and UserName is element 34, the highest Order in
        ''' Contact. A new member needs 35 or another unused number.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' ContactId is element 0, so it is written first after any members inherited from Custom.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ContactId() As Integer
            Get
                ' The getter returns the field as stored. A Contact never assigned an id reads 0.
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
                ' The same pattern applies here: the field is assigned before the notification,
                ' and the name string must track the property name.
                Me.RaisePropertyChanged("ContactId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ContactPerson() As String
            Get
                Return Me.contactPersonField
            End Get
            Set
                Me.contactPersonField = value
                Me.RaisePropertyChanged("ContactPerson")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
                Me.RaisePropertyChanged("CompanyName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                ' Stored as given. No format check is made here for Email, Website or any of the
                ' phone fields.
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property WorkPhone() As String
            Get
                Return Me.workPhoneField
            End Get
            Set
                Me.workPhoneField = value
                Me.RaisePropertyChanged("WorkPhone")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property HomePhone() As String
            Get
                Return Me.homePhoneField
            End Get
            Set
                Me.homePhoneField = value
                Me.RaisePropertyChanged("HomePhone")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property CellPhone() As String
            Get
                Return Me.cellPhoneField
            End Get
            Set
                Me.cellPhoneField = value
                Me.RaisePropertyChanged("CellPhone")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property OtherPhone() As String
            Get
                Return Me.otherPhoneField
            End Get
            Set
                Me.otherPhoneField = value
                Me.RaisePropertyChanged("OtherPhone")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Pager() As String
            Get
                Return Me.pagerField
            End Get
            Set
                Me.pagerField = value
                Me.RaisePropertyChanged("Pager")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Fax() As String
            Get
                Return Me.faxField
            End Get
            Set
                Me.faxField = value
                Me.RaisePropertyChanged("Fax")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Website() As String
            Get
                Return Me.websiteField
            End Get
            Set
                Me.websiteField = value
                Me.RaisePropertyChanged("Website")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                ' Setting Status raises "Status". Code that listens for "StatusCode" on
                ' FunctionalSpec will not match it here.
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property ContactType() As String
            Get
                Return Me.contactTypeField
            End Get
            Set
                Me.contactTypeField = value
                Me.RaisePropertyChanged("ContactType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Date1stContact() As Date
            Get
                Return Me.date1stContactField
            End Get
            Set
                ' A Date assigned here keeps its Kind. Mixing Local and Utc values between
                ' Date1stContact and DateCallBack therefore changes how each one is written.
                Me.date1stContactField = value
                Me.RaisePropertyChanged("Date1stContact")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property DateCallBack() As Date
            Get
                Return Me.dateCallBackField
            End Get
            Set
                Me.dateCallBackField = value
                Me.RaisePropertyChanged("DateCallBack")
            End Set
        End Property
        
        ''' <summary>
        ''' Contact lists AssigneeUserId (17) before OwnerUserId (18), the reverse of FunctionalSpec
        ''' (13 and 14). Element order cannot be copied from one class to the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set
                ' AssigneeUserId accepts any Integer, including 0, which is also what an absent
                ' element reads as.
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property PrimaryAddress() As String
            Get
                Return Me.primaryAddressField
            End Get
            Set
                Me.primaryAddressField = value
                Me.RaisePropertyChanged("PrimaryAddress")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property FolderId() As Integer
            Get
                Return Me.folderIdField
            End Get
            Set
                Me.folderIdField = value
                Me.RaisePropertyChanged("FolderId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property OutlookId() As String
            Get
                Return Me.outlookIdField
            End Get
            Set
                Me.outlookIdField = value
                Me.RaisePropertyChanged("OutlookId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set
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
                Me.dateCreatedField = value
                ' Setting DateCreated raises only "DateCreated" and does not touch DateUpdated.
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
                Me.folderNameField = value
                Me.RaisePropertyChanged("FolderName")
            End Set
        End Property
        
        ''' <summary>
        ''' Same-named members differ in position between the two classes, so any code or test that
        ''' relies on element order must use each class's own numbers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property ImportId() As Integer
            Get
                Return Me.importIdField
            End Get
            Set
                Me.importIdField = value
                Me.RaisePropertyChanged("ImportId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property NbrEvents() As Integer
            Get
                Return Me.nbrEventsField
            End Get
            Set
                Me.nbrEventsField = value
                Me.RaisePropertyChanged("NbrEvents")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property NbrNotes() As Integer
            Get
                Return Me.nbrNotesField
            End Get
            Set
                Me.nbrNotesField = value
                Me.RaisePropertyChanged("NbrNotes")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property NotesDescription() As String
            Get
                Return Me.notesDescriptionField
            End Get
            Set
                ' As in FunctionalSpec, setting NotesDescription leaves NbrNotes unchanged.
                Me.notesDescriptionField = value
                Me.RaisePropertyChanged("NotesDescription")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property OwnerName() As String
            Get
                Return Me.ownerNameField
            End Get
            Set
                Me.ownerNameField = value
                Me.RaisePropertyChanged("OwnerName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                ' ProjId is independent of FolderId here too. An unassigned ProjId is sent as 0.
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                ' UserName is stored as given and written last among this class's own elements,
                ' after UpdateUserId at 33.
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
    End Class
    
End Namespace
