Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Public Class SyncSettings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("brateRo.Common.SyncSettings", GetType(SyncSettings).Assembly)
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

        Public Shared ReadOnly Property CutOffSyncLogsAfterThisNumberOfRecords() As String
            Get
                Return ResourceManager.GetString("CutOffSyncLogsAfterThisNumberOfRecords", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DateOfLastBeginSync() As String
            Get
                Return ResourceManager.GetString("DateOfLastBeginSync", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EmailFrom() As String
            Get
                Return ResourceManager.GetString("EmailFrom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EmailServerHostName() As String
            Get
                Return ResourceManager.GetString("EmailServerHostName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EmailServerPassword() As String
            Get
                Return ResourceManager.GetString("EmailServerPassword", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EmailServerUserName() As String
            Get
                Return ResourceManager.GetString("EmailServerUserName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EmailTo() As String
            Get
                Return ResourceManager.GetString("EmailTo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MaxAttachmentSize() As String
            Get
                Return ResourceManager.GetString("MaxAttachmentSize", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SyncDirection() As String
            Get
                Return ResourceManager.GetString("SyncDirection", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
