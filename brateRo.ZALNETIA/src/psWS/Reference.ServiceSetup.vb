' Client-side proxy for a SOAP web service: the class derives from SoapHttpClientProtocol, so
' calls go out over HTTP using its Url and credential settings. Its attributes bind it to the
' ServiceSoap binding and register Custom with XmlInclude, so the XmlSerializer can write and read
' Custom instances where a base type is expected. The constructor reads the endpoint from
' application settings and turns on default credentials for a local file-system endpoint. The
' shadowed Url and UseDefaultCredentials properties share one flag,
' useDefaultCredentialsSetExplicitly, so that moving the endpoint away from a local one clears
' only credentials the constructor chose and never ones the caller chose. Option Strict Off allows
' late binding and implicit narrowing conversions throughout the file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace psWS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://www.alvora.com/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Custom))>  _
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these fields holds a System.Threading.SendOrPostCallback, the delegate type that
        ''' SynchronizationContext.Send and Post dispatch. One field is declared per service
        ''' operation, named after the operation with OperationCompleted appended. The constructor
        ''' assigns none of them, so each is Nothing when an instance is created.
        ''' </summary>
        Private Preferences_IsEntityRestrictedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Preferences_IsExtensionRestrictedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Besides the usual Add, Load, LoadByCriteria, Update and Delete slots, the
        ''' AutomationSchedules group has two extra ones: LoadTestsByTimeSpan and
        ''' IsTestsByTimeSpanExist.
        ''' </summary>
        Private AutomationSchedules_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationSchedules_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationSchedules_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationSchedules_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationSchedules_LoadTestsByTimeSpanOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationSchedules_IsTestsByTimeSpanExistOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationSchedules_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationTestItems_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationTestItems_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationTestItems_LoadByHostNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationTestItems_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationTestItems_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationTestItems_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationRuns_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationRuns_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationRuns_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationRuns_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationRuns_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationHosts_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationHosts_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationHosts_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationHosts_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomationHosts_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The ServerProperties, Locks and GetVersion slots stand alone rather than forming
        ''' Add/Load/Update groups. GetVersion has no group prefix, so its slot name is just the
        ''' operation name plus OperationCompleted.
        ''' </summary>
        Private ServerProperties_GetServerPropertiesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Locks_CheckLockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CustomFields_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CustomFields_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CustomFields_AddLookUpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CustomFields_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LookUps_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LookUps_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Releases_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Releases_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Releases_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Releases_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Releases_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Tests_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Tests_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Tests_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Tests_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Tests_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSteps_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSteps_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSteps_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSteps_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSteps_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSets_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSets_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSets_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSets_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSets_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSetItems_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSetItems_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSetItems_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSetItems_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSetItems_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestConfigurations_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestConfigurations_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestConfigurations_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestConfigurations_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestConfigurations_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TestRuns has an Add slot but no Delete slot. The TestRunItems and TestRunResults groups
        ''' that follow have only Load, LoadByCriteria and Update.
        ''' </summary>
        Private TestRuns_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRuns_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRuns_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRuns_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRunItems_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRunItems_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRunItems_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRunResults_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRunResults_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRunResults_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like GetVersion, SCMUpdate has no underscore-separated group prefix.
        ''' </summary>
        Private SCMUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeLists_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeLists_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeLists_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeLists_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeListFile_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeListFile_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeListFile_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SCMChangeListFile_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestCases_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestCases_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestCases_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestCases_LoadByUNCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestCases_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestCases_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Audits_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Audits_LoadElevatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Notes_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Notes_GetListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Notes_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Notes_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Notes_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DbLogs_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PerfLogs_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private User_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private User_GetIdByEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private User_GetEmailByIdOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SendEmail, GetLoginInfo and GetLoginInfoByEntity are unprefixed operations placed
        ''' between the User and Bugs groups.
        ''' </summary>
        Private SendEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLoginInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLoginInfoByEntityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Bugs_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Bugs_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Bugs_GetStatusesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Bugs_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Bugs_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Bugs_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FunctionalSpecs_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FunctionalSpecs_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FunctionalSpecs_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FunctionalSpecs_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FunctionalSpecs_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Contacts_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Contacts_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Contacts_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Contacts_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Contacts_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectTasks_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectTasks_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectTasks_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectTasks_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectTasks_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlanTasks_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlanTasks_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlanTasks_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlanTasks_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlanTasks_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The ProjectPlans slots cover listing, ImportMSProject, ExportMSProject and resource
        ''' listing rather than the Add/Load/Update/Delete pattern of the entity groups.
        ''' </summary>
        Private ProjectPlans_GetListOfProjectPlansOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlans_ImportMSProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlans_ExportMSProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProjectPlans_GetListOfResourcesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Attachments_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Attachments_GetAttachmentsListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Attachments_GetAttachmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Attachments_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TraceabilityLinks_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TraceabilityLinks_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TraceabilityLinks_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TraceabilityLinks_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Folders_LoadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Folders_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Folders_AddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Folders_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Folders_LoadByCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' These are the remaining Preferences slots. The two Preferences slots at the top of the
        ''' list correspond to the two completion events declared below.
        ''' </summary>
        Private Preferences_GetProjPreferenceByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Preferences_ProjPreferenceAddOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Preferences_DeleteProjectPreferenceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials is under the caller's control. False means the
        ''' constructor turned default credentials on only because the endpoint was local, so the
        ''' Url setter may turn them off again. True stops the Url setter from touching credentials;
        ''' it is set by the constructor for a non-local endpoint or by any assignment through the
        ''' shadowed UseDefaultCredentials property.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning Me.Url routes through the shadowed setter below, not straight to the base
            ' property. At this point useDefaultCredentialsSetExplicitly still holds its default
            ' of False.
            Me.Url = My.MySettings.Default.psSyncSP_psWS_Service
            ' A local file-system endpoint gets default credentials automatically. The flag is
            ' left False so that a later move to a non-local Url can undo that choice.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is set True at once. From then on the Url setter
                ' never clears UseDefaultCredentials on this instance, even if the Url later
                ' changes to a local endpoint and back.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url rather than overriding it. The credential check below
        ''' therefore runs only when the property is reached through a Service-typed reference; code
        ''' that holds the object as SoapHttpClientProtocol sets the base Url directly and skips the
        ''' check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current base Url is local, the credentials were
                ' enabled by the constructor rather than chosen by the caller, and the new value
                ' is not local. Example: an instance built with a local endpoint has
                ' UseDefaultCredentials True and the flag False; setting Url to a remote address
                ' then passes the test and clears default credentials. If the caller had assigned
                ' UseDefaultCredentials in between, the flag would be True and the credentials
                ' would be kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase.UseDefaultCredentials instead of the shadowed property, so the
                    ' flag stays False. Going through Me.UseDefaultCredentials would mark the
                    ' credentials as caller-chosen.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base Url is replaced only after the check, because the check needs the old
                ' value to tell whether the endpoint is moving away from a local one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also shadowed, so only assignments made through a Service-typed reference record the
        ''' caller's choice in useDefaultCredentialsSetExplicitly.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Nothing in this class ever clears the flag once it is set. A single assignment,
                ' even of False, stops every later Url change from altering credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event Preferences_IsEntityRestrictedCompleted As Preferences_IsEntityRestrictedCompletedEventHandler
        
        '''<remarks/>
        Public Event Preferences_IsExtensionRestrictedCompleted As Preferences_IsExtensionRestrictedCompletedEventHandler
        
    End Class
    
End Namespace
