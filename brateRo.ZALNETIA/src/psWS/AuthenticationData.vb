Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace psWS
    
    ''' <summary>
    ''' Generated contract for the authentication block sent to the web service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.alvora.com/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AuthenticationData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' String fields start as Nothing, and XmlSerializer leaves out an element whose String
        ''' value is Nothing, so an unset AppCode sends no AppCode element at all.
        ''' </summary>
        Private appCodeField As String

        ''' <summary>
        ''' Integer fields default to 0 and are written even when unset, so the service receives 0
        ''' rather than a missing DeptId.
        ''' </summary>
        Private deptIdField As Integer

        Private projIdField As Integer

        Private userIdField As Integer

        ''' <summary>
        ''' ToString below never includes this value, so its text output shows only the three
        ''' identifying parts.
        ''' </summary>
        Private passCodeField As String

        ''' <summary>
        ''' Nothing by default; the serializer omits the array element while it is Nothing.
        ''' </summary>
        Private projIdsField() As Integer

        ''' <summary>
        ''' Once one member carries an Order value, XmlSerializer requires every serialized member
        ''' of the class to carry one, so a new property needs Order:=6 or later.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property AppCode() As String
            Get
                Return Me.appCodeField
            End Get
            Set
                Me.appCodeField = value
                ' The event fires after the field is stored, so a handler that reads AppCode sees
                ' the new value.
                Me.RaisePropertyChanged("AppCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property DeptId() As Integer
            Get
                Return Me.deptIdField
            End Get
            Set
                Me.deptIdField = value
                Me.RaisePropertyChanged("DeptId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property ProjId() As Integer
            Get
                Return Me.projIdField
            End Get
            Set
                Me.projIdField = value
                Me.RaisePropertyChanged("ProjId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property PassCode() As String
            Get
                Return Me.passCodeField
            End Get
            Set
                Me.passCodeField = value
                Me.RaisePropertyChanged("PassCode")
            End Set
        End Property

        ''' <summary>
        ''' XmlArray writes a wrapper element with one child per Integer, not repeated top-level
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>
        Public Property ProjIds() As Integer()
            Get
                ' Returns the stored array itself, so a caller changing one of its elements alters
                ' this object without PropertyChanged being raised.
                Return Me.projIdsField
            End Get
            Set
                ' Stores the caller's array reference; assigning Nothing makes the serializer drop
                ' the ProjIds wrapper element again.
                Me.projIdsField = value
                Me.RaisePropertyChanged("ProjIds")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no check for listeners is
            ' needed before it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub

        ''' <summary>
        ''' Joins only AppCode, DeptId and ProjId, for example "APP|3|17". UserId, PassCode and
        ''' ProjIds are left out.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' String.Format writes Nothing as empty text, so with AppCode unset, DeptId 3 and
            ' ProjId 17 the result is "|3|17".
            Return String.Format("{0}|{1}|{2}", AppCode, DeptId, ProjId)
        End Function
    End Class
End Namespace
