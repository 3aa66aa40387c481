Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("brateRo.ConfigurationTool.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public ReadOnly Property DefaultServiceSetting_Interval() As String
            Get
                Return ResourceManager.GetString("DefaultServiceSetting_Interval", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property DefaultServiceSetting_PeriodEnd() As String
            Get
                Return ResourceManager.GetString("DefaultServiceSetting_PeriodEnd", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property DefaultServiceSetting_PeriodStart() As String
            Get
                Return ResourceManager.GetString("DefaultServiceSetting_PeriodStart", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property EndTime() As String
            Get
                Return ResourceManager.GetString("EndTime", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ExportLogExtension() As String
            Get
                Return ResourceManager.GetString("ExportLogExtension", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property JiraWorkflowExtensionName() As String
            Get
                Return ResourceManager.GetString("JiraWorkflowExtensionName", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property MainWindowTitle() As String
            Get
                Return ResourceManager.GetString("MainWindowTitle", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property PleaseConfirm() As String
            Get
                Return ResourceManager.GetString("PleaseConfirm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ProxySettings() As String
            Get
                Return ResourceManager.GetString("ProxySettings", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property RowStyle() As String
            Get
                Return ResourceManager.GetString("RowStyle", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ServiceName() As String
            Get
                Return ResourceManager.GetString("ServiceName", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property StartTime() As String
            Get
                Return ResourceManager.GetString("StartTime", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Version() As String
            Get
                Return ResourceManager.GetString("Version", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property zalnetiaSyncBackupExtensionName() As String
            Get
                Return ResourceManager.GetString("zalnetiaSyncBackupExtensionName", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
