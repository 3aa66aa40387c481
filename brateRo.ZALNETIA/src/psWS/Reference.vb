' Holds plain data records that XmlSerializer maps to and from XML elements in one shared
' namespace: traceability links, attachments, project plans with their tasks and resources,
' projects, login details, users and timing log entries. Every class follows one pattern: a
' private backing field per value, a public property whose getter returns the field and whose
' setter stores the value and then raises PropertyChanged with the property's own name.
' ProjectPlan nests arrays of PPTask and PPResource, and LoginInfo nests an array of Project; the
' other classes hold only scalar values. Instances share no state, and the properties may be set
' in any order.
Option Strict On
Option Explicit On


Namespace psWS
    
    ''' <summary>
    ''' Serializable allows formatter-based serialization of the fields, DebuggerStepThrough makes
    ''' the debugger step over these accessors, DesignerCategory("code") opens the file in code view
    ''' rather than a designer, and XmlType places the type's elements in the namespace the XML must
    ''' use to match. The class pairs an EntityCode/FKId pair with a LinkedEntityCode/LinkedFKId
    ''' pair plus descriptive strings and an update time; no member relates or validates them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class TraceabilityLink
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Integer fields start at 0 and strings at Nothing, so a new instance or one read from XML
        ''' that lacks an element holds these defaults rather than failing.
        ''' </summary>
        Private linkIdField As Integer
        
        Private projIdField As Integer
        
        Private entityCodeField As String
        
        Private fKIdField As Integer
        
        Private linkedEntityCodeField As String
        
        Private linkedFKIdField As Integer
        
        Private statusField As String
        
        Private titleField As String
        
        Private linkTypeField As String
        
        ''' <summary>
        ''' Starts at Date.MinValue until set; the class attaches no time zone handling of its own,
        ''' so the DateTime kind passed in is kept as given.
        ''' </summary>
        Private dateUpdatedField As Date
        
        ''' <summary>
        ''' Order fixes the position of each element in the XML sequence, here 0 through 9.
        ''' XmlSerializer rejects the type if some serialized members carry Order and others do not,
        ''' so a new property must also get an Order, normally the next unused number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LinkId() As Integer
            Get
                Return Me.linkIdField
            End Get
            Set
                ' The field is written before the event is raised so any handler that reads LinkId
                ' back sees the new value. No equality check is made, so assigning the same value
                ' twice raises the event twice.
                Me.linkIdField = value
                Me.RaisePropertyChanged("LinkId")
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
        
        ''' <summary>
        ''' A Nothing string is left out of the written XML because this element is not marked
        ''' nullable; an empty string is written as an empty element instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EntityCode() As String
            Get
                Return Me.entityCodeField
            End Get
            Set
                Me.entityCodeField = value
                Me.RaisePropertyChanged("EntityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property FKId() As Integer
            Get
                Return Me.fKIdField
            End Get
            Set
                Me.fKIdField = value
                Me.RaisePropertyChanged("FKId")
            End Set
        End Property
        
        ''' <summary>
        ''' Mirrors the EntityCode/FKId pair for the other side of the link; nothing here checks
        ''' that the two sides differ or belong to the same ProjId.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LinkedEntityCode() As String
            Get
                Return Me.linkedEntityCodeField
            End Get
            Set
                Me.linkedEntityCodeField = value
                Me.RaisePropertyChanged("LinkedEntityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property LinkedFKId() As Integer
            Get
                Return Me.linkedFKIdField
            End Get
            Set
                Me.linkedFKIdField = value
                Me.RaisePropertyChanged("LinkedFKId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property LinkType() As String
            Get
                Return Me.linkTypeField
            End Get
            Set
                Me.linkTypeField = value
                Me.RaisePropertyChanged("LinkType")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an xs:dateTime value; an unset value is written as Date.MinValue rather than
        ''' omitted, because Date is a value type.
        ''' </summary>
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
        
        ''' <summary>
        ''' Declared to satisfy INotifyPropertyChanged so binding code can listen for changes;
        ''' RaiseEvent does nothing when no handler is attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter funnels through here, passing its property name as a literal string.
        ''' Listeners match on that text, so renaming a property without changing its string
        ''' silently stops its notifications. Handlers run synchronously on the setter's thread, and
        ''' an exception from one escapes the setter after the field has already changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one attachment record: an identifier, an owner given as FKId plus EntityCode, a type
    ''' code, an ordering number, file names, text, format code, timestamps, the updating user and
    ''' an optional OriginalId. Elements are ordered 0 through 15 and all sit in the namespace given
    ''' by XmlType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class Attachment
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private attachmentIdField As Integer
        
        Private fKIdField As Integer
        
        Private entityCodeField As String
        
        Private attachmentTypeCodeField As String
        
        Private seqField As Integer
        
        Private fileNameField As String
        
        ''' <summary>
        ''' Stored independently of fileNameField; setting one never updates the other.
        ''' </summary>
        Private fileNameZippedField As String
        
        Private titleField As String
        
        Private commentsField As String
        
        Private fileFormatCodeField As String
        
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        Private updateUserIdField As Integer
        
        Private userNameField As String
        
        Private projIdField As Integer
        
        ''' <summary>
        ''' Unlike the Integer fields, this Nullable starts with HasValue False, so "no value" can
        ''' be told apart from 0.
        ''' </summary>
        Private originalIdField As System.Nullable(Of Integer)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AttachmentId() As Integer
            Get
                Return Me.attachmentIdField
            End Get
            Set
                Me.attachmentIdField = value
                Me.RaisePropertyChanged("AttachmentId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FKId() As Integer
            Get
                Return Me.fKIdField
            End Get
            Set
                Me.fKIdField = value
                Me.RaisePropertyChanged("FKId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EntityCode() As String
            Get
                Return Me.entityCodeField
            End Get
            Set
                Me.entityCodeField = value
                Me.RaisePropertyChanged("EntityCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property AttachmentTypeCode() As String
            Get
                Return Me.attachmentTypeCodeField
            End Get
            Set
                Me.attachmentTypeCodeField = value
                Me.RaisePropertyChanged("AttachmentTypeCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Only an Integer; nothing enforces uniqueness or contiguity of Seq values across
        ''' attachments of the same owner.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Seq() As Integer
            Get
                Return Me.seqField
            End Get
            Set
                Me.seqField = value
                Me.RaisePropertyChanged("Seq")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property FileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set
                Me.fileNameField = value
                Me.RaisePropertyChanged("FileName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property FileNameZipped() As String
            Get
                Return Me.fileNameZippedField
            End Get
            Set
                Me.fileNameZippedField = value
                Me.RaisePropertyChanged("FileNameZipped")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
                Me.RaisePropertyChanged("Comments")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property FileFormatCode() As String
            Get
                Return Me.fileFormatCodeField
            End Get
            Set
                Me.fileFormatCodeField = value
                Me.RaisePropertyChanged("FileFormatCode")
            End Set
        End Property
        
        ''' <summary>
        ''' DateCreated and DateUpdated are set independently; no check keeps DateUpdated at or
        ''' after DateCreated.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
                Me.RaisePropertyChanged("UserName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable makes an unset value round-trip explicitly: OriginalId = Nothing is written
        ''' as an OriginalId element with xsi:nil="true", and reading that element back yields
        ''' Nothing. With a value of 42 the element simply contains 42.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property OriginalId() As System.Nullable(Of Integer)
            Get
                Return Me.originalIdField
            End Get
            Set
                ' Assigning Nothing raises PropertyChanged just as assigning a number does.
                Me.originalIdField = value
                Me.RaisePropertyChanged("OriginalId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Three-value record of a user id, display name and StandardRate, carried as items of
    ''' ProjectPlan.Resources.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class PPResource
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private userIdField As Integer
        
        Private personNameField As String
        
        Private standardRateField As Decimal
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PersonName() As String
            Get
                Return Me.personNameField
            End Get
            Set
                Me.personNameField = value
                Me.RaisePropertyChanged("PersonName")
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal keeps base-10 amounts exact, so a rate of 12.50 is stored and written without
        ''' binary floating-point rounding.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StandardRate() As Decimal
            Get
                Return Me.standardRateField
            End Get
            Set
                Me.standardRateField = value
                Me.RaisePropertyChanged("StandardRate")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One task row inside ProjectPlan.Tasks: identifiers, text, hierarchy hints (IsParent,
    ''' Indent), estimated and actual dates, hours and cost, an assignee, PredNum, SeqNum and Work.
    ''' No member computes or checks any value from another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class PPTask
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private taskIdField As Integer
        
        Private taskNameField As String
        
        ''' <summary>
        ''' Held as free text, not Boolean; whatever string the XML contains is kept unconverted.
        ''' </summary>
        Private isParentField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Plain Integer with no range check, so negative or very large indents are accepted as
        ''' given.
        ''' </summary>
        Private indentField As Integer
        
        Private estStartField As Date
        
        Private estFinishField As Date
        
        Private assigneeUserIdField As Integer
        
        Private assignedToNameField As String
        
        ''' <summary>
        ''' Decimal, so fractional hours such as 2.5 are stored exactly and written as "2.5".
        ''' </summary>
        Private estHrsField As Decimal
        
        ''' <summary>
        ''' Holds a Decimal, so fractional amounts are kept as written despite the field name.
        ''' </summary>
        Private estCostIntField As Decimal
        
        Private actStartField As Date
        
        Private actHrsField As Decimal
        
        ''' <summary>
        ''' Stored as a single string; nothing here splits or parses it into individual numbers.
        ''' </summary>
        Private predNumField As String
        
        Private seqNumField As Integer
        
        ''' <summary>
        ''' Integer, unlike the Decimal hour fields, so only whole values can be held.
        ''' </summary>
        Private workField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TaskId() As Integer
            Get
                Return Me.taskIdField
            End Get
            Set
                Me.taskIdField = value
                Me.RaisePropertyChanged("TaskId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TaskName() As String
            Get
                Return Me.taskNameField
            End Get
            Set
                Me.taskNameField = value
                Me.RaisePropertyChanged("TaskName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property IsParent() As String
            Get
                Return Me.isParentField
            End Get
            Set
                Me.isParentField = value
                Me.RaisePropertyChanged("IsParent")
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
        Public Property Indent() As Integer
            Get
                Return Me.indentField
            End Get
            Set
                Me.indentField = value
                Me.RaisePropertyChanged("Indent")
            End Set
        End Property
        
        ''' <summary>
        ''' EstStart and EstFinish are independent; no check keeps the finish at or after the start.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property EstStart() As Date
            Get
                Return Me.estStartField
            End Get
            Set
                Me.estStartField = value
                Me.RaisePropertyChanged("EstStart")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property EstFinish() As Date
            Get
                Return Me.estFinishField
            End Get
            Set
                Me.estFinishField = value
                Me.RaisePropertyChanged("EstFinish")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property EstHrs() As Decimal
            Get
                Return Me.estHrsField
            End Get
            Set
                Me.estHrsField = value
                Me.RaisePropertyChanged("EstHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property EstCostInt() As Decimal
            Get
                Return Me.estCostIntField
            End Get
            Set
                Me.estCostIntField = value
                Me.RaisePropertyChanged("EstCostInt")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ActStart() As Date
            Get
                Return Me.actStartField
            End Get
            Set
                Me.actStartField = value
                Me.RaisePropertyChanged("ActStart")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property ActHrs() As Decimal
            Get
                Return Me.actHrsField
            End Get
            Set
                Me.actHrsField = value
                Me.RaisePropertyChanged("ActHrs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property PredNum() As String
            Get
                Return Me.predNumField
            End Get
            Set
                Me.predNumField = value
                Me.RaisePropertyChanged("PredNum")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property SeqNum() As Integer
            Get
                Return Me.seqNumField
            End Get
            Set
                Me.seqNumField = value
                Me.RaisePropertyChanged("SeqNum")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Work() As Integer
            Get
                Return Me.workField
            End Get
            Set
                Me.workField = value
                Me.RaisePropertyChanged("Work")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Aggregates a plan header with its Tasks and Resources arrays; serializing the plan writes
    ''' the header elements in Order 0 through 7 and then the two arrays, each item through its own
    ''' class's element order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class ProjectPlan
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private projPlanIdField As Integer
        
        Private nameField As String
        
        Private ownerUserIdField As Integer
        
        Private ownerUserNameField As String
        
        Private assigneeUserIdField As Integer
        
        Private assignedToNameField As String
        
        Private statusCodeField As String
        
        ''' <summary>
        ''' Integer with no range enforcement, so values outside 0 to 100 are accepted.
        ''' </summary>
        Private actPctCompleteField As Integer
        
        ''' <summary>
        ''' Holds the array reference itself; replacing an element such as Tasks(0) in place raises
        ''' no event here, and changes made to a PPTask raise only that task's own PropertyChanged.
        ''' </summary>
        Private tasksField() As PPTask
        
        Private resourcesField() As PPResource
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ProjPlanId() As Integer
            Get
                Return Me.projPlanIdField
            End Get
            Set
                Me.projPlanIdField = value
                Me.RaisePropertyChanged("ProjPlanId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property OwnerUserId() As Integer
            Get
                Return Me.ownerUserIdField
            End Get
            Set
                Me.ownerUserIdField = value
                Me.RaisePropertyChanged("OwnerUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property OwnerUserName() As String
            Get
                Return Me.ownerUserNameField
            End Get
            Set
                Me.ownerUserNameField = value
                Me.RaisePropertyChanged("OwnerUserName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property AssigneeUserId() As Integer
            Get
                Return Me.assigneeUserIdField
            End Get
            Set
                Me.assigneeUserIdField = value
                Me.RaisePropertyChanged("AssigneeUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property AssignedToName() As String
            Get
                Return Me.assignedToNameField
            End Get
            Set
                Me.assignedToNameField = value
                Me.RaisePropertyChanged("AssignedToName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property StatusCode() As String
            Get
                Return Me.statusCodeField
            End Get
            Set
                Me.statusCodeField = value
                Me.RaisePropertyChanged("StatusCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ActPctComplete() As Integer
            Get
                Return Me.actPctCompleteField
            End Get
            Set
                Me.actPctCompleteField = value
                Me.RaisePropertyChanged("ActPctComplete")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray wraps items in one container element named after the property, each item named
        ''' after its type: two tasks give a Tasks element holding two PPTask elements. A Nothing
        ''' array is omitted from the output, while an empty array yields an empty Tasks element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=8)>  _
        Public Property Tasks() As PPTask()
            Get
                Return Me.tasksField
            End Get
            Set
                Me.tasksField = value
                Me.RaisePropertyChanged("Tasks")
            End Set
        End Property
        
        ''' <summary>
        ''' Same wrapping as Tasks: items appear as PPResource elements inside a Resources element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=9)>  _
        Public Property Resources() As PPResource()
            Get
                Return Me.resourcesField
            End Get
            Set
                Me.resourcesField = value
                Me.RaisePropertyChanged("Resources")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same mechanism as in every class here: the name string must match the property exactly
        ''' for listeners to react.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Four-value record pairing a department (DeptId, DeptName) with a project (ProjId, ProjName),
    ''' carried as items of LoginInfo.Projects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class Project
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private deptIdField As Integer
        
        Private deptNameField As String
        
        Private projIdField As Integer
        
        Private projNameField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DeptId() As Integer
            Get
                Return Me.deptIdField
            End Get
            Set
                Me.deptIdField = value
                Me.RaisePropertyChanged("DeptId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DeptName() As String
            Get
                Return Me.deptNameField
            End Get
            Set
                Me.deptNameField = value
                Me.RaisePropertyChanged("DeptName")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ProjName() As String
            Get
                Return Me.projNameField
            End Get
            Set
                Me.projNameField = value
                Me.RaisePropertyChanged("ProjName")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups a user id, AppCode, a current ProjId and DeptId, and a Projects array. Nothing here
    ''' checks that ProjId or DeptId appears among the entries in Projects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class LoginInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private userIdField As Integer
        
        Private appCodeField As String
        
        Private projIdField As Integer
        
        Private deptIdField As Integer
        
        ''' <summary>
        ''' Array reference shared with whoever assigned it; editing its contents does not raise
        ''' PropertyChanged on this object.
        ''' </summary>
        Private projectsField() As Project
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AppCode() As String
            Get
                Return Me.appCodeField
            End Get
            Set
                Me.appCodeField = value
                Me.RaisePropertyChanged("AppCode")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DeptId() As Integer
            Get
                Return Me.deptIdField
            End Get
            Set
                Me.deptIdField = value
                Me.RaisePropertyChanged("DeptId")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a Projects element containing one Project element per item, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property Projects() As Project()
            Get
                Return Me.projectsField
            End Get
            Set
                Me.projectsField = value
                Me.RaisePropertyChanged("Projects")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' User profile record of seven values in element Order 0 through 6. FirstName and LastName are
    ''' kept separately, and no combined name is computed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class User
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private userIdField As Integer
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private emailField As String
        
        Private securityGroupField As String
        
        Private passwordField As String
        
        Private timeZoneField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
                Me.RaisePropertyChanged("FirstName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
                Me.RaisePropertyChanged("LastName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property SecurityGroup() As String
            Get
                Return Me.securityGroupField
            End Get
            Set
                Me.securityGroupField = value
                Me.RaisePropertyChanged("SecurityGroup")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as ordinary element text like every other string in these classes; nothing in
        ''' this class transforms the value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                Me.RaisePropertyChanged("Password")
            End Set
        End Property
        
        ''' <summary>
        ''' Free-form string; no conversion to a TimeZoneInfo or check of the text happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
                Me.RaisePropertyChanged("TimeZone")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Timing record pairing a Task label with begin and end timestamps; nothing here computes the
    ''' span between them or checks that EndDateTime follows BeginDateTime.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class PerfLog
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private taskField As String
        
        ''' <summary>
        ''' Defaults to Date.MinValue, so an entry whose begin was never set is written with that
        ''' value rather than omitted.
        ''' </summary>
        Private beginDateTimeField As Date
        
        Private endDateTimeField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Task() As String
            Get
                Return Me.taskField
            End Get
            Set
                Me.taskField = value
                Me.RaisePropertyChanged("Task")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BeginDateTime() As Date
            Get
                Return Me.beginDateTimeField
            End Get
            Set
                Me.beginDateTimeField = value
                Me.RaisePropertyChanged("BeginDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EndDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
                Me.RaisePropertyChanged("EndDateTime")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised after the field is stored, as in the other classes, so handlers always observe
        ''' the assigned value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
