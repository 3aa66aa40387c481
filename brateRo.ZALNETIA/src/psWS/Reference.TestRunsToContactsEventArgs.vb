' Wraps the outcome of each asynchronous web-service call in a typed event-arguments object
' derived from AsyncCompletedEventArgs. Every class takes the raw reply values as an Object array,
' together with the error, the cancellation flag and the caller's state token. It hands the last
' three to the base class and keeps the array. Each read-only property first asks the base class
' to throw if the call failed or was cancelled, then casts one fixed slot of the array to its
' declared type. Slots are read by position, so whoever builds the array must put values in the
' order the properties read them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    ''' <summary>
    ''' Exposes an Integer reply held in slot 0 of the results array. DebuggerStepThrough makes the
    ''' debugger step over these members, and DesignerCategory("code") makes the designer open the
    ''' class as code rather than as a design surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestRuns_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Refers to the same array object the constructor received, not a copy, so a later change
        ''' to that array's elements shows through the properties.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend visibility limits construction to this assembly; outside code can receive
        ''' instances but cannot create them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, the cancellation flag and the state token. These
            ' back Error, Cancelled and UserState, and they decide what RaiseExceptionIfNecessary
            ' does.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                ' Runs before any slot is read. A non-null error is rethrown wrapped in a
                ' TargetInvocationException, and a cancelled call raises
                ' InvalidOperationException, so the cast below runs only after a call that
                ' finished normally.
                Me.RaiseExceptionIfNecessary
                ' The conversion goes through the Visual Basic runtime. A boxed 7 in slot 0
                ' returns 7, and a Nothing slot returns 0 rather than throwing. A value that
                ' cannot convert throws InvalidCastException. A Nothing array throws
                ' NullReferenceException and an empty one throws IndexOutOfRangeException before
                ' any conversion happens.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single TestRun taken from slot 0. A Nothing slot makes Result return Nothing
    ''' without an exception, because a cast to a class type accepts Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestRuns_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestRun
            Get
                Me.RaiseExceptionIfNecessary
                ' This is a reference cast, so the slot must hold a TestRun or a type derived from
                ' it; anything else throws InvalidCastException.
                Return CType(Me.results(0),TestRun)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of TestRun from slot 0. Casting an array does not copy it, so the reader
    ''' gets the very array stored in the results, and an empty array stays empty rather than
    ''' turning into Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestRuns_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestRun()
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 holds a single TestRun instead of an array, this cast throws
                ' InvalidCastException.
                Return CType(Me.results(0),TestRun())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single TestRunItem from slot 0. Nothing is cached: each read of Result repeats the
    ''' error check and the cast, and returns the same object each time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestRunItems_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestRunItem
            Get
                ' A handler that reads Result without first testing Error or Cancelled gets the
                ' failure as an exception at this point instead of a value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TestRunItem)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of TestRunItem from slot 0, in the same shape as the other criteria
    ''' classes. A Nothing slot yields Nothing, which is different from an empty array and must be
    ''' checked separately before iterating.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestRunItems_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestRunItem()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TestRunItem())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single TestRunResult from slot 0. Apart from the result type, its layout matches
    ''' the other single-object classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestRunResults_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestRunResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TestRunResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of TestRunResult from slot 0. Its elements may themselves be Nothing; the
    ''' cast checks only the array's own type, not its contents.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestRunResults_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestRunResult()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TestRunResult())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer reply from slot 0. Because a Nothing slot converts to 0, a reader cannot
    ''' tell a missing value from a real zero here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Reads three slots: slot 0 as the Integer Result, slot 1 as an AuthenticationData and slot 2
    ''' as a String. If the reply array has only two elements, Result and AuthenticationData work,
    ''' but Description throws IndexOutOfRangeException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeLists_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Slot 0 here, with the companion values after it; moving any value in the reply array
        ''' shifts every property below.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        ''' <summary>
        ''' Applies the same error check as Result, so after a failed or cancelled call this throws
        ''' even if slot 1 holds a value.
        ''' </summary>
        Public ReadOnly Property AuthenticationData() As AuthenticationData
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),AuthenticationData)
            End Get
        End Property
        
        ''' <summary>
        ''' CType to String uses the Visual Basic string conversion, so a boxed number in slot 2
        ''' comes back as its text instead of failing. A Nothing slot gives a Nothing string.
        ''' </summary>
        Public ReadOnly Property Description() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Has no Result property. Slot 0 holds an AuthenticationData and slot 1 an Integer, so its
    ''' indexes start one lower than in the add and load classes, and confusing the layouts makes
    ''' the casts fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeLists_DeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property AuthenticationData() As AuthenticationData
            Get
                Me.RaiseExceptionIfNecessary
                ' AuthenticationData comes first here, at slot 0, unlike the add and load classes,
                ' which keep it at slot 1.
                Return CType(Me.results(0),AuthenticationData)
            End Get
        End Property
        
        Public ReadOnly Property ChangeListId() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing in slot 1 returns 0, which looks the same as an identifier of 0.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Reads two slots: an SCMChangeList array at slot 0 and an AuthenticationData at slot 1. For a
    ''' reply of {lists, auth}, Result returns lists and AuthenticationData returns auth.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeLists_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SCMChangeList()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SCMChangeList())
            End Get
        End Property
        
        ''' <summary>
        ''' If the reply array has only one element, Result still works but this property throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public ReadOnly Property AuthenticationData() As AuthenticationData
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),AuthenticationData)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Reads only slot 0 as an SCMChangeList array. Any further elements in the reply array cannot
    ''' be reached through this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeLists_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SCMChangeList()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SCMChangeList())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0. Nothing converts to 0 and a non-numeric value throws
    ''' InvalidCastException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeListFile_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Uses the same two-slot layout as the change-list delete class: AuthenticationData at slot 0
    ''' and an Integer identifier at slot 1, with no Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeListFile_DeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property AuthenticationData() As AuthenticationData
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AuthenticationData)
            End Get
        End Property
        
        Public ReadOnly Property ChangeListFileId() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Reads slot 1. The load class below has a property with the same name that reads
                ' slot 2, so the two are not interchangeable.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Reads three slots: an SCMChangeListFile array at slot 0, an AuthenticationData at slot 1 and
    ''' an Integer at slot 2. For a reply of {files, auth, 5}, the three properties return files,
    ''' auth and 5.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeListFile_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SCMChangeListFile()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SCMChangeListFile())
            End Get
        End Property
        
        Public ReadOnly Property AuthenticationData() As AuthenticationData
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),AuthenticationData)
            End Get
        End Property
        
        Public ReadOnly Property ChangeListFileId() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is the last one read. A two-element reply lets the first two properties
                ' work but makes this one throw IndexOutOfRangeException.
                Return CType(Me.results(2),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes only slot 0, cast to an SCMChangeListFile array. It has no AuthenticationData
    ''' property, unlike the load class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SCMChangeListFile_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SCMChangeListFile()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SCMChangeListFile())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single TestCase from slot 0. A slot holding an array of TestCase throws
    ''' InvalidCastException here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestCases_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestCase
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TestCase)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of TestCase from slot 0. Reading Length on the result needs a Nothing check
    ''' first, since a Nothing slot passes through the cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestCases_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestCase()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TestCase())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same shape as the criteria class above: one slot, cast to a TestCase array. Only the
    ''' class type tells the two replies apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestCases_LoadByUNCCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TestCase()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TestCase())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0. For a boxed 15 with no error, Result returns 15.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestCases_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of Audit from slot 0. The error check comes first, so after a failed call
    ''' this array is never reached.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Audits_LoadElevatedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Audit()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Audit())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0. A boxed Long whose value fits in an Integer converts without
    ''' error, and a value outside the Integer range throws OverflowException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Notes_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of Notes from slot 0. Notes is used here as the element type itself, so the
    ''' cast expects Notes(), not a wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Notes_GetListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Notes()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Notes())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single Notes object from slot 0, the single-object counterpart of the list class
    ''' above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Notes_GetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Notes
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Notes)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a Notes object rather than an Integer, so this reply carries back an object. It uses
    ''' the same slot and cast as the single-object class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Notes_UpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Notes
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Notes)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0, with the same conversion rules as the other Integer replies
    ''' in this file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class User_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0. An absent value comes through as 0, so 0 is the only sign
    ''' the reply had nothing in that slot.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class User_GetIdByEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a String from slot 0. For a Nothing slot Result returns Nothing, not an empty
    ''' string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class User_GetEmailByIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single LoginInfo from slot 0. Each read re-checks Error and Cancelled, so a
    ''' cancelled call throws InvalidOperationException on every attempt.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLoginInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LoginInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LoginInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same shape as the class above, one LoginInfo at slot 0; only the class type differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLoginInfoByEntityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LoginInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LoginInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single Bug from slot 0. The result is the stored object itself, so changes made
    ''' through it show wherever else that object is referenced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Bugs_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Bug
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Bug)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a String array from slot 0. The slot must really hold a String(); an Object() that
    ''' happens to contain strings is not convertible and throws InvalidCastException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Bugs_GetStatusesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0. A boxed Double with a fractional part is rounded by the
    ''' runtime conversion rather than rejected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Bugs_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of Bug from slot 0. The array is shared with the results array, not
    ''' duplicated per read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Bugs_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Bug()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Bug())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single FunctionalSpec from slot 0, with the same error-then-cast order as the
    ''' other single-object classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FunctionalSpecs_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As FunctionalSpec
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FunctionalSpec)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of FunctionalSpec from slot 0. An array of another element type in that
    ''' slot fails the cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FunctionalSpecs_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As FunctionalSpec()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FunctionalSpec())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0. A Nothing slot returns 0 without an exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FunctionalSpecs_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes a single Contact from slot 0. A Nothing slot returns Nothing, so callers need a null
    ''' check before using members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Contacts_LoadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Contact
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Contact)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an array of Contact from slot 0. An empty array and a Nothing slot are two distinct
    ''' outcomes the reader has to handle separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Contacts_LoadByCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Contact()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Contact())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Exposes an Integer from slot 0. It is the last of the single-slot Integer replies and
    ''' follows the same check-then-convert rules as the rest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Contacts_AddCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
End Namespace
