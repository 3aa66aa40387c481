Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("brateRo.Common.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property DataSourceEqual() As String
            Get
                Return ResourceManager.GetString("DataSourceEqual", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataSourceEqualWithParams() As String
            Get
                Return ResourceManager.GetString("DataSourceEqualWithParams", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DateOfLastBeginSync() As String
            Get
                Return ResourceManager.GetString("DateOfLastBeginSync", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DateTimeFormat() As String
            Get
                Return ResourceManager.GetString("DateTimeFormat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DestinationStringForLog() As String
            Get
                Return ResourceManager.GetString("DestinationStringForLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property enUS() As String
            Get
                Return ResourceManager.GetString("enUS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LogFileExtension() As String
            Get
                Return ResourceManager.GetString("LogFileExtension", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OriginalIdKey() As String
            Get
                Return ResourceManager.GetString("OriginalIdKey", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RepairErrorStringForLog() As String
            Get
                Return ResourceManager.GetString("RepairErrorStringForLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SdfFileExtension() As String
            Get
                Return ResourceManager.GetString("SdfFileExtension", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SourceStringForLog() As String
            Get
                Return ResourceManager.GetString("SourceStringForLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SyncManagerName() As String
            Get
                Return ResourceManager.GetString("SyncManagerName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TimeStringForLog() As String
            Get
                Return ResourceManager.GetString("TimeStringForLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WaitForLogRelease() As String
            Get
                Return ResourceManager.GetString("WaitForLogRelease", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WaitForSettingsRelease() As String
            Get
                Return ResourceManager.GetString("WaitForSettingsRelease", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WaitRecordSyncEnd() As String
            Get
                Return ResourceManager.GetString("WaitRecordSyncEnd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property YesChar() As String
            Get
                Return ResourceManager.GetString("YesChar", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
