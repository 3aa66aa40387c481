Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("brateRo.ZALNETIA.Resources", GetType(Resources).Assembly)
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
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public ReadOnly Property ActFinish() As String
            Get
                Return ResourceManager.GetString("ActFinish", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ActHrs() As String
            Get
                Return ResourceManager.GetString("ActHrs", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ActStart() As String
            Get
                Return ResourceManager.GetString("ActStart", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property AmpersandAndSharp() As String
            Get
                Return ResourceManager.GetString("AmpersandAndSharp", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ConditionDateTimeFormat() As String
            Get
                Return ResourceManager.GetString("ConditionDateTimeFormat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property CultureInfoName() As String
            Get
                Return ResourceManager.GetString("CultureInfoName", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property CustomFieldOneDigit() As String
            Get
                Return ResourceManager.GetString("CustomFieldOneDigit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property CustomFieldTwoDigit() As String
            Get
                Return ResourceManager.GetString("CustomFieldTwoDigit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property DateTimeFormat() As String
            Get
                Return ResourceManager.GetString("DateTimeFormat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property enUS() As String
            Get
                Return ResourceManager.GetString("enUS", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property EstFinish() As String
            Get
                Return ResourceManager.GetString("EstFinish", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property EstHrs() As String
            Get
                Return ResourceManager.GetString("EstHrs", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property EstHrsRemaining() As String
            Get
                Return ResourceManager.GetString("EstHrsRemaining", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property EstStart() As String
            Get
                Return ResourceManager.GetString("EstStart", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GreaterСharacter() As String
            Get
                Return ResourceManager.GetString("GreaterСharacter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GreaterСharacterRichTextType() As String
            Get
                Return ResourceManager.GetString("GreaterСharacterRichTextType", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GreaterСharacterStringType() As String
            Get
                Return ResourceManager.GetString("GreaterСharacterStringType", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property HasAccessPrefCode() As String
            Get
                Return ResourceManager.GetString("HasAccessPrefCode", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property HtmlTagBr() As String
            Get
                Return ResourceManager.GetString("HtmlTagBr", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InnerDateTimeFormat() As String
            Get
                Return ResourceManager.GetString("InnerDateTimeFormat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InternalException() As String
            Get
                Return ResourceManager.GetString("InternalException", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property MakeCast() As String
            Get
                Return ResourceManager.GetString("MakeCast", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property OriginalId() As String
            Get
                Return ResourceManager.GetString("OriginalId", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property OriginalIdKey() As String
            Get
                Return ResourceManager.GetString("OriginalIdKey", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property PctComplete() As String
            Get
                Return ResourceManager.GetString("PctComplete", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SecondsFormat() As String
            Get
                Return ResourceManager.GetString("SecondsFormat", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SemiColumn() As String
            Get
                Return ResourceManager.GetString("SemiColumn", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SmallerСharacter() As String
            Get
                Return ResourceManager.GetString("SmallerСharacter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SmallerСharacterRichTextType() As String
            Get
                Return ResourceManager.GetString("SmallerСharacterRichTextType", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SmallerСharacterStringType() As String
            Get
                Return ResourceManager.GetString("SmallerСharacterStringType", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SPBugId() As String
            Get
                Return ResourceManager.GetString("SPBugId", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SPBugs() As String
            Get
                Return ResourceManager.GetString("SPBugs", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SPCustomFields() As String
            Get
                Return ResourceManager.GetString("SPCustomFields", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SPDateUpdated() As String
            Get
                Return ResourceManager.GetString("SPDateUpdated", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SPDefects() As String
            Get
                Return ResourceManager.GetString("SPDefects", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SPTestCaseId() As String
            Get
                Return ResourceManager.GetString("SPTestCaseId", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SPTestCases() As String
            Get
                Return ResourceManager.GetString("SPTestCases", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SyncingBugTrackerName() As String
            Get
                Return ResourceManager.GetString("SyncingBugTrackerName", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SyncingExternalMask() As String
            Get
                Return ResourceManager.GetString("SyncingExternalMask", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property XMLConditionGT() As String
            Get
                Return ResourceManager.GetString("XMLConditionGT", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property XMLConditionGtOrEquOrNull() As String
            Get
                Return ResourceManager.GetString("XMLConditionGtOrEquOrNull", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
