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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Contact)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Release)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProjectTask)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Bug)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TestConfiguration)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProjectPlanTask)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Test)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TestCase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FunctionalSpec)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TestSet))> _
    Public Class Custom
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Custom is carried by XmlSerializer for the web service. Once any public member of a type
        ''' uses Order, XmlSerializer requires every public member to use it, so a new property
        ''' needs an Order value too. The Order values set the sequence of elements written on the
        ''' wire. No constructor sets any field, so every member reads Nothing until it is assigned
        ''' or deserialized.
        ''' </summary>
        Private customFieldsField() As String

        ''' <summary>
        ''' CustomFieldNames is held apart from CustomFields. Nothing in this class checks that the
        ''' two arrays have the same length, or that both are set.
        ''' </summary>
        Private customFieldNamesField() As String

        ''' <summary>
        ''' Custom1 to Custom90 are independent of the CustomFields array. Setting Custom5 leaves
        ''' CustomFields unchanged, and replacing CustomFields leaves Custom5 unchanged. Any pairing
        ''' between them lives in the code that fills this object.
        ''' </summary>
        Private custom1Field As String

        ''' <summary>
        ''' custom2Field is read only by the Custom2 getter and written only by the Custom2 setter.
        ''' No other member of the class refers to it, so every change after construction comes with
        ''' a Custom2 event.
        ''' </summary>
        Private custom2Field As String

        Private custom3Field As String

        Private custom4Field As String

        ''' <summary>
        ''' custom5Field is Private, so a subclass cannot reach it. Derived code has to go through
        ''' Custom5, and that path raises the event.
        ''' </summary>
        Private custom5Field As String

        Private custom6Field As String

        Private custom7Field As String

        Private custom8Field As String

        Private custom9Field As String

        ''' <summary>
        ''' Strings are immutable, so unlike the two arrays, a string handed out by Custom10 cannot
        ''' be altered in place. The only way to change custom10Field is to assign Custom10 again,
        ''' and that assignment always notifies.
        ''' </summary>
        Private custom10Field As String

        Private custom11Field As String

        Private custom12Field As String

        Private custom13Field As String

        Private custom14Field As String

        ''' <summary>
        ''' Each value field is an instance field, neither Shared nor ReadOnly. Two Custom objects
        ''' each hold their own custom15Field, so setting one never changes the other.
        ''' </summary>
        Private custom15Field As String

        Private custom16Field As String

        Private custom17Field As String

        Private custom18Field As String

        Private custom19Field As String

        ''' <summary>
        ''' A field name differs from its property name only by the Field suffix. XmlSerializer
        ''' names the element after the public property, so renaming custom20Field alone leaves the
        ''' XML unchanged, while renaming Custom20 changes both the element name and the event name.
        ''' </summary>
        Private custom20Field As String

        Private custom21Field As String

        Private custom22Field As String

        Private custom23Field As String

        Private custom24Field As String

        ''' <summary>
        ''' The fields are declared in the same numeric order as their Order values. The XML
        ''' sequence still comes from Order alone, so moving custom25Field within this list has no
        ''' effect on the wire.
        ''' </summary>
        Private custom25Field As String

        Private custom26Field As String

        Private custom27Field As String

        Private custom28Field As String

        Private custom29Field As String

        ''' <summary>
        ''' custom30Field may hold any text. XmlSerializer escapes characters such as &lt; and &amp;
        ''' when it writes the element, so callers do not have to encode a value before assigning
        ''' Custom30.
        ''' </summary>
        Private custom30Field As String

        Private custom31Field As String

        Private custom32Field As String

        Private custom33Field As String

        Private custom34Field As String

        ''' <summary>
        ''' Every field in this class is a reference, either String or String(). None has a default
        ''' value, so an empty Custom serializes to an element with no children apart from any
        ''' arrays that are set.
        ''' </summary>
        Private custom35Field As String

        Private custom36Field As String

        Private custom37Field As String

        Private custom38Field As String

        Private custom39Field As String

        ''' <summary>
        ''' custom40Field is read and written only through Custom40. A subclass listed in the
        ''' XmlInclude attributes inherits this field and property unchanged, because the property
        ''' is not Overridable.
        ''' </summary>
        Private custom40Field As String

        Private custom41Field As String

        Private custom42Field As String

        Private custom43Field As String

        Private custom44Field As String

        Private custom45Field As String

        Private custom46Field As String

        Private custom47Field As String

        Private custom48Field As String

        Private custom49Field As String

        ''' <summary>
        ''' custom50Field sits in the middle of the value group. Its property Custom50 has Order 51,
        ''' which leaves 50 elements before it (the two arrays plus Custom1 to Custom48, with
        ''' Custom49 last among them).
        ''' </summary>
        Private custom50Field As String

        Private custom51Field As String

        Private custom52Field As String

        Private custom53Field As String

        Private custom54Field As String

        Private custom55Field As String

        Private custom56Field As String

        Private custom57Field As String

        Private custom58Field As String

        Private custom59Field As String

        ''' <summary>
        ''' No lock guards custom60Field. Two threads that set Custom60 at the same time can leave
        ''' the field holding either value, while each thread still raises its own event.
        ''' </summary>
        Private custom60Field As String

        Private custom61Field As String

        Private custom62Field As String

        Private custom63Field As String

        Private custom64Field As String

        Private custom65Field As String

        Private custom66Field As String

        Private custom67Field As String

        Private custom68Field As String

        Private custom69Field As String

        ''' <summary>
        ''' The class carries DebuggerStepThrough, so stepping into Custom70 in a debugger passes
        ''' over its getter and setter instead of stopping inside them. The same holds for every
        ''' accessor in the class.
        ''' </summary>
        Private custom70Field As String

        Private custom71Field As String

        Private custom72Field As String

        Private custom73Field As String

        Private custom74Field As String

        Private custom75Field As String

        Private custom76Field As String

        Private custom77Field As String

        Private custom78Field As String

        Private custom79Field As String

        ''' <summary>
        ''' custom80Field has no length limit in this class. Whatever string is assigned to Custom80
        ''' is serialized in full.
        ''' </summary>
        Private custom80Field As String

        Private custom81Field As String

        Private custom82Field As String

        Private custom83Field As String

        Private custom84Field As String

        Private custom85Field As String

        Private custom86Field As String

        Private custom87Field As String

        Private custom88Field As String

        ''' <summary>
        ''' custom89Field is the second-last value field. Only custom90Field comes after it, and
        ''' after that the CustomFieldName group begins.
        ''' </summary>
        Private custom89Field As String

        ''' <summary>
        ''' Custom90 is the last value field. With 90 values, 90 names and two arrays, the class
        ''' exposes 182 notifying properties.
        ''' </summary>
        Private custom90Field As String

        ''' <summary>
        ''' CustomFieldName1 to CustomFieldName90 are not tied to Custom1 to Custom90 or to
        ''' CustomFieldNames by anything in this class. Matching a name to its value by number is up
        ''' to the callers.
        ''' </summary>
        Private customFieldName1Field As String

        ''' <summary>
        ''' customFieldName2Field is written only by the CustomFieldName2 setter, so after
        ''' construction it changes only together with a CustomFieldName2 event.
        ''' </summary>
        Private customFieldName2Field As String

        Private customFieldName3Field As String

        Private customFieldName4Field As String

        Private customFieldName5Field As String

        Private customFieldName6Field As String

        ''' <summary>
        ''' The class is marked Serializable. Runtime formatters that honour that attribute copy
        ''' private fields such as customFieldName7Field directly, so restoring an object that way
        ''' sets the field without going through the setter and without raising PropertyChanged.
        ''' </summary>
        Private customFieldName7Field As String

        Private customFieldName8Field As String

        Private customFieldName9Field As String

        Private customFieldName10Field As String

        Private customFieldName11Field As String

        ''' <summary>
        ''' Like the value fields, customFieldName12Field holds a String that cannot be changed in
        ''' place. A caller holding the string returned by CustomFieldName12 cannot alter what this
        ''' object stores.
        ''' </summary>
        Private customFieldName12Field As String

        Private customFieldName13Field As String

        Private customFieldName14Field As String

        Private customFieldName15Field As String

        Private customFieldName16Field As String

        Private customFieldName17Field As String

        Private customFieldName18Field As String

        Private customFieldName19Field As String

        Private customFieldName20Field As String

        Private customFieldName21Field As String

        ''' <summary>
        ''' customFieldName22Field is separate from custom22Field. Setting CustomFieldName22 leaves
        ''' Custom22 alone, and the two properties raise differently named events.
        ''' </summary>
        Private customFieldName22Field As String

        Private customFieldName23Field As String

        Private customFieldName24Field As String

        Private customFieldName25Field As String

        Private customFieldName26Field As String

        Private customFieldName27Field As String

        Private customFieldName28Field As String

        Private customFieldName29Field As String

        Private customFieldName30Field As String

        Private customFieldName31Field As String

        ''' <summary>
        ''' Name fields are declared from 1 to 90 in the same order as their Order values, 92 to
        ''' 181. As with the value fields, only the Order values decide the XML sequence.
        ''' </summary>
        Private customFieldName32Field As String

        Private customFieldName33Field As String

        Private customFieldName34Field As String

        Private customFieldName35Field As String

        Private customFieldName36Field As String

        Private customFieldName37Field As String

        Private customFieldName38Field As String

        Private customFieldName39Field As String

        Private customFieldName40Field As String

        Private customFieldName41Field As String

        ''' <summary>
        ''' customFieldName42Field is private to this class. A derived type registered through
        ''' XmlInclude still reaches it only through CustomFieldName42, which cannot be overridden.
        ''' </summary>
        Private customFieldName42Field As String

        Private customFieldName43Field As String

        Private customFieldName44Field As String

        Private customFieldName45Field As String

        Private customFieldName46Field As String

        Private customFieldName47Field As String

        Private customFieldName48Field As String

        Private customFieldName49Field As String

        Private customFieldName50Field As String

        Private customFieldName51Field As String

        Private customFieldName52Field As String

        Private customFieldName53Field As String

        Private customFieldName54Field As String

        ''' <summary>
        ''' customFieldName55Field belongs to the instance. Copying a Custom reference shares the
        ''' whole object, so a change through one reference is seen through every other reference
        ''' and raises the event on that single object.
        ''' </summary>
        Private customFieldName55Field As String

        Private customFieldName56Field As String

        Private customFieldName57Field As String

        Private customFieldName58Field As String

        Private customFieldName59Field As String

        Private customFieldName60Field As String

        Private customFieldName61Field As String

        Private customFieldName62Field As String

        Private customFieldName63Field As String

        Private customFieldName64Field As String

        Private customFieldName65Field As String

        Private customFieldName66Field As String

        Private customFieldName67Field As String

        Private customFieldName68Field As String

        Private customFieldName69Field As String

        ''' <summary>
        ''' customFieldName70Field is not checked against any list of allowed names. Any string,
        ''' including Nothing or an empty string, is accepted through CustomFieldName70.
        ''' </summary>
        Private customFieldName70Field As String

        Private customFieldName71Field As String

        Private customFieldName72Field As String

        Private customFieldName73Field As String

        Private customFieldName74Field As String

        Private customFieldName75Field As String

        Private customFieldName76Field As String

        Private customFieldName77Field As String

        Private customFieldName78Field As String

        Private customFieldName79Field As String

        ''' <summary>
        ''' No lock guards customFieldName80Field. Concurrent setters can interleave, and each
        ''' raises its own CustomFieldName80 event no matter which value ends up stored.
        ''' </summary>
        Private customFieldName80Field As String

        Private customFieldName81Field As String

        Private customFieldName82Field As String

        Private customFieldName83Field As String

        Private customFieldName84Field As String

        Private customFieldName85Field As String

        Private customFieldName86Field As String

        Private customFieldName87Field As String

        Private customFieldName88Field As String

        Private customFieldName89Field As String

        ''' <summary>
        ''' customFieldName90Field is the last backing field. The 182 fields are two arrays, 90
        ''' value strings and these 90 name strings: 2 + 90 + 90 = 182.
        ''' </summary>
        Private customFieldName90Field As String

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property CustomFields() As String()
            Get
                ' The getter hands back the stored array itself. Writing an element through it
                ' changes this object without raising PropertyChanged; only assigning a whole new
                ' array notifies.
                Return Me.customFieldsField
            End Get
            Set(ByVal value As String())
                ' The caller's array reference is stored, not a copy. Later edits the caller makes
                ' to that array show up here without any notification.
                Me.customFieldsField = value
                ' The event is raised after the assignment so a handler reading CustomFields sees
                ' the new array. It fires on every set, including the same reference again or
                ' Nothing.
                Me.RaisePropertyChanged("CustomFields")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>
        Public Property CustomFieldNames() As String()
            Get
                ' The same shared-reference rule as CustomFields applies: element edits made
                ' through this array raise no event.
                Return Me.customFieldNamesField
            End Get
            Set(ByVal value As String())
                ' The reference is stored as given. Nothing is accepted and leaves the names array
                ' unset.
                Me.customFieldNamesField = value
                ' With Order 1, the names array is written right after CustomFields and before
                ' Custom1.
                Me.RaisePropertyChanged("CustomFieldNames")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property Custom1() As String
            Get
                ' CustomN has Order N + 1 because the two arrays take 0 and 1. For example,
                ' Custom1 is 2, Custom45 is 46 and Custom90 is 91. Renumbering changes the element
                ' sequence the service receives.
                Return Me.custom1Field
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as is. On write, XmlSerializer omits an element whose string
                ' is Nothing but writes an empty element for an empty string. On read, a missing
                ' element leaves the field Nothing.
                Me.custom1Field = value
                ' The name passed must spell the property exactly, because listeners match on the
                ' string and the compiler does not check it. No comparison with the old value is
                ' made, so repeating the same value notifies again.
                Me.RaisePropertyChanged("Custom1")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property Custom2() As String
            Get
                ' Custom2 has Order 3, one above Custom1's 2, so its element follows Custom1
                ' directly. Its name partner, CustomFieldName2, has Order 93, exactly 90 places
                ' later.
                Return Me.custom2Field
            End Get
            Set(ByVal value As String)
                ' XmlSerializer fills an object through these setters, so deserialization raises
                ' one event per element it reads. The object is new at that point, so those events
                ' usually have no listeners.
                Me.custom2Field = value
                ' Handlers run before the setter returns. Code that sets many of these properties
                ' in a row triggers one event per property, not one for the batch.
                Me.RaisePropertyChanged("Custom2")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property Custom3() As String
            Get
                ' With Order 4, Custom3 is the fifth element position counted from one, after
                ' CustomFields, CustomFieldNames, Custom1 and Custom2.
                Return Me.custom3Field
            End Get
            Set(ByVal value As String)
                ' The incoming value is stored without any comparison. Setting Custom3 to the same
                ' string twice overwrites the field twice and notifies twice.
                Me.custom3Field = value
                ' If this literal were mistyped, for example as "Custom30", listeners would
                ' refresh Custom30 and miss this change to Custom3, and the compiler would not
                ' catch it.
                Me.RaisePropertyChanged("Custom3")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
        Public Property Custom4() As String
            Get
                ' Custom4 has Order 5, so among the value elements it is written after Custom3
                ' (Order 4) and before Custom5 (Order 6).
                Return Me.custom4Field
            End Get
            Set(ByVal value As String)
                Me.custom4Field = value
                Me.RaisePropertyChanged("Custom4")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
        Public Property Custom5() As String
            Get
                ' Custom5 has Order 6, which is 5 + 1. Its partner CustomFieldName5 has Order 96
                ' (5 + 91), so the two are 90 positions apart in the XML.
                Return Me.custom5Field
            End Get
            Set(ByVal value As String)
                ' The old string is simply dropped. PropertyChangedEventArgs carries only the
                ' name, so a handler cannot learn what Custom5 held before this assignment.
                Me.custom5Field = value
                Me.RaisePropertyChanged("Custom5")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>
        Public Property Custom6() As String
            Get
                ' Custom6 has Order 7. If only Custom6 and CustomFieldName6 are set on a new
                ' object, the serialized Custom holds just those two child elements, because every
                ' Nothing member is left out.
                Return Me.custom6Field
            End Get
            Set(ByVal value As String)
                Me.custom6Field = value
                Me.RaisePropertyChanged("Custom6")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>
        Public Property Custom7() As String
            Get
                ' Custom7 has Order 8. Reading this getter is a plain field read with no side
                ' effects, so binding code may read it as often as it likes.
                Return Me.custom7Field
            End Get
            Set(ByVal value As String)
                ' A handler that sets Custom7 again from inside its own PropertyChanged callback
                ' re-enters this setter. The calls recurse until a handler stops assigning.
                Me.custom7Field = value
                Me.RaisePropertyChanged("Custom7")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>
        Public Property Custom8() As String
            Get
                ' Custom8 has Order 9, which places it tenth in the element sequence, counted from
                ' one.
                Return Me.custom8Field
            End Get
            Set(ByVal value As String)
                Me.custom8Field = value
                Me.RaisePropertyChanged("Custom8")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>
        Public Property Custom9() As String
            Get
                ' Custom9 has Order 10. It is the last single-digit value property, and Custom10
                ' follows at Order 11.
                Return Me.custom9Field
            End Get
            Set(ByVal value As String)
                ' No trimming or case change is applied. " x", "x" and "X" are three different
                ' values here and are stored exactly as given.
                Me.custom9Field = value
                Me.RaisePropertyChanged("Custom9")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>
        Public Property Custom10() As String
            Get
                ' Custom10 has Order 11, so ten elements may come before it: the two arrays and
                ' Custom1 to Custom9.
                Return Me.custom10Field
            End Get
            Set(ByVal value As String)
                Me.custom10Field = value
                Me.RaisePropertyChanged("Custom10")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>
        Public Property Custom11() As String
            Get
                ' Custom11 has Order 12. Its name partner CustomFieldName11 has Order 102, which
                ' is 12 + 90.
                Return Me.custom11Field
            End Get
            Set(ByVal value As String)
                Me.custom11Field = value
                Me.RaisePropertyChanged("Custom11")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>
        Public Property Custom12() As String
            Get
                ' Custom12 has Order 13. Because every value property is offset by 1 from its
                ' number, renumbering one property by hand makes it clash with a neighbour's
                ' Order.
                Return Me.custom12Field
            End Get
            Set(ByVal value As String)
                ' A handler that reads Custom12 to get the new value sees the string stored here,
                ' unless another thread or a nested handler has assigned the property again in the
                ' meantime.
                Me.custom12Field = value
                Me.RaisePropertyChanged("Custom12")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>
        Public Property Custom13() As String
            Get
                ' Custom13 has Order 14, the fifteenth position counted from one among the 182
                ' possible elements.
                Return Me.custom13Field
            End Get
            Set(ByVal value As String)
                Me.custom13Field = value
                Me.RaisePropertyChanged("Custom13")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>
        Public Property Custom14() As String
            Get
                ' Custom14 has Order 15, between Custom13 at 14 and Custom15 at 16. No gap is left
                ' for inserting a new element between them.
                Return Me.custom14Field
            End Get
            Set(ByVal value As String)
                ' As with every setter here, there is no validation, so an empty string and
                ' Nothing are both accepted for Custom14. They differ only in how they are
                ' serialized.
                Me.custom14Field = value
                Me.RaisePropertyChanged("Custom14")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>
        Public Property Custom15() As String
            Get
                ' Custom15 has Order 16, and its partner CustomFieldName15 has Order 106. The
                ' partner Order is always the value Order plus 90.
                Return Me.custom15Field
            End Get
            Set(ByVal value As String)
                Me.custom15Field = value
                Me.RaisePropertyChanged("Custom15")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>
        Public Property Custom16() As String
            Get
                ' Custom16 has Order 17. The getter returns the stored reference directly, and no
                ' default is substituted when that reference is Nothing.
                Return Me.custom16Field
            End Get
            Set(ByVal value As String)
                Me.custom16Field = value
                Me.RaisePropertyChanged("Custom16")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>
        Public Property Custom17() As String
            Get
                ' Custom17 has Order 18, so the Custom17 element is the nineteenth element
                ' position counted from one.
                Return Me.custom17Field
            End Get
            Set(ByVal value As String)
                ' No lock is taken around this store. The field write and the following event are
                ' two separate steps that another thread can run between.
                Me.custom17Field = value
                Me.RaisePropertyChanged("Custom17")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>
        Public Property Custom18() As String
            Get
                ' Custom18 has Order 19, and Custom19 follows at 20. The value Orders run without
                ' gaps from 2 to 91.
                Return Me.custom18Field
            End Get
            Set(ByVal value As String)
                Me.custom18Field = value
                Me.RaisePropertyChanged("Custom18")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>
        Public Property Custom19() As String
            Get
                ' Custom19 has Order 20. CustomFieldName19 is written 90 positions later, at Order
                ' 110.
                Return Me.custom19Field
            End Get
            Set(ByVal value As String)
                Me.custom19Field = value
                Me.RaisePropertyChanged("Custom19")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>
        Public Property Custom20() As String
            Get
                ' Custom20 has Order 21, the twenty-second position counted from one. Twenty of
                ' the value elements come no later than Custom20.
                Return Me.custom20Field
            End Get
            Set(ByVal value As String)
                ' The assignment comes first so that any handler attached to PropertyChanged
                ' already reads the new Custom20 when it runs.
                Me.custom20Field = value
                Me.RaisePropertyChanged("Custom20")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>
        Public Property Custom21() As String
            Get
                ' Custom21 has Order 22, between Custom20 at 21 and Custom22 at 23.
                Return Me.custom21Field
            End Get
            Set(ByVal value As String)
                Me.custom21Field = value
                Me.RaisePropertyChanged("Custom21")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>
        Public Property Custom22() As String
            Get
                ' Custom22 has Order 23. Its name partner CustomFieldName22 has Order 113, which
                ' is 22 + 91.
                Return Me.custom22Field
            End Get
            Set(ByVal value As String)
                Me.custom22Field = value
                Me.RaisePropertyChanged("Custom22")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>
        Public Property Custom23() As String
            Get
                ' Custom23 has Order 24. The getter has no fallback, so reading it from a freshly
                ' built object returns Nothing.
                Return Me.custom23Field
            End Get
            Set(ByVal value As String)
                Me.custom23Field = value
                Me.RaisePropertyChanged("Custom23")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>
        Public Property Custom24() As String
            Get
                ' Custom24 has Order 25, the twenty-sixth position counted from one.
                Return Me.custom24Field
            End Get
            Set(ByVal value As String)
                ' Because strings are immutable, storing the caller's string reference is enough.
                ' Later changes to the caller's variable cannot reach custom24Field.
                Me.custom24Field = value
                Me.RaisePropertyChanged("Custom24")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>
        Public Property Custom25() As String
            Get
                ' Custom25 has Order 26. Its partner CustomFieldName25 has Order 116.
                Return Me.custom25Field
            End Get
            Set(ByVal value As String)
                Me.custom25Field = value
                Me.RaisePropertyChanged("Custom25")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>
        Public Property Custom26() As String
            Get
                ' Custom26 has Order 27, between Custom25 at 26 and Custom27 at 28.
                Return Me.custom26Field
            End Get
            Set(ByVal value As String)
                Me.custom26Field = value
                Me.RaisePropertyChanged("Custom26")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>
        Public Property Custom27() As String
            Get
                ' Custom27 has Order 28. Going by Order, the Custom27 element is written after
                ' every element numbered up to 26 and before every one numbered from 28 on.
                Return Me.custom27Field
            End Get
            Set(ByVal value As String)
                ' Setting Custom27 during deserialization also runs this line. An object being
                ' filled by XmlSerializer therefore passes through the same setter and the same
                ' event path as one filled by hand.
                Me.custom27Field = value
                Me.RaisePropertyChanged("Custom27")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>
        Public Property Custom28() As String
            Get
                ' Custom28 has Order 29, the thirtieth position counted from one.
                Return Me.custom28Field
            End Get
            Set(ByVal value As String)
                Me.custom28Field = value
                Me.RaisePropertyChanged("Custom28")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>
        Public Property Custom29() As String
            Get
                ' Custom29 has Order 30. Its partner CustomFieldName29 has Order 120.
                Return Me.custom29Field
            End Get
            Set(ByVal value As String)
                Me.custom29Field = value
                Me.RaisePropertyChanged("Custom29")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>
        Public Property Custom30() As String
            Get
                ' Custom30 has Order 31, between Custom29 at 30 and Custom31 at 32.
                Return Me.custom30Field
            End Get
            Set(ByVal value As String)
                ' The setter does not compare with CustomFieldName30 or with any array entry. It
                ' writes only custom30Field, and the event names only Custom30.
                Me.custom30Field = value
                ' The literal must stay "Custom30". If it were mistakenly given as
                ' "CustomFieldName30", a listener would see a name change where a value changed.
                Me.RaisePropertyChanged("Custom30")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>
        Public Property Custom31() As String
            Get
                ' Custom31 has Order 32, the thirty-third position counted from one.
                Return Me.custom31Field
            End Get
            Set(ByVal value As String)
                Me.custom31Field = value
                Me.RaisePropertyChanged("Custom31")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>
        Public Property Custom32() As String
            Get
                ' Custom32 has Order 33. Its partner CustomFieldName32 has Order 123, which is 33
                ' + 90.
                Return Me.custom32Field
            End Get
            Set(ByVal value As String)
                Me.custom32Field = value
                Me.RaisePropertyChanged("Custom32")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>
        Public Property Custom33() As String
            Get
                ' Custom33 has Order 34, between Custom32 at 33 and Custom34 at 35.
                Return Me.custom33Field
            End Get
            Set(ByVal value As String)
                Me.custom33Field = value
                Me.RaisePropertyChanged("Custom33")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>
        Public Property Custom34() As String
            Get
                ' Custom34 has Order 35. Like every getter here, it returns the field as is and
                ' raises no event on read.
                Return Me.custom34Field
            End Get
            Set(ByVal value As String)
                ' A value of any length is stored. A very long string is carried through to the
                ' XML in full, because nothing here truncates it.
                Me.custom34Field = value
                Me.RaisePropertyChanged("Custom34")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>
        Public Property Custom35() As String
            Get
                ' Custom35 has Order 36, the thirty-seventh position counted from one.
                Return Me.custom35Field
            End Get
            Set(ByVal value As String)
                Me.custom35Field = value
                Me.RaisePropertyChanged("Custom35")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>
        Public Property Custom36() As String
            Get
                ' Custom36 has Order 37. Its partner CustomFieldName36 has Order 127.
                Return Me.custom36Field
            End Get
            Set(ByVal value As String)
                Me.custom36Field = value
                Me.RaisePropertyChanged("Custom36")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>
        Public Property Custom37() As String
            Get
                ' Custom37 has Order 38, between Custom36 at 37 and Custom38 at 39.
                Return Me.custom37Field
            End Get
            Set(ByVal value As String)
                ' Handlers run before this setter returns. A slow handler attached to
                ' PropertyChanged therefore slows down every assignment to Custom37, including the
                ' ones made while deserializing.
                Me.custom37Field = value
                Me.RaisePropertyChanged("Custom37")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>
        Public Property Custom38() As String
            Get
                ' Custom38 has Order 39, the fortieth position counted from one.
                Return Me.custom38Field
            End Get
            Set(ByVal value As String)
                Me.custom38Field = value
                Me.RaisePropertyChanged("Custom38")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>
        Public Property Custom39() As String
            Get
                ' Custom39 has Order 40. Its partner CustomFieldName39 has Order 130.
                Return Me.custom39Field
            End Get
            Set(ByVal value As String)
                Me.custom39Field = value
                Me.RaisePropertyChanged("Custom39")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=41)>
        Public Property Custom40() As String
            Get
                ' Custom40 has Order 41. With 182 elements in all, Custom40 lies a little under a
                ' quarter of the way through the sequence.
                Return Me.custom40Field
            End Get
            Set(ByVal value As String)
                ' The stored value replaces the previous one outright. Nothing records that
                ' Custom40 was ever set before, so a caller cannot tell an assigned Nothing from a
                ' value that was never set.
                Me.custom40Field = value
                Me.RaisePropertyChanged("Custom40")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=42)>
        Public Property Custom41() As String
            Get
                ' Custom41 has Order 42, the forty-third position counted from one.
                Return Me.custom41Field
            End Get
            Set(ByVal value As String)
                Me.custom41Field = value
                Me.RaisePropertyChanged("Custom41")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=43)>
        Public Property Custom42() As String
            Get
                ' Custom42 has Order 43. Its partner CustomFieldName42 has Order 133.
                Return Me.custom42Field
            End Get
            Set(ByVal value As String)
                Me.custom42Field = value
                Me.RaisePropertyChanged("Custom42")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=44)>
        Public Property Custom43() As String
            Get
                ' Custom43 has Order 44, between Custom42 at 43 and Custom44 at 45.
                Return Me.custom43Field
            End Get
            Set(ByVal value As String)
                Me.custom43Field = value
                Me.RaisePropertyChanged("Custom43")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=45)>
        Public Property Custom44() As String
            Get
                ' Custom44 has Order 45. The next value property, Custom45, reaches the middle of
                ' the value group at Order 46.
                Return Me.custom44Field
            End Get
            Set(ByVal value As String)
                ' A handler that throws leaves custom44Field already holding the new value. The
                ' assignment is not undone, so the object stays changed even though the setter
                ' call failed.
                Me.custom44Field = value
                Me.RaisePropertyChanged("Custom44")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=46)>
        Public Property Custom45() As String
            Get
                Return Me.custom45Field
            End Get
            Set(ByVal value As String)
                Me.custom45Field = value
                Me.RaisePropertyChanged("Custom45")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=47)>
        Public Property Custom46() As String
            Get
                ' Custom46 has Order 47, the forty-eighth position counted from one. From here on,
                ' more value elements lie before than after.
                Return Me.custom46Field
            End Get
            Set(ByVal value As String)
                Me.custom46Field = value
                Me.RaisePropertyChanged("Custom46")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=48)>
        Public Property Custom47() As String
            Get
                ' Custom47 has Order 48. Its partner CustomFieldName47 has Order 138.
                Return Me.custom47Field
            End Get
            Set(ByVal value As String)
                Me.custom47Field = value
                Me.RaisePropertyChanged("Custom47")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=49)>
        Public Property Custom48() As String
            Get
                ' Custom48 has Order 49, between Custom47 at 48 and Custom49 at 50.
                Return Me.custom48Field
            End Get
            Set(ByVal value As String)
                ' The same instance may be bound to several listeners. Each of them receives this
                ' single Custom48 event, in the order they subscribed.
                Me.custom48Field = value
                Me.RaisePropertyChanged("Custom48")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=50)>
        Public Property Custom49() As String
            Get
                ' Custom49 has Order 50, the fifty-first position counted from one.
                Return Me.custom49Field
            End Get
            Set(ByVal value As String)
                Me.custom49Field = value
                Me.RaisePropertyChanged("Custom49")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=51)>
        Public Property Custom50() As String
            Get
                ' Custom50 has Order 51. Its partner CustomFieldName50 has Order 141, which is 51
                ' + 90.
                Return Me.custom50Field
            End Get
            Set(ByVal value As String)
                ' No copy is taken. Since String cannot change, holding the caller's reference
                ' gives the same result as a copy would.
                Me.custom50Field = value
                Me.RaisePropertyChanged("Custom50")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=52)>
        Public Property Custom51() As String
            Get
                ' Custom51 has Order 52, between Custom50 at 51 and Custom52 at 53.
                Return Me.custom51Field
            End Get
            Set(ByVal value As String)
                Me.custom51Field = value
                Me.RaisePropertyChanged("Custom51")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=53)>
        Public Property Custom52() As String
            Get
                ' Custom52 has Order 53, the fifty-fourth position counted from one.
                Return Me.custom52Field
            End Get
            Set(ByVal value As String)
                Me.custom52Field = value
                Me.RaisePropertyChanged("Custom52")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=54)>
        Public Property Custom53() As String
            Get
                ' Custom53 has Order 54. Its partner CustomFieldName53 has Order 144.
                Return Me.custom53Field
            End Get
            Set(ByVal value As String)
                Me.custom53Field = value
                Me.RaisePropertyChanged("Custom53")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=55)>
        Public Property Custom54() As String
            Get
                ' Custom54 has Order 55. The getter is not Overridable, so a derived type listed
                ' in XmlInclude returns this same field.
                Return Me.custom54Field
            End Get
            Set(ByVal value As String)
                ' Setting Custom54 to Nothing removes its element from the next serialization.
                ' Setting it to an empty string keeps an empty element, so the two choices look
                ' different to the service.
                Me.custom54Field = value
                Me.RaisePropertyChanged("Custom54")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=56)>
        Public Property Custom55() As String
            Get
                ' Custom55 has Order 56, the fifty-seventh position counted from one.
                Return Me.custom55Field
            End Get
            Set(ByVal value As String)
                Me.custom55Field = value
                Me.RaisePropertyChanged("Custom55")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=57)>
        Public Property Custom56() As String
            Get
                ' Custom56 has Order 57. Its partner CustomFieldName56 has Order 147.
                Return Me.custom56Field
            End Get
            Set(ByVal value As String)
                Me.custom56Field = value
                Me.RaisePropertyChanged("Custom56")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=58)>
        Public Property Custom57() As String
            Get
                ' Custom57 has Order 58, between Custom56 at 57 and Custom58 at 59.
                Return Me.custom57Field
            End Get
            Set(ByVal value As String)
                ' Nothing in the setter ties Custom57 to CustomFields(56) or to any other array
                ' slot. A caller that wants both to match has to assign both.
                Me.custom57Field = value
                Me.RaisePropertyChanged("Custom57")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=59)>
        Public Property Custom58() As String
            Get
                ' Custom58 has Order 59, the sixtieth position counted from one.
                Return Me.custom58Field
            End Get
            Set(ByVal value As String)
                Me.custom58Field = value
                Me.RaisePropertyChanged("Custom58")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=60)>
        Public Property Custom59() As String
            Get
                ' Custom59 has Order 60. Its partner CustomFieldName59 has Order 150.
                Return Me.custom59Field
            End Get
            Set(ByVal value As String)
                Me.custom59Field = value
                Me.RaisePropertyChanged("Custom59")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=61)>
        Public Property Custom60() As String
            Get
                ' Custom60 has Order 61. Sixty-one Order values, 0 to 60, have been used once
                ' Custom60 is reached.
                Return Me.custom60Field
            End Get
            Set(ByVal value As String)
                ' A listener that updates a display can call back into the getter right away,
                ' because the field is written before RaisePropertyChanged runs.
                Me.custom60Field = value
                Me.RaisePropertyChanged("Custom60")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=62)>
        Public Property Custom61() As String
            Get
                ' Custom61 has Order 62, the sixty-third position counted from one.
                Return Me.custom61Field
            End Get
            Set(ByVal value As String)
                Me.custom61Field = value
                Me.RaisePropertyChanged("Custom61")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=63)>
        Public Property Custom62() As String
            Get
                ' Custom62 has Order 63. Its partner CustomFieldName62 has Order 153.
                Return Me.custom62Field
            End Get
            Set(ByVal value As String)
                Me.custom62Field = value
                Me.RaisePropertyChanged("Custom62")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=64)>
        Public Property Custom63() As String
            Get
                ' Custom63 has Order 64, between Custom62 at 63 and Custom64 at 65.
                Return Me.custom63Field
            End Get
            Set(ByVal value As String)
                ' The event fires even if Custom63 already held this exact string. Listeners that
                ' need real changes only must compare values themselves.
                Me.custom63Field = value
                Me.RaisePropertyChanged("Custom63")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=65)>
        Public Property Custom64() As String
            Get
                ' Custom64 has Order 65, the sixty-sixth position counted from one.
                Return Me.custom64Field
            End Get
            Set(ByVal value As String)
                Me.custom64Field = value
                Me.RaisePropertyChanged("Custom64")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=66)>
        Public Property Custom65() As String
            Get
                ' Custom65 has Order 66. Its partner CustomFieldName65 has Order 156.
                Return Me.custom65Field
            End Get
            Set(ByVal value As String)
                Me.custom65Field = value
                Me.RaisePropertyChanged("Custom65")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=67)>
        Public Property Custom66() As String
            Get
                ' Custom66 has Order 67, between Custom65 at 66 and Custom67 at 68.
                Return Me.custom66Field
            End Get
            Set(ByVal value As String)
                ' Assigning Custom66 from inside a handler for another property is allowed. That
                ' nested call raises its own event before the outer handler continues.
                Me.custom66Field = value
                Me.RaisePropertyChanged("Custom66")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=68)>
        Public Property Custom67() As String
            Get
                ' Custom67 has Order 68, the sixty-ninth position counted from one.
                Return Me.custom67Field
            End Get
            Set(ByVal value As String)
                Me.custom67Field = value
                Me.RaisePropertyChanged("Custom67")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=69)>
        Public Property Custom68() As String
            Get
                ' Custom68 has Order 69. Its partner CustomFieldName68 has Order 159.
                Return Me.custom68Field
            End Get
            Set(ByVal value As String)
                Me.custom68Field = value
                Me.RaisePropertyChanged("Custom68")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=70)>
        Public Property Custom69() As String
            Get
                ' Custom69 has Order 70, between Custom68 at 69 and Custom70 at 71.
                Return Me.custom69Field
            End Get
            Set(ByVal value As String)
                ' Because the field is written before the event, even a handler that throws cannot
                ' stop Custom69 from holding the new value.
                Me.custom69Field = value
                Me.RaisePropertyChanged("Custom69")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=71)>
        Public Property Custom70() As String
            Get
                ' Custom70 has Order 71, the seventy-second position counted from one.
                Return Me.custom70Field
            End Get
            Set(ByVal value As String)
                Me.custom70Field = value
                Me.RaisePropertyChanged("Custom70")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=72)>
        Public Property Custom71() As String
            Get
                ' Custom71 has Order 72. Its partner CustomFieldName71 has Order 162.
                Return Me.custom71Field
            End Get
            Set(ByVal value As String)
                Me.custom71Field = value
                Me.RaisePropertyChanged("Custom71")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=73)>
        Public Property Custom72() As String
            Get
                ' Custom72 has Order 73. Roughly four fifths of the value group comes before this
                ' element.
                Return Me.custom72Field
            End Get
            Set(ByVal value As String)
                ' No conversion is applied. A number meant for Custom72 has to be turned into a
                ' string by the caller first, and it is stored exactly as that string.
                Me.custom72Field = value
                Me.RaisePropertyChanged("Custom72")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=74)>
        Public Property Custom73() As String
            Get
                ' Custom73 has Order 74, the seventy-fifth position counted from one.
                Return Me.custom73Field
            End Get
            Set(ByVal value As String)
                Me.custom73Field = value
                Me.RaisePropertyChanged("Custom73")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=75)>
        Public Property Custom74() As String
            Get
                ' Custom74 has Order 75. Its partner CustomFieldName74 has Order 165.
                Return Me.custom74Field
            End Get
            Set(ByVal value As String)
                Me.custom74Field = value
                Me.RaisePropertyChanged("Custom74")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=76)>
        Public Property Custom75() As String
            Get
                ' Custom75 has Order 76, between Custom74 at 75 and Custom76 at 77.
                Return Me.custom75Field
            End Get
            Set(ByVal value As String)
                ' Every value setter raises exactly one event per call. Code that assigns Custom75
                ' in a loop produces as many events as there are passes.
                Me.custom75Field = value
                Me.RaisePropertyChanged("Custom75")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=77)>
        Public Property Custom76() As String
            Get
                ' Custom76 has Order 77, the seventy-eighth position counted from one.
                Return Me.custom76Field
            End Get
            Set(ByVal value As String)
                Me.custom76Field = value
                Me.RaisePropertyChanged("Custom76")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=78)>
        Public Property Custom77() As String
            Get
                ' Custom77 has Order 78. Its partner CustomFieldName77 has Order 168.
                Return Me.custom77Field
            End Get
            Set(ByVal value As String)
                Me.custom77Field = value
                Me.RaisePropertyChanged("Custom77")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=79)>
        Public Property Custom78() As String
            Get
                ' Custom78 has Order 79, between Custom77 at 78 and Custom79 at 80.
                Return Me.custom78Field
            End Get
            Set(ByVal value As String)
                ' The new string replaces the old one without any merge or append. Two callers
                ' assigning Custom78 one after the other leave only the second value.
                Me.custom78Field = value
                Me.RaisePropertyChanged("Custom78")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=80)>
        Public Property Custom79() As String
            Get
                ' Custom79 has Order 80, the eighty-first position counted from one.
                Return Me.custom79Field
            End Get
            Set(ByVal value As String)
                Me.custom79Field = value
                Me.RaisePropertyChanged("Custom79")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=81)>
        Public Property Custom80() As String
            Get
                ' Custom80 has Order 81. Its partner CustomFieldName80 has Order 171, which is 81
                ' + 90.
                Return Me.custom80Field
            End Get
            Set(ByVal value As String)
                Me.custom80Field = value
                Me.RaisePropertyChanged("Custom80")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=82)>
        Public Property Custom81() As String
            Get
                ' Custom81 has Order 82, between Custom80 at 81 and Custom82 at 83.
                Return Me.custom81Field
            End Get
            Set(ByVal value As String)
                ' Nothing here throws. The only failure a caller can see from assigning Custom81
                ' is one raised by a PropertyChanged handler.
                Me.custom81Field = value
                Me.RaisePropertyChanged("Custom81")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=83)>
        Public Property Custom82() As String
            Get
                ' Custom82 has Order 83, the eighty-fourth position counted from one.
                Return Me.custom82Field
            End Get
            Set(ByVal value As String)
                Me.custom82Field = value
                Me.RaisePropertyChanged("Custom82")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=84)>
        Public Property Custom83() As String
            Get
                ' Custom83 has Order 84. Its partner CustomFieldName83 has Order 174.
                Return Me.custom83Field
            End Get
            Set(ByVal value As String)
                Me.custom83Field = value
                Me.RaisePropertyChanged("Custom83")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=85)>
        Public Property Custom84() As String
            Get
                ' Custom84 has Order 85, between Custom83 at 84 and Custom85 at 86.
                Return Me.custom84Field
            End Get
            Set(ByVal value As String)
                ' The stored reference is shared with the caller. Because the string cannot
                ' change, that sharing is harmless for Custom84.
                Me.custom84Field = value
                Me.RaisePropertyChanged("Custom84")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=86)>
        Public Property Custom85() As String
            Get
                ' Custom85 has Order 86, the eighty-seventh position counted from one.
                Return Me.custom85Field
            End Get
            Set(ByVal value As String)
                Me.custom85Field = value
                Me.RaisePropertyChanged("Custom85")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=87)>
        Public Property Custom86() As String
            Get
                ' Custom86 has Order 87. Its partner CustomFieldName86 has Order 177.
                Return Me.custom86Field
            End Get
            Set(ByVal value As String)
                Me.custom86Field = value
                Me.RaisePropertyChanged("Custom86")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=88)>
        Public Property Custom87() As String
            Get
                ' Custom87 has Order 88, between Custom86 at 87 and Custom88 at 89. Only three
                ' value properties remain after it.
                Return Me.custom87Field
            End Get
            Set(ByVal value As String)
                ' As with the other setters, an assignment to Custom87 made while XmlSerializer
                ' fills a new object reaches listeners only if someone attached a handler before
                ' the object was handed back.
                Me.custom87Field = value
                Me.RaisePropertyChanged("Custom87")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=89)>
        Public Property Custom88() As String
            Get
                ' Custom88 has Order 89, the ninetieth position counted from one.
                Return Me.custom88Field
            End Get
            Set(ByVal value As String)
                Me.custom88Field = value
                Me.RaisePropertyChanged("Custom88")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=90)>
        Public Property Custom89() As String
            Get
                ' Custom89 has Order 90. Its partner CustomFieldName89 has Order 180, the
                ' second-highest Order in the class.
                Return Me.custom89Field
            End Get
            Set(ByVal value As String)
                ' Custom89 is the last value property before Custom90, and its setter follows
                ' exactly the same store-then-notify steps as Custom1.
                Me.custom89Field = value
                ' To add a Custom91 in the same style, the next free value Order would be 92, but
                ' CustomFieldName1 already uses that number. The name Orders would have to move up
                ' first.
                Me.RaisePropertyChanged("Custom89")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=91)>
        Public Property Custom90() As String
            Get
                ' Custom90, at Order 91, is the last value element. CustomFieldName1 follows
                ' directly at Order 92.
                Return Me.custom90Field
            End Get
            Set(ByVal value As String)
                ' Like every value setter, this stores the string without checking length or
                ' content.
                Me.custom90Field = value
                ' The event name must stay in step with the property name if the property is ever
                ' renamed.
                Me.RaisePropertyChanged("Custom90")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=92)>
        Public Property CustomFieldName1() As String
            Get
                ' CustomFieldNameN has Order N + 91. For example, CustomFieldName1 is 92,
                ' CustomFieldName45 is 136 and CustomFieldName90 is 181, the highest Order in the
                ' class.
                Return Me.customFieldName1Field
            End Get
            Set(ByVal value As String)
                ' Name fields follow the same null rule as the values: Nothing is omitted on
                ' write, and an empty string is written as an empty element.
                Me.customFieldName1Field = value
                ' Name changes raise PropertyChanged just as value changes do. A listener that
                ' only cares about values has to filter on PropertyName.
                Me.RaisePropertyChanged("CustomFieldName1")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=93)>
        Public Property CustomFieldName2() As String
            Get
                ' CustomFieldName2 has Order 93 (2 + 91), exactly 90 places after Custom2 at Order
                ' 3.
                Return Me.customFieldName2Field
            End Get
            Set(ByVal value As String)
                ' A name string is stored without checks, just like a value. An empty name and a
                ' Nothing name are both accepted.
                Me.customFieldName2Field = value
                ' This string must read "CustomFieldName2". If it were given as "Custom2",
                ' listeners would take a name change for a value change.
                Me.RaisePropertyChanged("CustomFieldName2")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=94)>
        Public Property CustomFieldName3() As String
            Get
                ' CustomFieldName3 has Order 94, the ninety-fifth position counted from one.
                Return Me.customFieldName3Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName3Field = value
                Me.RaisePropertyChanged("CustomFieldName3")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=95)>
        Public Property CustomFieldName4() As String
            Get
                ' CustomFieldName4 has Order 95, between CustomFieldName3 at 94 and
                ' CustomFieldName5 at 96.
                Return Me.customFieldName4Field
            End Get
            Set(ByVal value As String)
                ' The name is not compared with customFieldName4Field's old value, so assigning
                ' the same name again still raises the event.
                Me.customFieldName4Field = value
                Me.RaisePropertyChanged("CustomFieldName4")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=96)>
        Public Property CustomFieldName5() As String
            Get
                ' CustomFieldName5 has Order 96. It pairs by number with Custom5 at Order 6, 90
                ' positions earlier.
                Return Me.customFieldName5Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName5Field = value
                Me.RaisePropertyChanged("CustomFieldName5")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=97)>
        Public Property CustomFieldName6() As String
            Get
                ' CustomFieldName6 has Order 97, the ninety-eighth position counted from one.
                Return Me.customFieldName6Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName6Field = value
                Me.RaisePropertyChanged("CustomFieldName6")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=98)>
        Public Property CustomFieldName7() As String
            Get
                ' CustomFieldName7 has Order 98. The getter is a plain field read and returns
                ' Nothing until a name is assigned or read from XML.
                Return Me.customFieldName7Field
            End Get
            Set(ByVal value As String)
                ' No lock guards this store. Threads that set CustomFieldName7 at the same time
                ' may each raise an event, and the last writer's string is the one kept.
                Me.customFieldName7Field = value
                Me.RaisePropertyChanged("CustomFieldName7")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=99)>
        Public Property CustomFieldName8() As String
            Get
                ' CustomFieldName8 has Order 99, between CustomFieldName7 at 98 and
                ' CustomFieldName9 at 100.
                Return Me.customFieldName8Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName8Field = value
                Me.RaisePropertyChanged("CustomFieldName8")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=100)>
        Public Property CustomFieldName9() As String
            Get
                ' CustomFieldName9 has Order 100, the 101st position counted from one. It is the
                ' first element with a three-digit Order.
                Return Me.customFieldName9Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName9Field = value
                Me.RaisePropertyChanged("CustomFieldName9")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=101)>
        Public Property CustomFieldName10() As String
            Get
                ' CustomFieldName10 has Order 101, which is 10 + 91. Its value partner Custom10
                ' has Order 11.
                Return Me.customFieldName10Field
            End Get
            Set(ByVal value As String)
                ' The name is stored as given, with no trimming, so "Name " and "Name" count as
                ' two different names.
                Me.customFieldName10Field = value
                Me.RaisePropertyChanged("CustomFieldName10")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=102)>
        Public Property CustomFieldName11() As String
            Get
                ' CustomFieldName11 has Order 102, the 103rd position counted from one.
                Return Me.customFieldName11Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName11Field = value
                Me.RaisePropertyChanged("CustomFieldName11")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=103)>
        Public Property CustomFieldName12() As String
            Get
                ' CustomFieldName12 has Order 103, between CustomFieldName11 at 102 and
                ' CustomFieldName13 at 104.
                Return Me.customFieldName12Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName12Field = value
                Me.RaisePropertyChanged("CustomFieldName12")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=104)>
        Public Property CustomFieldName13() As String
            Get
                ' CustomFieldName13 has Order 104. Custom13 sits 90 Orders earlier, at 14.
                Return Me.customFieldName13Field
            End Get
            Set(ByVal value As String)
                ' Handlers for this event run synchronously. A listener that rebuilds a whole view
                ' on every name change pays that cost once for each of the 90 name setters that is
                ' called.
                Me.customFieldName13Field = value
                Me.RaisePropertyChanged("CustomFieldName13")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=105)>
        Public Property CustomFieldName14() As String
            Get
                ' CustomFieldName14 has Order 105, the 106th position counted from one.
                Return Me.customFieldName14Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName14Field = value
                Me.RaisePropertyChanged("CustomFieldName14")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=106)>
        Public Property CustomFieldName15() As String
            Get
                ' CustomFieldName15 has Order 106. It is not Overridable, so derived types
                ' registered through XmlInclude keep this exact behaviour.
                Return Me.customFieldName15Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName15Field = value
                Me.RaisePropertyChanged("CustomFieldName15")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=107)>
        Public Property CustomFieldName16() As String
            Get
                ' CustomFieldName16 has Order 107, between CustomFieldName15 at 106 and
                ' CustomFieldName17 at 108.
                Return Me.customFieldName16Field
            End Get
            Set(ByVal value As String)
                ' The assignment comes before the event, so a handler reading CustomFieldName16
                ' during the callback gets the new name.
                Me.customFieldName16Field = value
                Me.RaisePropertyChanged("CustomFieldName16")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=108)>
        Public Property CustomFieldName17() As String
            Get
                ' CustomFieldName17 has Order 108, exactly 90 after Custom17 at 18.
                Return Me.customFieldName17Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName17Field = value
                Me.RaisePropertyChanged("CustomFieldName17")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=109)>
        Public Property CustomFieldName18() As String
            Get
                ' CustomFieldName18 has Order 109, the 110th position counted from one.
                Return Me.customFieldName18Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName18Field = value
                Me.RaisePropertyChanged("CustomFieldName18")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=110)>
        Public Property CustomFieldName19() As String
            Get
                ' CustomFieldName19 has Order 110, between CustomFieldName18 at 109 and
                ' CustomFieldName20 at 111.
                Return Me.customFieldName19Field
            End Get
            Set(ByVal value As String)
                ' Nothing links this setter to CustomFieldNames. Changing CustomFieldName19 leaves
                ' every entry of that array as it was.
                Me.customFieldName19Field = value
                Me.RaisePropertyChanged("CustomFieldName19")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=111)>
        Public Property CustomFieldName20() As String
            Get
                ' CustomFieldName20 has Order 111. Its value partner Custom20 has Order 21.
                Return Me.customFieldName20Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName20Field = value
                Me.RaisePropertyChanged("CustomFieldName20")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=112)>
        Public Property CustomFieldName21() As String
            Get
                ' CustomFieldName21 has Order 112, the 113th position counted from one.
                Return Me.customFieldName21Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName21Field = value
                Me.RaisePropertyChanged("CustomFieldName21")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=113)>
        Public Property CustomFieldName22() As String
            Get
                ' CustomFieldName22 has Order 113, between CustomFieldName21 at 112 and
                ' CustomFieldName23 at 114.
                Return Me.customFieldName22Field
            End Get
            Set(ByVal value As String)
                ' A handler that throws leaves customFieldName22Field already changed, because the
                ' field is written before the event is raised.
                Me.customFieldName22Field = value
                Me.RaisePropertyChanged("CustomFieldName22")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=114)>
        Public Property CustomFieldName23() As String
            Get
                ' CustomFieldName23 has Order 114, exactly 90 after Custom23 at 24.
                Return Me.customFieldName23Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName23Field = value
                Me.RaisePropertyChanged("CustomFieldName23")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=115)>
        Public Property CustomFieldName24() As String
            Get
                Return Me.customFieldName24Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName24Field = value
                Me.RaisePropertyChanged("CustomFieldName24")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=116)>
        Public Property CustomFieldName25() As String
            Get
                ' CustomFieldName25 has Order 116. By Order it is written after every value
                ' element and after CustomFieldName1 to CustomFieldName24.
                Return Me.customFieldName25Field
            End Get
            Set(ByVal value As String)
                ' Because strings are immutable, keeping the caller's reference in
                ' customFieldName25Field cannot let the caller change the stored name later.
                Me.customFieldName25Field = value
                Me.RaisePropertyChanged("CustomFieldName25")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=117)>
        Public Property CustomFieldName26() As String
            Get
                Return Me.customFieldName26Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName26Field = value
                Me.RaisePropertyChanged("CustomFieldName26")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=118)>
        Public Property CustomFieldName27() As String
            Get
                ' CustomFieldName27 has Order 118, the 119th position counted from one.
                Return Me.customFieldName27Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName27Field = value
                Me.RaisePropertyChanged("CustomFieldName27")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=119)>
        Public Property CustomFieldName28() As String
            Get
                Return Me.customFieldName28Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName28Field = value
                Me.RaisePropertyChanged("CustomFieldName28")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=120)>
        Public Property CustomFieldName29() As String
            Get
                ' CustomFieldName29 has Order 120. Its value partner Custom29 has Order 30.
                Return Me.customFieldName29Field
            End Get
            Set(ByVal value As String)
                ' Deserialization runs this line once for each CustomFieldName29 element read. A
                ' missing element never reaches the setter.
                Me.customFieldName29Field = value
                Me.RaisePropertyChanged("CustomFieldName29")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=121)>
        Public Property CustomFieldName30() As String
            Get
                Return Me.customFieldName30Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName30Field = value
                Me.RaisePropertyChanged("CustomFieldName30")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=122)>
        Public Property CustomFieldName31() As String
            Get
                ' CustomFieldName31 has Order 122, between CustomFieldName30 at 121 and
                ' CustomFieldName32 at 123.
                Return Me.customFieldName31Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName31Field = value
                Me.RaisePropertyChanged("CustomFieldName31")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=123)>
        Public Property CustomFieldName32() As String
            Get
                Return Me.customFieldName32Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName32Field = value
                Me.RaisePropertyChanged("CustomFieldName32")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=124)>
        Public Property CustomFieldName33() As String
            Get
                ' CustomFieldName33 has Order 124, exactly 90 after Custom33 at 34.
                Return Me.customFieldName33Field
            End Get
            Set(ByVal value As String)
                ' No validation is made for characters that XML cannot hold. Whatever string is
                ' assigned reaches XmlSerializer unchanged when the object is written.
                Me.customFieldName33Field = value
                Me.RaisePropertyChanged("CustomFieldName33")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=125)>
        Public Property CustomFieldName34() As String
            Get
                Return Me.customFieldName34Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName34Field = value
                Me.RaisePropertyChanged("CustomFieldName34")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=126)>
        Public Property CustomFieldName35() As String
            Get
                ' CustomFieldName35 has Order 126, the 127th position counted from one.
                Return Me.customFieldName35Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName35Field = value
                Me.RaisePropertyChanged("CustomFieldName35")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=127)>
        Public Property CustomFieldName36() As String
            Get
                Return Me.customFieldName36Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName36Field = value
                Me.RaisePropertyChanged("CustomFieldName36")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=128)>
        Public Property CustomFieldName37() As String
            Get
                ' CustomFieldName37 has Order 128. Its value partner Custom37 has Order 38.
                Return Me.customFieldName37Field
            End Get
            Set(ByVal value As String)
                ' The event fires on every assignment, including a repeat of the current name. A
                ' listener that logs changes will log each repeat.
                Me.customFieldName37Field = value
                Me.RaisePropertyChanged("CustomFieldName37")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=129)>
        Public Property CustomFieldName38() As String
            Get
                Return Me.customFieldName38Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName38Field = value
                Me.RaisePropertyChanged("CustomFieldName38")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=130)>
        Public Property CustomFieldName39() As String
            Get
                ' CustomFieldName39 has Order 130, between CustomFieldName38 at 129 and
                ' CustomFieldName40 at 131.
                Return Me.customFieldName39Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName39Field = value
                Me.RaisePropertyChanged("CustomFieldName39")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=131)>
        Public Property CustomFieldName40() As String
            Get
                Return Me.customFieldName40Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName40Field = value
                Me.RaisePropertyChanged("CustomFieldName40")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=132)>
        Public Property CustomFieldName41() As String
            Get
                ' CustomFieldName41 has Order 132, exactly 90 after Custom41 at 42.
                Return Me.customFieldName41Field
            End Get
            Set(ByVal value As String)
                ' A handler for another property may assign CustomFieldName41. This setter then
                ' raises its own event before that handler continues.
                Me.customFieldName41Field = value
                Me.RaisePropertyChanged("CustomFieldName41")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=133)>
        Public Property CustomFieldName42() As String
            Get
                Return Me.customFieldName42Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName42Field = value
                Me.RaisePropertyChanged("CustomFieldName42")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=134)>
        Public Property CustomFieldName43() As String
            Get
                ' CustomFieldName43 has Order 134, the 135th position counted from one.
                Return Me.customFieldName43Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName43Field = value
                Me.RaisePropertyChanged("CustomFieldName43")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=135)>
        Public Property CustomFieldName44() As String
            Get
                Return Me.customFieldName44Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName44Field = value
                Me.RaisePropertyChanged("CustomFieldName44")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=136)>
        Public Property CustomFieldName45() As String
            Get
                ' CustomFieldName45 has Order 136, the middle of the name group. Forty-four name
                ' elements come before it and forty-five after.
                Return Me.customFieldName45Field
            End Get
            Set(ByVal value As String)
                ' The previous name is discarded. PropertyChangedEventArgs gives only
                ' "CustomFieldName45", so a listener needing the old name must have kept it.
                Me.customFieldName45Field = value
                Me.RaisePropertyChanged("CustomFieldName45")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=137)>
        Public Property CustomFieldName46() As String
            Get
                Return Me.customFieldName46Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName46Field = value
                Me.RaisePropertyChanged("CustomFieldName46")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=138)>
        Public Property CustomFieldName47() As String
            Get
                ' CustomFieldName47 has Order 138. Its value partner Custom47 has Order 48.
                Return Me.customFieldName47Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName47Field = value
                Me.RaisePropertyChanged("CustomFieldName47")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=139)>
        Public Property CustomFieldName48() As String
            Get
                Return Me.customFieldName48Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName48Field = value
                Me.RaisePropertyChanged("CustomFieldName48")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=140)>
        Public Property CustomFieldName49() As String
            Get
                ' CustomFieldName49 has Order 140, between CustomFieldName48 at 139 and
                ' CustomFieldName50 at 141.
                Return Me.customFieldName49Field
            End Get
            Set(ByVal value As String)
                ' Assigning Nothing removes this element from the next serialization, whereas an
                ' empty string keeps an empty CustomFieldName49 element.
                Me.customFieldName49Field = value
                Me.RaisePropertyChanged("CustomFieldName49")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=141)>
        Public Property CustomFieldName50() As String
            Get
                Return Me.customFieldName50Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName50Field = value
                Me.RaisePropertyChanged("CustomFieldName50")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=142)>
        Public Property CustomFieldName51() As String
            Get
                ' CustomFieldName51 has Order 142, exactly 90 after Custom51 at 52.
                Return Me.customFieldName51Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName51Field = value
                Me.RaisePropertyChanged("CustomFieldName51")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=143)>
        Public Property CustomFieldName52() As String
            Get
                Return Me.customFieldName52Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName52Field = value
                Me.RaisePropertyChanged("CustomFieldName52")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=144)>
        Public Property CustomFieldName53() As String
            Get
                ' CustomFieldName53 has Order 144, the 145th position counted from one.
                Return Me.customFieldName53Field
            End Get
            Set(ByVal value As String)
                ' No lock is taken. The store and the event are separate steps that a concurrent
                ' setter on another thread can run between.
                Me.customFieldName53Field = value
                Me.RaisePropertyChanged("CustomFieldName53")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=145)>
        Public Property CustomFieldName54() As String
            Get
                Return Me.customFieldName54Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName54Field = value
                Me.RaisePropertyChanged("CustomFieldName54")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=146)>
        Public Property CustomFieldName55() As String
            Get
                ' CustomFieldName55 has Order 146. Its value partner Custom55 has Order 56.
                Return Me.customFieldName55Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName55Field = value
                Me.RaisePropertyChanged("CustomFieldName55")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=147)>
        Public Property CustomFieldName56() As String
            Get
                Return Me.customFieldName56Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName56Field = value
                Me.RaisePropertyChanged("CustomFieldName56")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=148)>
        Public Property CustomFieldName57() As String
            Get
                ' CustomFieldName57 has Order 148, between CustomFieldName56 at 147 and
                ' CustomFieldName58 at 149.
                Return Me.customFieldName57Field
            End Get
            Set(ByVal value As String)
                ' Names are accepted whatever their length. A long name is written to the XML in
                ' full.
                Me.customFieldName57Field = value
                Me.RaisePropertyChanged("CustomFieldName57")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=149)>
        Public Property CustomFieldName58() As String
            Get
                Return Me.customFieldName58Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName58Field = value
                Me.RaisePropertyChanged("CustomFieldName58")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=150)>
        Public Property CustomFieldName59() As String
            Get
                ' CustomFieldName59 has Order 150, exactly 90 after Custom59 at 60.
                Return Me.customFieldName59Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName59Field = value
                Me.RaisePropertyChanged("CustomFieldName59")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=151)>
        Public Property CustomFieldName60() As String
            Get
                Return Me.customFieldName60Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName60Field = value
                Me.RaisePropertyChanged("CustomFieldName60")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=152)>
        Public Property CustomFieldName61() As String
            Get
                ' CustomFieldName61 has Order 152, the 153rd position counted from one.
                Return Me.customFieldName61Field
            End Get
            Set(ByVal value As String)
                ' A name that repeats another CustomFieldNameN is stored without complaint. Both
                ' copies are then written to the XML under their own element names.
                Me.customFieldName61Field = value
                Me.RaisePropertyChanged("CustomFieldName61")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=153)>
        Public Property CustomFieldName62() As String
            Get
                Return Me.customFieldName62Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName62Field = value
                Me.RaisePropertyChanged("CustomFieldName62")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=154)>
        Public Property CustomFieldName63() As String
            Get
                ' CustomFieldName63 has Order 154. Its value partner Custom63 has Order 64.
                Return Me.customFieldName63Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName63Field = value
                Me.RaisePropertyChanged("CustomFieldName63")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=155)>
        Public Property CustomFieldName64() As String
            Get
                Return Me.customFieldName64Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName64Field = value
                Me.RaisePropertyChanged("CustomFieldName64")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=156)>
        Public Property CustomFieldName65() As String
            Get
                ' CustomFieldName65 has Order 156, between CustomFieldName64 at 155 and
                ' CustomFieldName66 at 157.
                Return Me.customFieldName65Field
            End Get
            Set(ByVal value As String)
                ' Because the setter writes before it notifies, a listener reading
                ' CustomFieldName65 during the event already sees the name stored here.
                Me.customFieldName65Field = value
                Me.RaisePropertyChanged("CustomFieldName65")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=157)>
        Public Property CustomFieldName66() As String
            Get
                Return Me.customFieldName66Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName66Field = value
                Me.RaisePropertyChanged("CustomFieldName66")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=158)>
        Public Property CustomFieldName67() As String
            Get
                ' CustomFieldName67 has Order 158, exactly 90 after Custom67 at 68.
                Return Me.customFieldName67Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName67Field = value
                Me.RaisePropertyChanged("CustomFieldName67")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=159)>
        Public Property CustomFieldName68() As String
            Get
                Return Me.customFieldName68Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName68Field = value
                Me.RaisePropertyChanged("CustomFieldName68")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=160)>
        Public Property CustomFieldName69() As String
            Get
                ' CustomFieldName69 has Order 160, the 161st position counted from one.
                Return Me.customFieldName69Field
            End Get
            Set(ByVal value As String)
                ' Like every other setter here, this one cannot fail on its own. Any exception a
                ' caller sees comes from a PropertyChanged handler.
                Me.customFieldName69Field = value
                Me.RaisePropertyChanged("CustomFieldName69")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=161)>
        Public Property CustomFieldName70() As String
            Get
                Return Me.customFieldName70Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName70Field = value
                Me.RaisePropertyChanged("CustomFieldName70")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=162)>
        Public Property CustomFieldName71() As String
            Get
                ' CustomFieldName71 has Order 162. Its value partner Custom71 has Order 72.
                Return Me.customFieldName71Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName71Field = value
                Me.RaisePropertyChanged("CustomFieldName71")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=163)>
        Public Property CustomFieldName72() As String
            Get
                Return Me.customFieldName72Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName72Field = value
                Me.RaisePropertyChanged("CustomFieldName72")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=164)>
        Public Property CustomFieldName73() As String
            Get
                ' CustomFieldName73 has Order 164, between CustomFieldName72 at 163 and
                ' CustomFieldName74 at 165.
                Return Me.customFieldName73Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName73Field = value
                Me.RaisePropertyChanged("CustomFieldName73")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=165)>
        Public Property CustomFieldName74() As String
            Get
                Return Me.customFieldName74Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName74Field = value
                Me.RaisePropertyChanged("CustomFieldName74")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=166)>
        Public Property CustomFieldName75() As String
            Get
                ' CustomFieldName75 has Order 166, exactly 90 after Custom75 at 76.
                Return Me.customFieldName75Field
            End Get
            Set(ByVal value As String)
                ' Setting the name in a loop raises one event per pass. No batching or suppression
                ' exists in this class.
                Me.customFieldName75Field = value
                Me.RaisePropertyChanged("CustomFieldName75")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=167)>
        Public Property CustomFieldName76() As String
            Get
                Return Me.customFieldName76Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName76Field = value
                Me.RaisePropertyChanged("CustomFieldName76")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=168)>
        Public Property CustomFieldName77() As String
            Get
                ' CustomFieldName77 has Order 168, the 169th position counted from one.
                Return Me.customFieldName77Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName77Field = value
                Me.RaisePropertyChanged("CustomFieldName77")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=169)>
        Public Property CustomFieldName78() As String
            Get
                Return Me.customFieldName78Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName78Field = value
                Me.RaisePropertyChanged("CustomFieldName78")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=170)>
        Public Property CustomFieldName79() As String
            Get
                ' CustomFieldName79 has Order 170. Its value partner Custom79 has Order 80.
                Return Me.customFieldName79Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName79Field = value
                Me.RaisePropertyChanged("CustomFieldName79")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=171)>
        Public Property CustomFieldName80() As String
            Get
                Return Me.customFieldName80Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName80Field = value
                Me.RaisePropertyChanged("CustomFieldName80")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=172)>
        Public Property CustomFieldName81() As String
            Get
                ' CustomFieldName81 has Order 172, between CustomFieldName80 at 171 and
                ' CustomFieldName82 at 173.
                Return Me.customFieldName81Field
            End Get
            Set(ByVal value As String)
                ' The name is stored exactly as given, so a caller matching names later must use
                ' the same spelling and case.
                Me.customFieldName81Field = value
                Me.RaisePropertyChanged("CustomFieldName81")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=173)>
        Public Property CustomFieldName82() As String
            Get
                Return Me.customFieldName82Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName82Field = value
                Me.RaisePropertyChanged("CustomFieldName82")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=174)>
        Public Property CustomFieldName83() As String
            Get
                ' CustomFieldName83 has Order 174, exactly 90 after Custom83 at 84.
                Return Me.customFieldName83Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName83Field = value
                Me.RaisePropertyChanged("CustomFieldName83")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=175)>
        Public Property CustomFieldName84() As String
            Get
                Return Me.customFieldName84Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName84Field = value
                Me.RaisePropertyChanged("CustomFieldName84")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=176)>
        Public Property CustomFieldName85() As String
            Get
                ' CustomFieldName85 has Order 176, the 177th position counted from one. Only five
                ' name elements follow it.
                Return Me.customFieldName85Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName85Field = value
                Me.RaisePropertyChanged("CustomFieldName85")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=177)>
        Public Property CustomFieldName86() As String
            Get
                Return Me.customFieldName86Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName86Field = value
                Me.RaisePropertyChanged("CustomFieldName86")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=178)>
        Public Property CustomFieldName87() As String
            Get
                ' CustomFieldName87 has Order 178. Its value partner Custom87 has Order 88.
                Return Me.customFieldName87Field
            End Get
            Set(ByVal value As String)
                ' Handlers run on the thread that calls this setter. A listener bound to a user
                ' interface must handle that itself if CustomFieldName87 is set from a worker
                ' thread.
                Me.customFieldName87Field = value
                Me.RaisePropertyChanged("CustomFieldName87")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=179)>
        Public Property CustomFieldName88() As String
            Get
                ' CustomFieldName88 has Order 179, between CustomFieldName87 at 178 and
                ' CustomFieldName89 at 180.
                Return Me.customFieldName88Field
            End Get
            Set(ByVal value As String)
                Me.customFieldName88Field = value
                Me.RaisePropertyChanged("CustomFieldName88")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=180)>
        Public Property CustomFieldName89() As String
            Get
                ' CustomFieldName89 has Order 180, exactly 90 after Custom89 at 90. Only
                ' CustomFieldName90 is written after it.
                Return Me.customFieldName89Field
            End Get
            Set(ByVal value As String)
                ' As with each name setter, nothing here changes Custom89 or CustomFieldNames.
                ' Keeping them consistent is left to the caller.
                Me.customFieldName89Field = value
                ' The literal "CustomFieldName89" differs from "CustomFieldName8" by one digit. A
                ' slip here would notify listeners about the wrong property with no compiler
                ' warning.
                Me.RaisePropertyChanged("CustomFieldName89")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=181)>
        Public Property CustomFieldName90() As String
            Get
                ' CustomFieldName90 is the last element written for a Custom.
                Return Me.customFieldName90Field
            End Get
            Set(ByVal value As String)
                ' Nothing checks that this name is distinct from the other 89 name fields;
                ' duplicate names are stored as given.
                Me.customFieldName90Field = value
                ' This is the last of the 182 property names a listener can receive from this
                ' class.
                Me.RaisePropertyChanged("CustomFieldName90")
            End Set
        End Property

        ''' <summary>
        ''' This is the single INotifyPropertyChanged event shared by all 182 properties. A handler
        ''' tells them apart only by PropertyName in the event arguments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This is Protected so subclasses can raise the same event through one path, without
        ''' touching the backing delegate.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so the setters need no null
            ' check. Handlers run synchronously on the setter's thread. An exception thrown by a
            ' handler leaves the setter after the field already holds the new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class


End Namespace
