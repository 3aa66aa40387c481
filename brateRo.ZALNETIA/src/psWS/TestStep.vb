' TestStep is a plain data holder for one test step that XmlSerializer maps to and from XML
' elements in a fixed order. Each property wraps a private backing field. Each setter stores the
' incoming value first and then raises PropertyChanged with the property's name, so bound
' listeners read the new value when they are notified. No setter validates, converts or
' range-checks anything.
Option Strict Off
Option Explicit On


Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace psWS
    
    ''' <summary>
    ''' XmlType puts the serialized elements under the given XML namespace, so XML from elsewhere
    ''' must use that namespace to deserialize into this type. DebuggerStepThrough makes the
    ''' debugger skip over these property bodies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.pragmaticsw.com/")>  _
    Public Class TestStep
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private testIdField As Integer
        
        Private testStepIdField As Integer
        
        Private titleField As String
        
        Private seqField As Integer
        
        ''' <summary>
        ''' This flag is a String, not a Boolean, and is stored exactly as given, so callers must
        ''' agree on its textual values.
        ''' </summary>
        Private isStoppedOnFailField As String
        
        Private stepField As String
        
        Private expectedResultField As String
        
        ''' <summary>
        ''' Date is a value type, so an unset date holds Date.MinValue rather than Nothing and is
        ''' still written out by the serializer.
        ''' </summary>
        Private dateCreatedField As Date
        
        Private dateUpdatedField As Date
        
        Private createUserIdField As Integer
        
        Private updateUserIdField As Integer
        
        Private scriptNameField As String
        
        Private nbrFilesField As Integer
        
        Private scriptSourceIdField As Integer
        
        ''' <summary>
        ''' The Order values 0 to 13 fix the element sequence in the XML. XmlSerializer requires
        ''' that either every serialized member sets Order or none does, so any new property needs
        ''' the next number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TestId() As Integer
            Get
                Return Me.testIdField
            End Get
            Set
                Me.testIdField = value
                ' The event fires on every assignment, including when the new value equals the old
                ' one.
                Me.RaisePropertyChanged("TestId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TestStepId() As Integer
            Get
                Return Me.testStepIdField
            End Get
            Set
                Me.testStepIdField = value
                Me.RaisePropertyChanged("TestStepId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        ''' <summary>
        ''' Seq is a plain integer with no uniqueness or range check, so duplicate or negative
        ''' values pass through unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Seq() As Integer
            Get
                Return Me.seqField
            End Get
            Set
                Me.seqField = value
                Me.RaisePropertyChanged("Seq")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property IsStoppedOnFail() As String
            Get
                Return Me.isStoppedOnFailField
            End Get
            Set
                Me.isStoppedOnFailField = value
                Me.RaisePropertyChanged("IsStoppedOnFail")
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets are needed because Step is a Visual Basic keyword. The element name and the
        ''' event name are both plain "Step".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property [Step]() As String
            Get
                Return Me.stepField
            End Get
            Set
                Me.stepField = value
                ' The string must match the property name exactly, or listeners that filter on the
                ' name will miss the change.
                Me.RaisePropertyChanged("Step")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ExpectedResult() As String
            Get
                Return Me.expectedResultField
            End Get
            Set
                Me.expectedResultField = value
                Me.RaisePropertyChanged("ExpectedResult")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
                Me.RaisePropertyChanged("DateCreated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DateUpdated() As Date
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
                Me.RaisePropertyChanged("DateUpdated")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property CreateUserId() As Integer
            Get
                Return Me.createUserIdField
            End Get
            Set
                Me.createUserIdField = value
                Me.RaisePropertyChanged("CreateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUserId() As Integer
            Get
                Return Me.updateUserIdField
            End Get
            Set
                Me.updateUserIdField = value
                Me.RaisePropertyChanged("UpdateUserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ScriptName() As String
            Get
                Return Me.scriptNameField
            End Get
            Set
                Me.scriptNameField = value
                Me.RaisePropertyChanged("ScriptName")
            End Set
        End Property
        
        ''' <summary>
        ''' NbrFiles is stored as given and is not derived from or checked against any file data.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property NbrFiles() As Integer
            Get
                Return Me.nbrFilesField
            End Get
            Set
                Me.nbrFilesField = value
                Me.RaisePropertyChanged("NbrFiles")
            End Set
        End Property
        
        ''' <summary>
        ''' ScriptSourceId is the last element (Order 13), so deserialization expects it after
        ''' NbrFiles.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property ScriptSourceId() As Integer
            Get
                Return Me.scriptSourceIdField
            End Get
            Set
                Me.scriptSourceIdField = value
                Me.RaisePropertyChanged("ScriptSourceId")
            End Set
        End Property
        
        ''' <summary>
        ''' This single event carries every property change, and listeners tell the changes apart by
        ''' PropertyName.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The method is Protected, so derived classes can raise notifications for their own
        ''' properties. In Visual Basic, RaiseEvent does nothing when no handler is attached, so
        ''' setters are safe to call before any binding exists.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Me is passed as the sender, so one handler attached to several steps can tell which
            ' instance changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
