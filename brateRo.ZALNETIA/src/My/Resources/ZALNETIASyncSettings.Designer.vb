Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class ZALNETIASyncSettings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("brateRo.ZALNETIA.ZALNETIASyncSettings", GetType(ZALNETIASyncSettings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property CultureInfoName() As String
            Get
                Return ResourceManager.GetString("CultureInfoName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EntityName() As String
            Get
                Return ResourceManager.GetString("EntityName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LastUpdateField() As String
            Get
                Return ResourceManager.GetString("LastUpdateField", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PKName() As String
            Get
                Return ResourceManager.GetString("PKName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property psWSAppCode() As String
            Get
                Return ResourceManager.GetString("psWSAppCode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property psWSDeptId() As String
            Get
                Return ResourceManager.GetString("psWSDeptId", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property psWSPassCode() As String
            Get
                Return ResourceManager.GetString("psWSPassCode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property psWSProjId() As String
            Get
                Return ResourceManager.GetString("psWSProjId", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property psWSUserId() As String
            Get
                Return ResourceManager.GetString("psWSUserId", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property psWSWebReferenceUrl() As String
            Get
                Return ResourceManager.GetString("psWSWebReferenceUrl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SyncingBugTrackerName() As String
            Get
                Return ResourceManager.GetString("SyncingBugTrackerName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SyncingExternalMask() As String
            Get
                Return ResourceManager.GetString("SyncingExternalMask", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SyncManagerName() As String
            Get
                Return ResourceManager.GetString("SyncManagerName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WhereClause() As String
            Get
                Return ResourceManager.GetString("WhereClause", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
